' Prints an energy delivery invoice as plain text lines to a serial receipt printer. PrintEEI
' loads the header, detail and split rows for one invoice, account and date through typed table
' adapters. It then writes sections in a fixed order: banners, an optional company block, driver
' lines, customer and bill-to addresses, invoice and term lines, one block per detail row, splits,
' totals, discounts and a word-wrapped footer. Running totals and the discount table are filled
' during the detail pass and printed only after it. Layout switches come from My.Settings.
Imports System.Data.SqlClient
Imports BelmeNia.data
Imports BelmeNia.dataTableAdapters
Imports VB = Microsoft.VisualBasic

Partial Module EnergyHelpers

    ''' <summary>
    ''' Prints one invoice to the port named in settings. The caller's AccountInfo is replaced by a
    ''' fresh lookup before use, so only its type matters. bAccount is read only when bBill2 is set,
    ''' and isReprint only adds a banner line.
    ''' </summary>
    Public Sub PrintEEI(ByVal a As AccountInfo, ByVal invoice As Integer, ByVal account As Long, ByVal invdate As Date, Optional ByVal bBill2 As Boolean = False, Optional ByVal bAccount As Long = 0, Optional ByVal isReprint As Boolean = False)
        Dim d As New data.invoice_detailDataTable
        Dim d2 As New data.invoice_detail2DataTable
        Dim mH As New data.invoice_headerDataTable
        Dim mSplit As New data.invoice_splitsDataTable
        Dim mA As New dataTableAdapters.invoice_detailTableAdapter
        Dim mB As New dataTableAdapters.invoice_detail2TableAdapter
        Dim mHA As New dataTableAdapters.invoice_headerTableAdapter
        Dim mSplitA As New dataTableAdapters.invoice_splitsTableAdapter
        Dim discount As Double
        Dim prepay As Double
        Dim desc$, unit$, amt$, eq$, dash$
        Dim cur As Double
        Dim dr As data.invoice_detailRow
        Dim dr2 As data.invoice_detail2Row
        Dim hr As data.invoice_headerRow
        Dim sr As data.invoice_splitsRow
        Dim truck As Boolean
        Dim Rs232 As New Rs232
        Dim discountTable As DataTable = New DataTable
        discountTable.Columns.Add("discount")
        discountTable.Columns.Add("amount")
        discountTable.Columns.Add("date")
        discountTable.Constraints.Add("disc", discountTable.Columns(0), True)

        Try
            With Rs232
                ' The line is set to 8 data bits, no parity and 1 stop bit; baud rate and port
                ' come from settings.
                .BaudRate = My.Settings.EpsonBaudRate
                .RxBufferThreshold = 512
                .Port = My.Settings.EpsonCommPort
                .DataBit = 8
                .Parity = Rs232.DataParity.Parity_None
                .StopBit = Rs232.DataStopBit.StopBit_1
                .Open()
                Dim driver = ""

                ' If the port does not open, nothing is printed and no error is shown; the Finally
                ' block still runs.
                If Rs232.IsOpen Then
                    Rs232.Rts = True
                    Rs232.Dtr = True
                    mA.Fill_Invoice_Account_Date_Seq(d, invoice, account, invdate)
                    mHA.Fill_Invoice_Account_Date(mH, invoice, account, invdate)
                    mSplitA.Fill_Invoice_Date(mSplit, invoice, invdate)
                    ' An invoice with no header or detail row throws here, before anything is
                    ' written. The general handler reports it.
                    hr = CType(mH.Rows(0), data.invoice_headerRow)
                    ' This first detail row supplies the account substitution, transaction type,
                    ' transaction code and term for the whole header.
                    dr = CType(d.Rows(0), data.invoice_detailRow)

                    'Description
                    If isReprint Then
                        Rs232.Write("INVOICE REPRINT" & vbCrLf)
                        Rs232.Write(vbCrLf)
                    End If
                    If hr.ih_delivery = 1 Then
                        Rs232.Write("DELIVERY DOCUMENT" & vbCrLf)
                        Rs232.Write(vbCrLf)
                    End If
                    If hr.ih_status = 9 Then
                        Rs232.Write("*** VOID ***" & vbCrLf)
                        Rs232.Write(vbCrLf)
                    End If

                    If My.Settings.LCPrintCompany Then
                        Dim co As CompanyHeader = New CompanyHeader(hr.ih_billthru)
                        With co
                            ' A string compared with Nothing in VB is treated as empty, so these
                            ' tests skip empty fields as well as null ones.
                            If .Name <> Nothing Then
                                Rs232.Write(.Name & vbCrLf)
                            End If
                            If .Location <> Nothing Then
                                Rs232.Write(.Location & vbCrLf)
                            End If
                            If .Address1 <> Nothing Then
                                Rs232.Write(.Address1 & vbCrLf)
                            End If
                            If .Address2 <> Nothing Then
                                Rs232.Write(.Address2 & vbCrLf)
                            End If
                            If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then
                                Rs232.Write(VB.Trim(.City & " " & .State & " " & .Zip) & vbCrLf)
                            End If
                            If .Phone <> Nothing Then
                                Rs232.Write(.Phone & vbCrLf)
                            End If
                            Rs232.Write(vbCrLf)
                        End With
                    End If

                    Rs232.Write(String.Format("DRIVER #: {0}  Truck#:{1}", My.Settings.EnergyDriver, My.Settings.EnergyTruck))
                    Rs232.Write(vbCrLf)
                    If My.Settings.EnergyEmergencyPhone <> Nothing Then
                        Rs232.Write("EMERGENCY PHONE #" & vbCrLf)
                        Rs232.Write(My.Settings.EnergyEmergencyPhone & vbCrLf)
                        Rs232.Write(vbCrLf)
                    End If

                    'Account
                    If mSplit.Rows.Count = 0 Then
                        ' When the invoice has no splits, a nonzero id_ddcno on the first detail
                        ' row replaces the account. The replaced value is then used for the
                        ' address lookup and the per-row detail2 fills.
                        If dr.id_ddcno <> 0 Then
                            If dr.id_ddcno <> account Then
                                account = dr.id_ddcno
                            End If
                        End If
                    End If
                    Rs232.Write("Account: " & account & vbCrLf)
                    ' Reloads the customer from the account that may have just been replaced.
                    a = New AccountInfo(account)
                    If a.CompanyName <> "" Then
                        Dim cname As String = a.CompanyName
                        ' A name of 29 or more characters prints only its first 28. A name of
                        ' exactly 28 prints in full.
                        If cname.Length > 28 Then
                            cname = cname.Substring(0, 28)
                            Rs232.Write(cname & vbCrLf)
                        Else
                            Rs232.Write(a.CompanyName & vbCrLf)
                        End If
                    End If
                    If a.FirstName <> "" Or a.LastName <> "" Then
                        Rs232.Write(VB.Trim(a.FirstName.Trim & " " & a.LastName.Trim) & vbCrLf)
                    End If
                    If a.Address1 <> "" Then
                        Rs232.Write(a.Address1 & vbCrLf)
                    End If
                    If a.Address2 <> "" Then
                        Rs232.Write(a.Address2 & vbCrLf)
                    End If
                    If a.City <> "" Or a.State <> "" Or a.Zip <> Nothing Then
                        Rs232.Write(VB.Trim(a.City & " " & a.State & " " & a.Zip) & vbCrLf)
                    End If
                    Rs232.Write(vbCrLf)

                    'BILL2
                    If bBill2 Then
                        ' The bill-to block is suppressed by the NopBillTo setting even when
                        ' bBill2 is set. It prints the company name when one exists, or else first
                        ' and last name.
                        If Not My.Settings.NopBillTo Then
                            Rs232.Write("BILL-TO Account #" & bAccount & vbCrLf)
                            a = New AccountInfo(bAccount)
                            If a.CompanyName <> Nothing Then
                                Rs232.Write(a.CompanyName & vbCrLf)
                            Else
                                Rs232.Write(VB.Trim(a.FirstName.Trim & " " & a.LastName.Trim & vbCrLf))
                            End If

                            If a.Address1.Trim <> Nothing Then
                                Rs232.Write(a.Address1.Trim() & vbCrLf)
                            End If
                            If a.Address2.Trim <> Nothing Then
                                Rs232.Write(a.Address2.Trim & vbCrLf)
                            End If
                            If a.City <> Nothing Or a.State <> Nothing Or a.Zip <> Nothing Then
                                Rs232.Write(VB.Trim(a.City & " " & a.State & " " & a.Zip) & vbCrLf)
                            End If
                        End If
                    End If
                    ' eq is 35 spaces used as left padding for right-aligned amounts; dash is the
                    ' 35-character rule line.
                    eq = "                                   "
                    dash = "-----------------------------------"

                    'invoice info
                    Rs232.Write("Invoice:     " & hr.ih_invoice & vbCrLf)
                    Rs232.Write("Date:        " & hr.ih_invdate.ToShortDateString & vbCrLf)
                    ' The due date prints only for the iSeries interface type.
                    If My.Settings.InterfaceType = "iSeries" Then
                        Rs232.Write("Due Date:    " & hr.ih_duedate.ToShortDateString & vbCrLf)
                    End If

                    ' Any transaction type other than B prints as REGULAR.
                    Select Case dr.id_trantype
                        Case "R"
                            driver = "REGULAR"
                        Case "B"
                            driver = "BUDGET"
                        Case Else
                            driver = "REGULAR"
                    End Select

                    Dim tc As New term_codesTableAdapter
                    Dim term As String = Nothing
                    term = tc.TermCode(dr.id_term)

                    ' Only codes 1, 2 and 4 print a sale-type line; other codes print none.
                    Select Case dr.id_trancode
                        Case 1                      'cash sale
                            Rs232.Write("CASH SALE - " & driver & vbCrLf)
                        Case 2                      'charge
                            Rs232.Write("CHARGE - " & driver & vbCrLf)
                        Case 4                      'loc transfer
                            Rs232.Write("LOC TRANSFER - " & driver & vbCrLf)
                    End Select
                    ' Terms longer than 28 characters are cut to their first 28, then trimmed.
                    If term.Length > 28 Then
                        Rs232.Write("TERM: " & VB.Trim(term.Substring(0, 28)) & vbCrLf)
                    Else
                        Rs232.Write("TERM: " & VB.Trim(term) & vbCrLf)
                    End If
                    Rs232.Write(dash & vbCrLf)

                    ' The sleeps here, after each detail row and after the totals pace output to
                    ' the port. An invoice with n detail rows therefore takes at least n plus 4
                    ' seconds.
                    Threading.Thread.Sleep(2000)
                    'Detail Information
                    truck = False
                    For Each dr In d.Rows
                        If dr.id_seq < 900 Then
                            mB.Fill_invoice_cust_invDate_seq(d2, invoice, account, invdate, dr.id_seq)
                            ' The truck number prints once per invoice, from the first row whose
                            ' seq lookup returns exactly one detail2 row, and only when
                            ' truckInInvoiceDetail is set.
                            If d2.Rows.Count = 1 Then
                                dr2 = CType(d2.Rows(0), invoice_detail2Row)
                                If truck = False And My.Settings.truckInInvoiceDetail Then
                                    Rs232.Write("Truck#: " & dr2.id_truck & vbCrLf)
                                    truck = True
                                End If
                            End If

                            desc = Nothing : unit = Nothing
                            If dr.id_tank <> Nothing Then
                                Rs232.Write("Tank: " & dr.id_tank & " | Filled To: " & dr.id_full & "%" & vbCrLf)
                                Dim des As String = Helpers.TankDescription(dr.id_ddcno, dr.id_tank)
                                ' A tank description over 28 characters prints in two lines. The
                                ' first 28 characters follow "DESC : " and the rest, uncut, goes
                                ' below, so a 40-character description splits 28 + 12.
                                If des.Length > 28 Then
                                    Rs232.Write("DESC : " & des.Substring(0, 28) & vbCrLf)
                                    des = des.Remove(0, 28)
                                    Rs232.Write(des & vbCrLf)
                                Else
                                    Rs232.Write("DESC : " & des & vbCrLf)
                                End If
                            End If

                            ' Rows with a non-empty id_ctype are marked with a trailing asterisk
                            ' after the description.
                            If dr.id_ctype = Nothing Then
                                Rs232.Write(dr.id_desc & vbCrLf)
                            Else
                                Rs232.Write(dr.id_desc & "*" & vbCrLf)
                            End If

                            ' A row whose quantity, unit price and amount are all zero prints only
                            ' its description line.
                            If dr.id_qty = 0 And dr.id_upr = 0 And dr.id_amt = 0 Then
                            Else
                                Dim idt As New item_masterDataTable
                                Dim ia As New item_masterTableAdapter
                                ia.Fill_item(idt, dr.id_item)
                                If idt.Rows.Count <> 0 Then
                                    Dim ir As item_masterRow = idt.Rows(0)
                                    ' Trimming drops the eq padding, so the line begins with the
                                    ' quantity. A metered item with qty 12.5, price 2.345 and
                                    ' amount 29.31 prints "12.5 G @ $2.3450 $29.31". Unmetered or
                                    ' unknown items use the default digit count and omit " G".
                                    ' Quantity is formatted without digit grouping, while the
                                    ' price and amount use regional defaults.
                                    If ir.im_metered = 1 Then
                                        unit = Trim(eq & FormatNumber(dr.id_qty, 1, TriState.UseDefault, TriState.UseDefault, TriState.False) & " G @")
                                    Else
                                        unit = Trim(eq & FormatNumber(dr.id_qty, -1, TriState.UseDefault, TriState.UseDefault, TriState.False) & " @")
                                    End If
                                Else
                                    unit = Trim(eq & FormatNumber(dr.id_qty, -1, TriState.UseDefault, TriState.UseDefault, TriState.False) & " @")
                                End If
                                desc = desc & unit
                                unit = " $" & FormatNumber(dr.id_upr, 4, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                                desc = desc & unit
                                unit = " $" & FormatNumber(dr.id_amt, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                                desc = desc & unit
                                Rs232.Write(desc & vbCrLf)
                            End If
                            With New HazardousItem(dr.id_item)
                                If .Hazardous Then
                                    If .Hazard1 <> Nothing Then
                                        Rs232.Write(.Hazard1 & vbCrLf)
                                    End If
                                    If .Hazard2 <> Nothing Then
                                        Rs232.Write(.Hazard2 & vbCrLf)
                                    End If
                                    If .Hazard3 <> Nothing Then
                                        Rs232.Write(.Hazard3 & vbCrLf)
                                    End If
                                End If
                            End With
                            'running amounts
                            cur += dr.id_amt
                            If dr.id_trancode = 2 Then
                                discount += dr.id_amt
                            End If
                            If dr.id_trancode = 9 Then
                                prepay += dr.id_amt
                            End If
                            If dr.id_discount <> Nothing Then
                                ' The Discount object computes the discount amount and pay-by date
                                ' from the row's dates, quantity, amount and the FirstDay setting.
                                ' Rows whose computed amount is empty or zero are not recorded.
                                With New Discount(dr.id_discount, dr.id_invdate, dr.id_duedate, dr.id_qty, dr.id_amt, My.Settings.FirstDay)
                                    If .DiscountAmt <> Nothing Then
                                        ' discounts 
                                        Dim lRow As DataRow = discountTable.Rows.Find(New Object() {dr.id_discount})
                                        If lRow Is Nothing Then
                                            lRow = discountTable.NewRow()
                                            lRow("discount") = dr.id_discount
                                            lRow("amount") = .DiscountAmt
                                            lRow("date") = .PaidBy
                                            discountTable.Rows.Add(lRow)
                                        Else
                                            lRow("amount") += .DiscountAmt
                                        End If
                                        lRow = Nothing
                                    End If
                                End With
                            End If

                        End If
                        Threading.Thread.Sleep(1000)
                    Next

                    'splits
                    If mSplit.Rows.Count <> 0 Then
                        For Each sr In mSplit.Rows
                            ' Only split rows for the printed account show their percentage.
                            If sr.is_account = account Then
                                Rs232.Write(String.Format("Split {0}%", sr.is_percent) & vbCrLf)
                                Rs232.Write(vbCrLf)
                            End If
                        Next
                    End If

                    Rs232.Write(dash & vbCrLf)
                    Rs232.Write(vbCrLf)
                    ' The prepaid line appears only when trancode 9 rows sum above zero; DUE and
                    ' TOTAL always print.
                    If prepay > 0 Then
                        unit = eq & "$" & FormatNumber(prepay, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                        ' Mid from position Len - 9 keeps the last 10 characters, right-aligning
                        ' the amount in a 10-column field. "$1,234.50" becomes " $1,234.50". An
                        ' amount string longer than 10 characters loses its leading characters.
                        Rs232.Write("PREPAID:  " & Mid(unit, Len(unit) - 9) & vbCrLf)
                    End If
                    unit = eq & "$" & FormatNumber(discount, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Rs232.Write("DUE:      " & Mid(unit, Len(unit) - 9) & vbCrLf)
                    unit = eq & "$" & FormatNumber(cur, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    Rs232.Write("TOTAL:    " & Mid(unit, Len(unit) - 9) & vbCrLf)
                    Rs232.Write(vbCrLf)

                    ' Prints one line per discount code, using the summed amount and the stored
                    ' pay-by date.
                    For Each r As DataRow In discountTable.Rows 'discounts
                        Rs232.Write("DISC. $" & CDbl(r("amount")) & " BY " & CDate(r("date")).ToShortDateString & vbCrLf)
                    Next
                    Threading.Thread.Sleep(2000)

                    'add footer
                    Rs232.Write(vbCrLf)
                    ' The three header comments and five settings comments are joined with spaces
                    ' and split on single spaces. Consecutive spaces yield empty tokens, which the
                    ' loop skips.
                    Dim words As String() = String.Format("{0} {1} {2} {3} {4} {5} {6} {7} ", hr.ih_comment1, hr.ih_comment2, hr.ih_comment3, My.Settings.EnergyComment4, My.Settings.EnergyComment5, My.Settings.EnergyComment6, My.Settings.EnergyComment7, My.Settings.EnergyComment8).Split(CType(" ", Char))
                    ' Greedy wrap: a word joins the current line while the line's length, counting
                    ' its trailing space, plus the word's length stays at or below 32. "PAYMENT
                    ' DUE " (12) plus "UPON" (4) gives 16, so the word is appended. A single word
                    ' over 32 characters still prints alone on its own line.
                    For Each h As String In words
                        If h.Trim <> Nothing Then
                            If amt = Nothing Then
                                amt = h.Trim & " "
                            Else
                                If amt.Length + h.Trim.Length <= 32 Then
                                    amt = amt & h.Trim & " "
                                Else
                                    Rs232.Write(amt & vbCrLf)
                                    amt = h.Trim & " "
                                End If
                            End If
                        End If
                    Next
                    ' Flushes the last partial line. When every comment is empty, amt is still
                    ' Nothing and only a line break is written.
                    Rs232.Write(amt & vbCrLf)
                    'PO line
                    If My.Settings.EnforcePORequirements Then
                        If Not hr.Isih_poNull Then
                            Rs232.Write("PO#: " & hr.ih_po & vbCrLf)
                        Else
                            Rs232.Write("PO#: " & vbCrLf)
                        End If
                    End If


                    ' The signature line is controlled by the PrintPOLine setting, independent of
                    ' the PO line above.
                    If My.Settings.PrintPOLine Then
                        Rs232.Write("Signature: __________________________" & vbCrLf)
                    End If
                End If
            End With
        Catch iox As CIOChannelException
        Catch ex As Exception
            ' Every exception other than CIOChannelException reaches ShowEx, including missing
            ' header or detail rows; CIOChannelException is dropped silently by the catch above.
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' Closes the port whether printing finished, stopped partway, or never started.
            Rs232.Close()
            mA.Dispose()
            mHA.Dispose()
            d.Dispose()
            mH.Dispose()
            dr = Nothing
            hr = Nothing
            discountTable.Dispose()
        End Try
    End Sub

End Module
