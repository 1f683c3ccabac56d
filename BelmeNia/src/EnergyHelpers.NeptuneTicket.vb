' Prints one invoice as a text ticket over an open serial port by loading the invoice header and
' detail rows, then writing one line per Write call. Every line is wrapped in carriage returns
' behind the same fixed prefix, and most writes are followed by a short sleep. The ticket is built
' in order: optional banners, company and emergency blocks, customer address, invoice facts, one
' block per detail line, totals, discounts and closing comments. Totals and discounts are gathered
' while the detail rows are printed, so they can only be written after that loop finishes.
Imports System.IO.Ports
Imports System.Data.SqlClient

Partial Module EnergyHelpers

    ''' <summary>
    ''' Writes the ticket for the invoice matched by number, account and date. The port must already
    ''' be open, or nothing prints. The Finally block closes the port on every path, so a caller
    ''' must reopen it before the next ticket. isReprint adds a reprint banner at the top.
    ''' </summary>
    Public Sub PrintNEI(ByVal a As AccountInfo, ByVal invoice As Integer, ByVal account As Long, ByVal invdate As Date, ByVal sp1 As SerialPort, Optional ByVal isReprint As Boolean = False)
        Dim Regular As Double
        Dim Prepaid As Double
        Dim Total As Double
        Dim Space35 As String
        Dim header As String
        Dim hline45 As String
        ' Reused in two ways: first it holds the first detail row, which sets the transaction type
        ' and term, and then it is the loop variable over every detail row.
        Dim i As data.invoice_detailRow
        Dim p As data.invoice_headerRow
        Dim h As CompanyHeader
        Dim tank As String
        Dim qty As String
        Dim itable As New data.invoice_detailDataTable
        Dim htable As New data.invoice_headerDataTable
        Dim idta As New dataTableAdapters.invoice_detailTableAdapter
        Dim hdta As New dataTableAdapters.invoice_headerTableAdapter
        Dim pricingApplied As Boolean
        ' Collects one row per discount code, so repeated codes on several lines merge into a
        ' single printed discount line.
        Dim discounttable As New DataTable
        ' The columns get no DataType, so values are stored as strings and turned back into
        ' numbers and dates with CDbl and CDate when printed.
        discounttable.Columns.Add("discount")
        discounttable.Columns.Add("amount")
        discounttable.Columns.Add("date")
        ' Passing True makes the discount column the primary key, which lets Rows.Find look rows
        ' up by code and rejects a second row with the same code.
        discounttable.Constraints.Add("disc", discounttable.Columns(0), True)

        ' Both strings are 35 characters wide. Space35 prints blank spacer lines and pads amounts
        ' for right alignment.
        Space35 = "                                   "
        hline45 = "-----------------------------------"
        Try
            If sp1.IsOpen = True Then
                ' Sends a blank padded line before anything is loaded. A port that is not open
                ' skips the whole body, but the Finally cleanup still runs.
                sp1.Write(vbCr & "D01M1019" & Space35 & vbCr)
                Threading.Thread.Sleep(100)

                ' CInt narrows the Long account number, so an account above Int32.MaxValue throws
                ' OverflowException, which the general handler reports.
                idta.Fill_Invoice_Account_Date_Seq(itable, invoice, CInt(account), invdate)
                hdta.Fill_Invoice_Account_Date(htable, invoice, CInt(account), invdate)

                ' Rows(0) throws when a query returns no rows, so an invoice with no header or no
                ' detail rows ends in the general exception handler before any address is printed.
                p = htable.Rows(0)
                i = itable.Rows(0)

                If isReprint Then
                    sp1.Write(vbCr & "D01M1019" & "INVOICE REPRINT" & vbCr)
                    Threading.Thread.Sleep(100)

                    sp1.Write(vbCr & "D01M1019" & vbCr & vbLf & vbCr)
                    Threading.Thread.Sleep(100)
                End If

                ' A delivery flag of 1 adds a banner. Each banner is followed by an empty spacer
                ' line.
                If p.ih_delivery = 1 Then
                    sp1.Write(vbCr & "D01M1019" & "DELIVERY DOCUMENT" & vbCr)
                    Threading.Thread.Sleep(100)

                    sp1.Write(vbCr & "D01M1019" & vbCr & vbLf & vbCr)
                    Threading.Thread.Sleep(100)
                End If

                ' A status of 9 marks the invoice void, and the banner is printed above the normal
                ' content.
                If p.ih_status = 9 Then
                    sp1.Write(vbCr & "D01M1019" & "*** VOID ***" & vbCr)
                    Threading.Thread.Sleep(100)

                    sp1.Write(vbCr & "D01M1019" & vbCr & vbLf & vbCr)
                    Threading.Thread.Sleep(100)
                End If

                ' The header comes from the header row's ih_billthru value. Each company field
                ' prints only when it is not Nothing, and city, state and zip share one trimmed
                ' line.
                If My.Settings.EpsonPrintCompany Then
                    h = New CompanyHeader(p.ih_billthru)
                    With h
                        If .Name <> Nothing Then sp1.Write(vbCr & "D01M1019" & .Name & vbCr)
                        Threading.Thread.Sleep(100)
                        If .Location <> Nothing Then sp1.Write(vbCr & "D01M1019" & .Location & vbCr)
                        Threading.Thread.Sleep(100)
                        If .Address1 <> Nothing Then sp1.Write(vbCr & "D01M1019" & .Address1 & vbCr)
                        Threading.Thread.Sleep(100)
                        If .Address2 <> Nothing Then sp1.Write(vbCr & "D01M1019" & .Address2 & vbCr)
                        Threading.Thread.Sleep(100)
                        If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then sp1.Write(vbCr & "D01M1019" & Trim(.City & " " & .State & " " & .Zip) & vbCr)
                        Threading.Thread.Sleep(100)
                        If .Phone <> Nothing Then sp1.Write(vbCr & "D01M1019" & .Phone & vbCr)
                        Threading.Thread.Sleep(100)

                        sp1.Write(vbCr & "D01M1019" & Space35 & vbCr)
                        Threading.Thread.Sleep(100)
                    End With
                End If

                ' The emergency block prints only when the setting holds a number.
                If My.Settings.EnergyEmergencyPhone <> Nothing Then
                    sp1.Write(vbCr & "D01M1019" & "EMERGENCY PHONE #" & vbCr)
                    Threading.Thread.Sleep(100)
                    sp1.Write(vbCr & "D01M1019" & My.Settings.EnergyEmergencyPhone & vbCr)
                    Threading.Thread.Sleep(100)

                    sp1.Write(vbCr & "D01M1019" & Space35 & vbCr)
                    Threading.Thread.Sleep(100)
                End If


                sp1.Write(vbCr & "D01M1019" & "Account: " & CStr(account) & vbCr)
                Threading.Thread.Sleep(100)
                If a.CompanyName <> "" Then
                    header = a.CompanyName
                    ' Company names longer than 28 characters print as their first 28.
                    If header.Length > 28 Then
                        header = header.Substring(0, 28)
                        sp1.Write(vbCr & "D01M1019" & header & vbCr)
                        Threading.Thread.Sleep(100)
                    Else
                        sp1.Write(vbCr & "D01M1019" & a.CompanyName & vbCr)
                        Threading.Thread.Sleep(100)
                    End If
                End If
                If a.FirstName <> "" Or a.LastName <> "" Then sp1.Write(vbCr & "D01M1019" & Trim(a.FirstName.Trim & " " & a.LastName.Trim) & vbCr)
                Threading.Thread.Sleep(100)
                If a.Address1 <> "" Then sp1.Write(vbCr & "D01M1019" & a.Address1 & vbCr)
                Threading.Thread.Sleep(100)
                If a.Address2 <> "" Then sp1.Write(vbCr & "D01M1019" & a.Address2 & vbCr)
                Threading.Thread.Sleep(100)
                ' Zip is tested against 0, not an empty string, so a zero zip with no city or
                ' state skips the line.
                If a.City <> "" Or a.State <> "" Or a.Zip <> 0 Then sp1.Write(vbCr & "D01M1019" & Trim(a.City & " " & a.State & " " & a.Zip) & vbCr)
                Threading.Thread.Sleep(100)
                sp1.Write(vbCr & "D01M1019" & Space35 & vbCr)
                Threading.Thread.Sleep(100)

                sp1.Write(vbCr & "D01M1019" & "Invoice:     " & CStr(p.ih_invoice) & vbCr & vbLf)
                Threading.Thread.Sleep(100)
                sp1.Write(vbCr & "D01M1019" & "Date:        " & p.ih_invdate.ToShortDateString & vbCr & vbLf)
                Threading.Thread.Sleep(100)
                ' The due date prints only for the "iSeries" interface type. The pause after it
                ' runs either way.
                If My.Settings.InterfaceType = "iSeries" Then
                    sp1.Write(vbCr & "D01M1019" & "Due Date:    " & p.ih_duedate.ToShortDateString & vbCr & vbLf)
                End If
                Threading.Thread.Sleep(100)

                Dim tran As String

                ' Only "B" gives BUDGET. "R" and any other code print REGULAR, and only the first
                ' detail row decides this.
                If i.id_trantype = "R" Then
                    tran = "REGULAR"

                ElseIf i.id_trantype = "B" Then
                    tran = "BUDGET"
                Else
                    tran = "REGULAR"
                End If

                Dim ta As New dataTableAdapters.term_codesTableAdapter
                Dim TermCode As String
                TermCode = Nothing
                ' Looks up the term text with the first detail row's term code.
                TermCode = ta.TermCode(i.id_term)

                ' Codes 1 and 2 print a sale-type line. Any other code prints none, but the ticket
                ' goes on.
                Select Case i.id_trancode
                    Case 1
                        sp1.Write(vbCr & "D01M1019" & "CASH SALE" & " - " & tran & vbCr)
                        Threading.Thread.Sleep(100)
                    Case 2
                        sp1.Write(vbCr & "D01M1019" & "CHARGE" & " - " & tran & vbCr)
                        Threading.Thread.Sleep(100)
                End Select

                ' Terms longer than 28 characters are cut to their first 28 and trimmed.
                If TermCode.Length > 28 Then
                    sp1.Write(vbCr & "D01M1019" & "TERM: " & Trim(TermCode.Substring(0, 28)) & vbCr)
                    Threading.Thread.Sleep(100)
                Else
                    sp1.Write(vbCr & "D01M1019" & "TERM: " & Trim(TermCode) & vbCr)
                    Threading.Thread.Sleep(100)
                End If

                sp1.Write(vbCr & "D01M1019" & hline45 & vbCr)
                Threading.Thread.Sleep(100)

                ' Rows with id_seq of 900 or more are skipped entirely: they print nothing and add
                ' nothing to any total. They still incur the one-second pause at the end of each
                ' pass.
                For Each i In itable.Rows

                    If i.id_seq < 900 Then

                        tank = Nothing
                        qty = Nothing

                        ' Any nonzero tank number converts to True and prints the tank block.
                        If i.id_tank Then
                            sp1.Write(vbCr & "D01M1019" & "Tank: " & i.id_tank & " | Filled To: " & i.id_full & "%" & vbCr)
                            Threading.Thread.Sleep(100)

                            Dim tankdesc As String = Helpers.TankDescription(i.id_ddcno, i.id_tank)
                            ' A description longer than 28 characters is split across two lines.
                            ' For example, a 40-character text prints 28 characters after "DESC :
                            ' " and the remaining 12 on the next line.
                            If tankdesc.Length > 28 Then
                                sp1.Write(vbCr & "D01M1019" & "DESC : " & tankdesc.Substring(0, 28) & vbCr)
                                Threading.Thread.Sleep(100)
                                sp1.Write(vbCr & "D01M1019" & tankdesc.Substring(28, tankdesc.Length - 28) & vbCr)
                                Threading.Thread.Sleep(100)
                            Else
                                sp1.Write(vbCr & "D01M1019" & "DESC : " & tankdesc & vbCr)
                                Threading.Thread.Sleep(100)
                            End If
                        End If

                        ' An empty code prints the description as is. Otherwise an asterisk is
                        ' appended and pricingApplied is set, which turns on the footnote after
                        ' the totals.
                        If i.id_ctype = Nothing Then
                            sp1.Write(vbCr & "D01M1019" & i.id_desc & vbCr)
                            Threading.Thread.Sleep(100)
                        Else
                            sp1.Write(vbCr & "D01M1019" & i.id_desc & "*" & vbCr)
                            Threading.Thread.Sleep(100)
                            pricingApplied = True
                        End If



                        ' The quantity, price and amount line is written only when at least one of
                        ' the three is nonzero.
                        If i.id_qty <> 0 Or i.id_upr <> 0 Or i.id_amt <> 0 Then
                            Dim itab As New data.item_masterDataTable
                            Dim ita As New dataTableAdapters.item_masterTableAdapter
                            ita.Fill_item(itab, i.id_item)
                            If itab.Rows.Count <> 0 Then
                                Dim im_row As data.item_masterRow
                                im_row = itab.Rows(0)

                                ' Metered items show one decimal and " G". Items that are not
                                ' metered, or not found in the item master, use the default
                                ' decimal digits without digit grouping. With US formatting, a
                                ' metered quantity of 150.2, price 2.349 and amount 352.82 prints
                                ' "150.2 G @ $2.3490 $352.82".
                                If im_row.im_metered = 1 Then
                                    qty = Trim(FormatNumber(i.id_qty, 1) & " G" & " @")
                                Else
                                    qty = Trim(Space35 & FormatNumber(i.id_qty, -1, , , False) & " @")
                                End If
                            Else
                                qty = Trim(Space35 & FormatNumber(i.id_qty, -1, , , False) & " @")
                            End If

                            tank = tank & qty

                            qty = " $" & FormatNumber(i.id_upr, 4)
                            tank = tank & qty

                            qty = " $" & FormatNumber(i.id_amt, 2)
                            tank = tank & qty

                            sp1.Write(vbCr & "D01M1019" & tank & vbCr)
                            Threading.Thread.Sleep(100)
                        End If

                        ' Hazard text lines follow the item only when it is flagged hazardous, and
                        ' each of the three lines prints only if set.
                        Dim items As New HazardousItem(i.id_item)

                        If items.Hazardous Then

                            If items.Hazard1 <> Nothing Then
                                sp1.Write(vbCr & "D01M1019" & items.Hazard1 & vbCr)
                                Threading.Thread.Sleep(100)
                            End If

                            If items.Hazard2 <> Nothing Then
                                sp1.Write(vbCr & "D01M1019" & items.Hazard2 & vbCr)
                                Threading.Thread.Sleep(100)
                            End If

                            If items.Hazard3 <> Nothing Then
                                sp1.Write(vbCr & "D01M1019" & items.Hazard3 & vbCr)
                                Threading.Thread.Sleep(100)
                            End If

                        End If

                        ' Total adds every printed line. Regular adds only code 2 and Prepaid only
                        ' code 9, so cash-sale lines with code 1 count only toward Total. For
                        ' example, 100 under code 2 and 20 under code 9 give DUE $100.00, PREPAID
                        ' $20.00 and TOTAL $120.00.
                        Total += i.id_amt

                        If i.id_trancode = 2 Then Regular += i.id_amt
                        If i.id_trancode = 9 Then Prepaid += i.id_amt

                        ' A nonzero discount code builds a Discount from the line's dates,
                        ' quantity and amount. Only a nonzero discount amount is recorded.
                        If i.id_discount Then
                            Dim disc As New Discount(i.id_discount, i.id_invdate, i.id_duedate, i.id_qty, i.id_amt, My.Settings.FirstDay)
                            If disc.DiscountAmt Then
                                Dim row As DataRow = discounttable.Rows.Find(New Object() {i.id_discount})
                                ' The first line with a code stores its amount and pay-by date.
                                ' Later lines with the same code only add to the amount, so the
                                ' first date is kept. Amounts 1.50 and 2.00 under one code give
                                ' 3.5.
                                If row Is Nothing Then
                                    row = discounttable.NewRow
                                    With row
                                        .Item("discount") = i.id_discount
                                        .Item("amount") = disc.DiscountAmt
                                        .Item("date") = disc.PaidBy
                                    End With
                                    discounttable.Rows.Add(row)
                                Else
                                    row("amount") += disc.DiscountAmt
                                End If
                                row = Nothing
                            End If

                        End If
                    End If

                    ' The pause runs for every detail row, printed or skipped, so a ticket takes
                    ' at least one second per row.
                    System.Threading.Thread.Sleep(1000)
                Next

                sp1.Write(vbCr & "D01M1019" & hline45 & vbCr)
                Threading.Thread.Sleep(100)
                sp1.Write(vbCr & "D01M1019" & Space35 & vbCr)
                Threading.Thread.Sleep(100)


                ' Prepaid prints only when positive, while DUE and TOTAL always print.
                If Prepaid > 0 Then
                    qty = Space35 & "$" & FormatNumber(Prepaid, 2)
                    ' Mid$ from Len - 9 keeps the last ten characters of the padded text,
                    ' right-aligning the amount in a ten-character field. For example, "$1,234.50"
                    ' becomes " $1,234.50".
                    sp1.Write(vbCr & "D01M1019" & "PREPAID:  " & Mid$(qty, Len(qty) - 9) & vbCr)
                    Threading.Thread.Sleep(100)
                End If

                qty = Space35 & "$" & FormatNumber(Regular, 2)
                sp1.Write(vbCr & "D01M1019" & "DUE:      " & Mid$(qty, Len(qty) - 9) & vbCr)
                Threading.Thread.Sleep(100)

                qty = Space35 & "$" & FormatNumber(Total, 2)
                sp1.Write(vbCr & "D01M1019" & "TOTAL:    " & Mid$(qty, Len(qty) - 9) & vbCr)
                Threading.Thread.Sleep(100)

                sp1.Write(vbCr & "D01M1019" & Space35 & vbCr)
                Threading.Thread.Sleep(100)

                For Each row As DataRow In discounttable.Rows

                    ' The amount uses default Double-to-string conversion rather than
                    ' FormatNumber, so 3.5 prints as "DISC. $3.5".
                    sp1.Write(vbCr & "D01M1019" & "DISC. $" & CDbl(row.Item("amount")) & " BY " & CDate(row.Item("date")).ToShortDateString & vbCr)
                    Threading.Thread.Sleep(100)

                Next
                Threading.Thread.Sleep(2000)

                sp1.Write(vbCr & "D01M1019" & Space35 & vbCr)
                Threading.Thread.Sleep(100)

                ' Printed only if at least one detail line had a non-empty id_ctype.
                If pricingApplied Then
                    sp1.Write(vbCr & "D01M1019" & "* Contract Pricing Applied" & vbCr)
                End If
                Threading.Thread.Sleep(100)

                ' The three header comments print first, then the five comment settings, each only
                ' when not Nothing.
                If p.ih_comment1 <> Nothing Then
                    sp1.Write(vbCr & "D01M1019" & p.ih_comment1 & vbCr)
                End If
                Threading.Thread.Sleep(100)
                If p.ih_comment2 <> Nothing Then
                    sp1.Write(vbCr & "D01M1019" & p.ih_comment2 & vbCr)
                End If
                Threading.Thread.Sleep(100)
                If p.ih_comment3 <> Nothing Then
                    sp1.Write(vbCr & "D01M1019" & p.ih_comment3 & vbCr)
                End If
                Threading.Thread.Sleep(100)

                If My.Settings.EnergyComment4 <> Nothing Then
                    sp1.Write(vbCr & "D01M1019" & My.Settings.EnergyComment4 & vbCr)
                End If
                Threading.Thread.Sleep(100)
                If My.Settings.EnergyComment5 <> Nothing Then
                    sp1.Write(vbCr & "D01M1019" & My.Settings.EnergyComment5 & vbCr)
                End If
                Threading.Thread.Sleep(100)
                If My.Settings.EnergyComment6 <> Nothing Then
                    sp1.Write(vbCr & "D01M1019" & My.Settings.EnergyComment6 & vbCr)
                End If
                Threading.Thread.Sleep(100)
                If My.Settings.EnergyComment7 <> Nothing Then
                    sp1.Write(vbCr & "D01M1019" & My.Settings.EnergyComment7 & vbCr)
                End If
                Threading.Thread.Sleep(100)
                If My.Settings.EnergyComment8 <> Nothing Then
                    sp1.Write(vbCr & "D01M1019" & My.Settings.EnergyComment8 & vbCr)
                End If
                Threading.Thread.Sleep(100)
                ' The PrintPOLine setting controls whether the signature line is added at the end.
                If My.Settings.PrintPOLine Then
                    sp1.Write(vbCr & "D01M1019" & "Signature: __________________________" & vbCr)
                    Threading.Thread.Sleep(100)
                End If

            Else

            End If
        Catch ex As CIOChannelException
        Catch ex As System.Exception
            ' Every other exception is passed to Helpers.ShowEx, including an empty query result
            ' and a failed account conversion. A CIOChannelException is caught just above and ends
            ' the ticket with no message.
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' Runs on every path, including a closed port and any exception, so the port is always
            ' closed and the adapters, tables and discount table are always released.
            sp1.Close()
            idta.Dispose()
            hdta.Dispose()
            itable.Dispose()
            htable.Dispose()
            i = Nothing
            p = Nothing
            discounttable.Dispose()
        End Try

    End Sub


End Module
