' Prints one invoice as a plain-text ticket, line by line, through IntL.PrintLine for a given
' invoice number, account and invoice date. It loads the header, detail and split rows with typed
' table adapters, then prints the banner, company, customer and bill-to blocks, and walks the
' detail rows. While walking the rows it adds up the totals and groups discounts by code in an
' in-memory table, and it prints those after the loop along with the comments and the PO line. On
' a thermal printer it adds blank lines and jumps back to the RePrint label until the configured
' copy count is reached, resetting the per-pass state each time. A Finally block disposes the
' adapters and tables.
Option Strict Off
Option Explicit On

Imports LineControls.LC

Partial Module EnergyHelpers

    ''' <summary>
    ''' The incoming AccountInfo is replaced before it is read, and because it is ByVal the caller's
    ''' object is not changed. meter is passed unchanged to every PrintLine call. bAccount is used
    ''' only when bBill2 is True.
    ''' </summary>
    Public Sub PrintLEI(ByVal a As AccountInfo, ByVal invoice As Integer, ByVal account As Long, ByVal invdate As Date, Optional ByVal meter As Integer = 1, Optional ByVal bBill2 As Boolean = False, Optional ByVal bAccount As Long = 0, Optional ByVal isReprint As Boolean = False)
        Dim detailTable As New data.invoice_detailDataTable
        Dim detail2Table As New data.invoice_detail2DataTable
        Dim headerTable As New data.invoice_headerDataTable
        Dim splitsTable As New data.invoice_splitsDataTable
        Dim detailAdapter As New dataTableAdapters.invoice_detailTableAdapter
        Dim detail2Adapter As New dataTableAdapters.invoice_detail2TableAdapter
        Dim headerAdapter As New dataTableAdapters.invoice_headerTableAdapter
        Dim tankAdapter As New dataTableAdapters.tank_masterTableAdapter
        Dim splitsAdapter As New dataTableAdapters.invoice_splitsTableAdapter
        Dim detailRow As data.invoice_detailRow
        Dim detail2Row As data.invoice_detail2Row
        Dim headerRow As data.invoice_headerRow
        Dim splitRow As data.invoice_splitsRow
        Dim part, lineText, padding, separator, tranTypeText As String
        Dim prepaidTotal, invoiceTotal, dueTotal As Double
        Dim disc As Discount

        Dim contractPricing As Boolean = False
        Dim truckShown As Boolean = False
        ' Holds one row per discount code, so that discounts from several detail lines print as a
        ' single total per code. Its columns are added without a type, so values are kept as text
        ' and converted when printed.
        Dim sd As New DataTable
        sd.Columns.Add("discount")
        sd.Columns.Add("amount")
        sd.Columns.Add("date")
        ' Passing True makes the discount column the primary key, which is what lets sd.Rows.Find
        ' look up a code. A duplicate code can never be added as a second row.
        sd.Constraints.Add("disc", sd.Columns(0), True)
        Dim sr As DataRow
        ' Counts finished copies across passes, so it is deliberately set outside the RePrint
        ' section.
        Dim copyCounter As Integer = 0

        Try
            If IntL.Connected Then
' Everything from here down is rerun for each thermal copy, so the running totals, the truck flag
' and the discount table are reset first; otherwise the totals of a second copy would double.
RePrint:
                invoiceTotal = 0
                dueTotal = 0
                prepaidTotal = 0
                truckShown = False
                sd.Clear()

                detailAdapter.Fill_Invoice_Account_Date_Seq(detailTable, invoice, account, invdate)
                headerAdapter.Fill_Invoice_Account_Date(headerTable, invoice, account, invdate)
                splitsAdapter.Fill_Invoice_Date(splitsTable, invoice, invdate)

                ' Rows(0) throws if no header or detail row matched. That exception reaches the
                ' general Catch and ShowEx, leaving only the lines already printed.
                headerRow = headerTable.Rows(0)
                detailRow = detailTable.Rows(0)

                If isReprint Then
                    IntL.PrintLine(meter, "INVOICE REPRINT")
                    IntL.PrintLine(meter, "")
                End If

                If headerRow.ih_delivery = 1 Then
                    IntL.PrintLine(meter, "DELIVERY DOCUMENT")
                    IntL.PrintLine(meter, "")
                End If

                If headerRow.ih_status = 9 Then
                    IntL.PrintLine(meter, "*** VOID ***")
                    IntL.PrintLine(meter, "")
                End If

                If My.Settings.LCPrintCompany Then
                    Dim NewHeader As New CompanyHeader(headerRow.ih_billthru)
                    With NewHeader
                        If .Name <> Nothing Then IntL.PrintLine(meter, .Name)
                        If .Location <> Nothing Then IntL.PrintLine(meter, .Location)
                        If .Address1 <> Nothing Then IntL.PrintLine(meter, .Address1)
                        If .Address2 <> Nothing Then IntL.PrintLine(meter, .Address2)
                        ' The parts are joined with single spaces and then trimmed, so missing
                        ' outer parts leave no stray spaces. For example, City "", State "ST", Zip
                        ' "5" gives "ST 5", while an empty State in the middle leaves a double
                        ' space.
                        If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then IntL.PrintLine(meter, Trim(.City & " " & .State & " " & .Zip))
                        If .Phone <> Nothing Then IntL.PrintLine(meter, .Phone)
                        IntL.PrintLine(meter, "")
                    End With
                End If

                IntL.PrintLine(meter, String.Format("DRIVER #: {0}  Truck#:{1}", My.Settings.EnergyDriver, My.Settings.EnergyTruck))
                If My.Settings.EnergyEmergencyPhone <> Nothing Then
                    IntL.PrintLine(meter, "EMERGENCY PHONE #")
                    IntL.PrintLine(meter, My.Settings.EnergyEmergencyPhone)
                    IntL.PrintLine(meter, "")
                End If

                ' When the invoice has no splits, the account is taken from the first detail row's
                ' id_ddcno if that is set. The new value is then used for the printed account, the
                ' detail2 lookups and the split matching below.
                If splitsTable.Rows.Count = 0 Then
                    If detailRow.id_ddcno <> Nothing Then
                        If detailRow.id_ddcno <> account Then account = detailRow.id_ddcno
                    End If
                End If

                IntL.PrintLine(meter, "Account: " & account)
                If account <> 0 Then

                    a = New AccountInfo(account)

                    If a.CompanyName <> "" Then
                        Dim company = a.CompanyName
                        ' Names over 28 characters are cut to their first 28.
                        If company.Length > 28 Then
                            company = company.Substring(0, 28)
                            IntL.PrintLine(meter, company)
                        Else
                            IntL.PrintLine(meter, a.CompanyName)
                        End If
                    End If

                    If a.FirstName.Trim <> "" Or a.LastName.Trim <> "" Then IntL.PrintLine(meter, Trim(a.FirstName.Trim & " " & a.LastName.Trim))
                    If a.Address1.Trim <> "" Then IntL.PrintLine(meter, a.Address1.Trim)
                    If a.Address2.Trim <> "" Then IntL.PrintLine(meter, a.Address2.Trim)
                    ' Zip is numeric here, so "absent" means 0, and it is printed through CStr.
                    If a.City <> "" Or a.State <> "" Or a.Zip <> 0 Then IntL.PrintLine(meter, Trim(a.City & " " & a.State & " " & CStr(a.Zip)))

                    IntL.PrintLine(meter, "")

                    ' The bill-to block needs both the caller's flag and the NopBillTo setting to
                    ' be off. It overwrites a with the bill-to account's details.
                    If bBill2 Then
                        If My.Settings.NopBillTo = False Then
                            IntL.PrintLine(meter, "BILL-TO Account #" & bAccount)
                            a = New AccountInfo(bAccount)
                            If a.CompanyName <> Nothing Then
                                IntL.PrintLine(meter, a.CompanyName)
                            Else
                                IntL.PrintLine(meter, Trim(a.FirstName.Trim & " " & a.LastName.Trim))
                            End If
                            If a.Address1.Trim <> Nothing Then IntL.PrintLine(meter, a.Address1.Trim)
                            If a.Address2.Trim <> Nothing Then IntL.PrintLine(meter, a.Address2.Trim)
                            If a.City <> Nothing Or a.State <> Nothing Or a.Zip <> 0 Then IntL.PrintLine(meter, Trim(a.City & " " & a.State & " " & CStr(a.Zip)))
                        End If
                    End If
                Else
                    IntL.PrintLine(meter, "New Account")
                End If

                ' Forty spaces, used below to right-align the totals by taking the last ten
                ' characters.
                padding = "                                        "
                separator = "----------------------------------------"
                IntL.PrintLine(meter, "Invoice:     " & CStr(headerRow.ih_invoice))
                IntL.PrintLine(meter, "Date:        " & headerRow.ih_invdate.ToShortDateString)
                If My.Settings.InterfaceType = "iSeries" Then
                    IntL.PrintLine(meter, "Due Date:    " & headerRow.ih_duedate.ToShortDateString)
                End If

                ' Any transaction type other than "B" prints as REGULAR.
                Select Case detailRow.id_trantype
                    Case "R"
                        tranTypeText = "REGULAR"
                    Case "B"
                        tranTypeText = "BUDGET"
                    Case Else
                        tranTypeText = "REGULAR"
                End Select

                ' Only codes 1, 2 and 4 print a sale-type line; any other code prints none.
                ' detailRow is still the first row here, and the loop below reuses the same
                ' variable.
                Select Case detailRow.id_trancode
                    Case "1"
                        IntL.PrintLine(meter, "CASH SALE - " & tranTypeText)
                    Case "2"
                        IntL.PrintLine(meter, "CHARGE - " & tranTypeText)
                    Case "4"
                        IntL.PrintLine(meter, "LOC TRANSFER - " & tranTypeText)
                End Select

                IntL.PrintLine(meter, separator)

                ' Rows with id_seq of 900 or more skip the item, total and discount handling. They
                ' still reach the tank description block at the end of the loop.
                For Each detailRow In detailTable.Rows
                    If detailRow.id_seq < 900 Then
                        ' Extra detail is fetched per sequence number. The truck number prints
                        ' only once per pass, and only when exactly one detail2 row is found.
                        detail2Adapter.Fill_invoice_cust_invDate_seq(detail2Table, invoice, account, invdate, detailRow.id_seq)
                        If detail2Table.Rows.Count = 1 Then
                            detail2Row = detail2Table.Rows(0)
                            If truckShown = False And My.Settings.truckInInvoiceDetail Then
                                IntL.PrintLine(meter, "Truck#: " & detail2Row.id_truck)
                                truckShown = True
                            End If
                        End If

                        part = Nothing : lineText = Nothing

                        If detailRow.id_tank <> Nothing And Not My.Settings.requireBeginPercent Then
                            IntL.PrintLine(meter, "Tank: " & detailRow.id_tank & " | Filled To: " & detailRow.id_full & "%")
                        End If

                        ' A non-empty contract type marks the line with "*" and turns on the
                        ' contract-pricing footnote printed after the totals.
                        If detailRow.id_ctype = Nothing Then
                            IntL.PrintLine(meter, detailRow.id_desc)
                        Else
                            IntL.PrintLine(meter, detailRow.id_desc & "*")
                            contractPricing = True
                        End If

                        ' Price lines print only when quantity, unit price or amount is non-zero.
                        ' Metered items show one decimal and "G @"; other items, or items missing
                        ' from item_master, show the default decimals with digit grouping off. For
                        ' example, a metered qty of 12.5 at 2.3456 for 29.32 prints "12.5 G @
                        ' $2.3456 $29.32".
                        If detailRow.id_qty <> 0 Or detailRow.id_upr <> 0 Or detailRow.id_amt <> 0 Then
                            Dim itemTable As New data.item_masterDataTable
                            Dim itemAdapter As New dataTableAdapters.item_masterTableAdapter
                            itemAdapter.Fill_item(itemTable, detailRow.id_item)
                            If itemTable.Rows.Count <> 0 Then
                                Dim itemRow As data.item_masterRow = itemTable.Rows(0)
                                If itemRow.im_metered = 1 Then
                                    part = FormatNumber(detailRow.id_qty, 1) & " G @"
                                Else
                                    part = FormatNumber(detailRow.id_qty, , , , TriState.False) & " @ "
                                End If

                            Else
                                part = FormatNumber(detailRow.id_qty, , , , TriState.False) & " @ "
                            End If
                            lineText = lineText & part
                            part = " $" & FormatNumber(detailRow.id_upr, 4)
                            lineText = lineText & part
                            part = " $" & FormatNumber(detailRow.id_amt, 2)
                            lineText = lineText & part

                            IntL.PrintLine(meter, lineText)
                        End If

                        ' Hazard text lines are printed right under the item for any hazardous
                        ' item, skipping empty lines.
                        Dim hazard As New HazardousItem(detailRow.id_item)
                        If hazard.Hazardous Then
                            If hazard.Hazard1 <> Nothing Then IntL.PrintLine(meter, hazard.Hazard1)
                            If hazard.Hazard2 <> Nothing Then IntL.PrintLine(meter, hazard.Hazard2)
                            If hazard.Hazard3 <> Nothing Then IntL.PrintLine(meter, hazard.Hazard3)
                        End If

                        ' The total includes every line with id_seq below 900. Only trancode 2
                        ' lines add to DUE and only trancode 9 lines add to PREPAID, so TOTAL can
                        ' differ from either one.
                        invoiceTotal = invoiceTotal + detailRow.id_amt

                        If detailRow.id_trancode = 2 Then dueTotal = dueTotal + detailRow.id_amt
                        If detailRow.id_trancode = 9 Then prepaidTotal = prepaidTotal + detailRow.id_amt

                        ' Non-zero discounts are merged by code. The first line of a code supplies
                        ' the pay-by date, and later lines only add to the amount. For example,
                        ' two lines with code A worth 1.50 and 2.25 print once as "DISC. $3.75"
                        ' with the first line's date.
                        If detailRow.id_discount <> Nothing Then
                            disc = New Discount(detailRow.id_discount, detailRow.id_invdate, detailRow.id_duedate, detailRow.id_qty, detailRow.id_amt, My.Settings.FirstDay)
                            If disc.DiscountAmt <> 0 Then
                                sr = sd.Rows.Find(detailRow.id_discount)
                                If sr Is Nothing Then
                                    sr = sd.NewRow
                                    sr("discount") = detailRow.id_discount
                                    sr("amount") = disc.DiscountAmt
                                    sr("date") = disc.PaidBy
                                    sd.Rows.Add(sr)
                                Else
                                    ' The stored text is converted for the late-bound addition,
                                    ' since Option Strict is Off, and the sum is written back.
                                    sr("amount") += disc.DiscountAmt
                                End If
                                sr = Nothing
                            End If
                        End If
                    End If

                    ' Descriptions are wrapped as 20 characters after "DESC : ", then in
                    ' 25-character lines. A 60-character description prints 20, then 25, then the
                    ' last 15.
                    If detailRow.id_tank <> Nothing Then
                        Dim stx As String = TankDescription(detailRow.id_ddcno, detailRow.id_tank)
                        If stx.Length > 20 Then
                            IntL.PrintLine(meter, "DESC : " & stx.Substring(0, 20))
                            stx = stx.Remove(0, 20)
                            Do Until stx.Length <= 25
                                IntL.PrintLine(meter, stx.Substring(0, 25))
                                stx = stx.Remove(0, 25)
                            Loop
                            If stx.Length > 0 Then
                                IntL.PrintLine(meter, stx)
                            End If
                        Else
                            IntL.PrintLine(meter, "DESC : " & stx)
                        End If
                    End If

                Next detailRow
                ' Only split rows belonging to the printed account show their percentage.
                If splitsTable.Rows.Count <> 0 Then
                    For Each splitRow In splitsTable.Rows
                        If splitRow.is_account = account Then IntL.PrintLine(meter, String.Format("Split {0}%", splitRow.is_percent))
                    Next
                End If

                IntL.PrintLine(meter, separator)
                ' Padding plus the amount, cut to the last ten characters, right-aligns the value
                ' in a ten-character field. "$1,234.56" becomes " $1,234.56", and longer values
                ' lose characters on the left. PREPAID prints only when positive, while DUE and
                ' TOTAL always print.
                If prepaidTotal > 0 Then
                    part = padding & "$" & FormatNumber(prepaidTotal, 2)
                    IntL.PrintLine(meter, "PREPAID:  " & Mid(part, Len(part) - 9))
                End If

                part = padding & "$" & FormatNumber(dueTotal, 2)
                IntL.PrintLine(meter, "DUE:      " & Mid(part, Len(part) - 9))

                part = padding & "$" & FormatNumber(invoiceTotal, 2)
                IntL.PrintLine(meter, "TOTAL:    " & Mid(part, Len(part) - 9))
                IntL.PrintLine(meter, "")

                ' One line per discount code, converting the stored text back to a number and a
                ' date.
                For Each sr In sd.Rows
                    IntL.PrintLine(meter, "DISC. $" & FormatNumber(sr("amount"), 2) & " BY " & CDate(sr("date")).ToShortDateString)
                Next


                IntL.PrintLine(meter, "")
                If contractPricing = True Then
                    IntL.PrintLine(meter, "* Contract Pricing Applied")
                End If

                ' The three header comments and five configured comments are joined with "|" and
                ' split again, so a "|" inside any comment also splits it. Blank entries are
                ' dropped below.
                Dim ts As String = String.Format("{0}|{1}|{2}|{3}|{4}|{5}|{6}|{7} ", headerRow.ih_comment1, headerRow.ih_comment2, headerRow.ih_comment3, My.Settings.EnergyComment4, My.Settings.EnergyComment5, My.Settings.EnergyComment6, My.Settings.EnergyComment7, My.Settings.EnergyComment8)
                Dim sa() As String = ts.Split("|")

                For Each sx As String In sa
                    If sx.Trim <> Nothing Then
                        Dim sy As String
                        ' Comments are wrapped at 32 characters and each piece is trimmed. A
                        ' 70-character comment with no spaces prints as 32, 32 and 6 characters.
                        Do While sx.Length > 32
                            sy = sx.Substring(0, 32).Trim
                            IntL.PrintLine(meter, sy)
                            sx = sx.Remove(0, 32).Trim
                        Loop
                        If sx.Trim <> "" Then IntL.PrintLine(meter, Trim(sx))
                    End If
                Next
                ' When PO enforcement is on, the PO line always prints, left blank if the header
                ' has no PO.
                If My.Settings.EnforcePORequirements Then
                    If headerRow.Isih_poNull = False Then
                        IntL.PrintLine(meter, "PO#: " & headerRow.ih_po)
                    Else
                        IntL.PrintLine(meter, "PO#: ")
                    End If
                End If
            Else
                ' The thermal handling below still runs after LCError when the channel is not
                ' connected.
                LCError()
            End If

            If My.Settings.lcThermalPrinter Then

                If IsNumeric(My.Settings.lcThermalLineFeeds) Then
                    ' Prints N blank lines for a setting of N; for example, "3" runs the loop 0 to
                    ' 2.
                    For lineFeed As Integer = 0 To CInt(CDbl(My.Settings.lcThermalLineFeeds) - 1)
                        IntL.PrintLine(meter, "")
                    Next
                End If

                ' A copy count of 3 jumps back after the first and second copies and stops once
                ' copyCounter reaches 3. Counts of 0 or 1 give a single copy.
                If IsNumeric(My.Settings.lcThermalCopies) Then
                    copyCounter += 1
                    If copyCounter < CDbl(My.Settings.lcThermalCopies) Then
                        GoTo RePrint
                    End If
                End If


            End If

        Catch er As CIOChannelException
        Catch ex As Exception
            ' Channel exceptions are caught above without any output. Every other exception goes
            ' to ShowEx.
            ShowEx(ex, False, Nothing)
        Finally
            ' Runs on success or failure, including after the last RePrint pass.
            tankAdapter.Dispose()
            detailAdapter.Dispose()
            headerAdapter.Dispose()
            detailTable.Dispose()
            headerTable.Dispose()
            detailRow = Nothing
            headerRow = Nothing
            sd.Dispose()
        End Try

    End Sub

End Module
