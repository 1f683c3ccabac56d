' Builds and prints a ticket-style invoice for one invoice number, account and invoice date.
' PrintTEI fills the invoice's detail, header and split rows through table adapters, then draws
' the page from top to bottom by queueing text, rectangles, lines and an optional logo on a
' Printer object, moving a running vertical offset printY down after each row. Many My.Settings
' flags decide which blocks appear and how far apart they sit. While the detail rows are drawn,
' their amounts are summed into cash, prepay and overall totals, and discounts are grouped per
' discount code in an in-memory table; both feed the totals and discount sections printed after
' the items. Exceptions are shown through ShowEx, and the tables and adapters created at the start
' are disposed in Finally on both paths.
Partial Module EnergyHelpers
    Public Sub PrintTEI(ByVal invoice As Integer, ByVal account As Long, ByVal invdate As Date, Optional ByVal bBill2 As Boolean = False, Optional ByVal bAccount As Long = 0, Optional ByVal isReprint As Boolean = False, Optional ByVal copyCount As Long = 1, Optional ByVal lcMeter As Long = 1)
        Dim pPrintEngine As New Printer
        Dim invoice_detail As New data.invoice_detailDataTable
        Dim invoice_header As New data.invoice_headerDataTable
        Dim invoice_splits As New data.invoice_splitsDataTable
        Dim idt As New BelmeNia.dataTableAdapters.invoice_detailTableAdapter
        Dim ihdt As New BelmeNia.dataTableAdapters.invoice_headerTableAdapter
        Dim isp As New BelmeNia.dataTableAdapters.invoice_splitsTableAdapter
        Dim tmTable As New belmenia.dataTableAdapters.tank_masterTableAdapter
        Dim payTypeTable As New BelmeNia.dataTableAdapters.pay_typesTableAdapter
        Dim termTable As New BelmeNia.dataTableAdapters.term_codesTableAdapter

        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        Dim invR As data.invoice_detailRow
        Dim ihR As data.invoice_headerRow
        Dim isR As data.invoice_splitsRow

        ' Holds one row per discount code, gathered while the detail rows are drawn and printed
        ' after the totals. The three columns are added without a type, so each value is stored as
        ' a string.
        Dim tempTable As New DataTable
        tempTable.Columns.Add("discount")
        tempTable.Columns.Add("amount")
        tempTable.Columns.Add("date")
        ' Making the discount column the primary key is what lets Rows.Find below look a row up by
        ' discount code; without the key, Find would throw.
        tempTable.Constraints.Add("disc", tempTable.Columns(0), True)

        Try

            ' All three fills use the same invoice and date, but the split fill does not filter on
            ' account, so splits are found however the ticket's account is chosen.
            idt.Fill_Invoice_Account_Date_Seq(invoice_detail, invoice, account, invdate)
            ihdt.Fill_Invoice_Account_Date(invoice_header, invoice, account, invdate)
            isp.Fill_Invoice_Date(invoice_splits, invoice, invdate)

            ' Header and first detail row are taken positionally; if either fill returned no rows,
            ' this throws, control goes to the Catch block, and nothing is printed.
            ihR = invoice_header.Rows(0)
            invR = invoice_detail.Rows(0)

            ' Term text comes from the first detail row only and is printed later in the account
            ' block.
            Dim termText As String = termTable.TermCode(invR.id_term)

            Dim ivType As String
            Dim tranType As String
            Dim payType As String = payTypeTable.PayType(invR.id_paytype)

            ' Codes outside 1, 2, 3, 4 and 9 leave tranType as Nothing, so the "TRAN:" line later
            ' prints with no value.
            Select Case invR.id_trancode
                Case 1
                    tranType = "CASH"
                Case 2
                    tranType = "CHARGE"
                Case 3
                    tranType = "PAYMENT"
                Case 4
                    tranType = "LOC TRANSFER"
                Case 9
                    tranType = "PREPAY"
            End Select

            ' Only "R" and "B" are mapped; any other code leaves the "TYPE:" line blank.
            Select Case invR.id_trantype
                Case "R"
                    ivType = "REGULAR"
                Case "B"
                    ivType = "BUDGET"
            End Select

            Dim printY As Integer = 0

            ' And binds tighter than Or, so this reads (copyCount > 1 And meterBlockLength <> 0)
            ' Or isReprint; a reprint always reserves the block. Example: meterBlockLength 5 moves
            ' printing down 50 units before the header.
            If copyCount > 1 And My.Settings.meterBlockLength <> 0 Or isReprint Then
                printY += My.Settings.meterBlockLength * 10
            End If

            If My.Settings.InvoiceCustomHeader Then
                ' The loop runs from 0 through the setting inclusive, so a value of 3 adds four
                ' 10-unit steps, 40 units, leaving space for a preprinted header.
                For i = 0 To My.Settings.InvoiceHeaderSpaces
                    printY += 10
                Next
            Else

                ' Company details are looked up by the header's ih_billthru value and centered at
                ' x 175, and each present field takes one 10-unit line.
                Dim co As New CompanyHeader(ihR.ih_billthru)
                With co
                    pPrintEngine.AddText(.Name, fCN8b, Brushes.Black, 175, printY, jC)
                    printY += 10

                    ' In Visual Basic a string compared with Nothing also matches the empty
                    ' string, so blank fields are skipped just like missing ones.
                    If .Location <> Nothing Then
                        pPrintEngine.AddText(.Location, fCN8b, Brushes.Black, 175, printY, jC)
                        printY += 10
                    End If

                    If .Address1 <> Nothing Then
                        pPrintEngine.AddText(.Address1, fCN8b, Brushes.Black, 175, printY, jC)
                        printY += 10
                    End If

                    If .Address2 <> Nothing Then
                        pPrintEngine.AddText(.Address2, fCN8b, Brushes.Black, 175, printY, jC)
                        printY += 10
                    End If

                    ' The line prints when any one of city, state or zip is set; Trim strips the
                    ' spaces left at the ends when some parts are empty.
                    If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then
                        pPrintEngine.AddText(Trim(.City & " " & .State & " " & .Zip), fCN8b, Brushes.Black, 175, printY, jC)
                        printY += 10
                    End If

                    If .Phone <> Nothing Then
                        pPrintEngine.AddText(.Phone, fCN8b, Brushes.Black, 175, printY, jC)
                        printY += 10
                    End If

                End With

                ' The logo is placed 200 by 150 units but printY moves only 120, so the next line
                ' may overlap the logo's lower part; with no logo only a 15-unit gap is left.
                If My.Settings.LogoPath <> Nothing Then
                    pPrintEngine.AddImage(My.Settings.LogoPath, 85, printY, 200, 150)
                    printY += 120
                Else
                    printY += 15
                End If
            End If


            If isReprint Then
                pPrintEngine.AddText("INVOICE REPRINT", fCN8b, Brushes.Black, 175, printY, jC)
                printY += 25
            End If

            ' Status 9 on the header prints a void banner; it is independent of the reprint and
            ' delivery banners, and each banner that applies adds 25 units.
            If ihR.ih_status = 9 Then
                pPrintEngine.AddText("*** VOID ***", fCN8b, Brushes.Black, 175, printY, jC)
                printY += 25
            End If

            If ihR.ih_delivery = 1 Then
                pPrintEngine.AddText("DELIVERY DOCUMENT - NOT AN INVOICE", fCN8b, Brushes.Black, 175, printY, jC)
                printY += 25
            End If

            If My.Settings.EnergyEmergencyPhone <> Nothing Then
                pPrintEngine.AddText(String.Format("EMERGENCY PHONE NUMBER: {0}", My.Settings.EnergyEmergencyPhone), fCN8b, Brushes.Black, 175, printY, jC)
                printY += 15
            End If

            Dim ai As AccountInfo

            ' The printed account is replaced by the first detail row's id_ddcno only when the
            ' invoice has no splits and id_ddcno is set and differs. For a split invoice the
            ' caller's account stays, since the split table lists every account.
            If invoice_splits.Rows.Count = 0 Then
                If invR.id_ddcno <> Nothing Then
                    If invR.id_ddcno <> account Then
                        account = invR.id_ddcno
                    End If
                End If
            End If

            ' An account of 0 skips the customer lookup and prints a short new-account notice
            ' instead.
            If account <> 0 Then

                ai = New AccountInfo(account)
                ' From here each row has two columns: customer data left-aligned at x 0 and
                ' invoice data right-aligned to x 350, sharing one printY step.
                pPrintEngine.AddText("Account # " & account, fCN8b, Brushes.Black, 0, printY, jL)
                pPrintEngine.AddText(String.Format("Invoice#:{0}", invoice), fCN8b, Brushes.Black, 350, printY, jR)
                printY += 15

                ' A company name takes precedence; otherwise first and last name are trimmed and
                ' joined, and the outer Trim removes the gap if one of them is empty.
                If ai.CompanyName <> Nothing Then
                    pPrintEngine.AddText(ai.CompanyName, fCN8b, Brushes.Black, 0, printY, jL)
                    pPrintEngine.AddText("DATE " & invdate.ToString("MM/dd/yy"), fCN8b, Brushes.Black, 350, printY, jR)
                    printY += 15
                Else
                    pPrintEngine.AddText(Trim(ai.FirstName.Trim & " " & ai.LastName.Trim), fCN8b, Brushes.Black, 0, printY, jL)
                    pPrintEngine.AddText("DATE " & invdate.ToString("MM/dd/yy"), fCN8b, Brushes.Black, 350, printY, jR)
                    printY += 15
                End If

                If ai.Address1.Trim <> Nothing Then
                    pPrintEngine.AddText(ai.Address1.Trim, fCN8b, Brushes.Black, 0, printY, jL)
                End If
                ' The location is printed on this row even when the customer's first address line
                ' is blank, so the right column keeps the same row positions.
                pPrintEngine.AddText("LOCATION " & ihR.ih_loc, fCN8b, Brushes.Black, 350, printY, jR)
                printY += 15

                If ai.Address2.Trim <> Nothing Then
                    pPrintEngine.AddText(ai.Address2.Trim, fCN8b, Brushes.Black, 0, printY, jL)
                End If
                pPrintEngine.AddText("TERM " & Trim(termText), fCN8b, Brushes.Black, 350, printY, jR)
                printY += 15

                ' The city line and the due date share one row; printY moves once after both,
                ' whether either was printed.
                If ai.City <> Nothing Or ai.State <> Nothing Or ai.Zip <> Nothing Then
                    pPrintEngine.AddText(Trim(ai.City & " " & ai.State & " " & ai.Zip), fCN8b, Brushes.Black, 0, printY, jL)
                End If

                ' Only charge transactions (code 2) show a due date.
                If invR.id_trancode = 2 Then
                    pPrintEngine.AddText("DUE " & ihR.ih_duedate.ToString("MM/dd/yy"), fCN8b, Brushes.Black, 350, printY, jR)
                End If
                printY += 15

                ' The bill-to block needs bBill2 from the caller and NopBillTo switched off; it
                ' reuses ai for the bAccount customer and uses tighter 10-unit spacing.
                If bBill2 Then
                    Dim acc As Long = bAccount
                    If Not My.Settings.NopBillTo Then
                        pPrintEngine.AddText("BILL-TO Account #" & acc, fCN8b, Brushes.Black, 0, printY, jL)
                        printY += 10

                        ai = New AccountInfo(acc)
                        If ai.CompanyName <> Nothing Then
                            pPrintEngine.AddText(ai.CompanyName, fCN8b, Brushes.Black, 0, printY, jL)
                        Else
                            pPrintEngine.AddText(Trim(ai.FirstName.Trim & " " & ai.LastName.Trim), fCN8b, Brushes.Black, 0, printY, jL)
                        End If
                        printY += 10

                        If ai.Address1.Trim <> Nothing Then
                            pPrintEngine.AddText(ai.Address1.Trim, fCN8b, Brushes.Black, 0, printY, jL)
                            printY += 10
                        End If

                        If ai.Address2.Trim <> Nothing Then
                            pPrintEngine.AddText(ai.Address2.Trim, fCN8b, Brushes.Black, 0, printY, jL)
                            printY += 10
                        End If

                        If ai.City <> Nothing Or ai.State <> Nothing Or ai.Zip <> Nothing Then
                            pPrintEngine.AddText(Trim(ai.City & " " & ai.State & " " & ai.Zip), fCN8b, Brushes.Black, 0, printY, jL)
                            printY += 10
                        End If
                    End If
                End If
            Else
                pPrintEngine.AddText("Account # " & account, fCN8b, Brushes.Black, 0, printY, jL)
                printY += 10
                ' printY is not advanced after this notice, so the next right-column item, a check
                ' number or the TRAN line, prints on the same row at x 350.
                pPrintEngine.AddText("This is a new account", fCN8b, Brushes.Black, 0, printY, jL)
            End If

            ' The check number prints only when the header has one, and sits in the right column
            ' under the account block.
            If ihR.ih_check <> Nothing Then
                pPrintEngine.AddText("Check#: " & ihR.ih_check, fCN8b, Brushes.Black, 350, printY, jR)
                printY += 15
            End If

            pPrintEngine.AddText("TRAN: " & tranType, fCN8b, Brushes.Black, 350, printY, jR)
            printY += 15

            pPrintEngine.AddText("TYPE: " & ivType, fCN8b, Brushes.Black, 350, printY, jR)
            printY += 15

            ' The PO line is skipped when omitPO is set or the header's PO is null, but its
            ' 15-unit row is still reserved so later rows keep their positions.
            If Not My.Settings.omitPO Then
                If Not ihR.Isih_poNull Then
                    pPrintEngine.AddText("PO:" & ihR.ih_po, fCN8b, Brushes.Black, 350, printY, jR)
                End If
            End If
            printY += 15

            pPrintEngine.AddText("Driver:" & invR.id_driver, fCN8b, Brushes.Black, 350, printY, jR)
            printY += 20

            'item table heading
            pPrintEngine.AddRectangle(Pens.Black, 0, printY, 55, 15)
            ' Four boxed header cells, 55, 150, 80 and 80 units wide, span x 0 to 365; each label
            ' is indented 5 units inside its box.
            pPrintEngine.AddText("Qty", fCN8b, Brushes.Black, 5, printY, jL)

            pPrintEngine.AddRectangle(Pens.Black, 55, printY, 150, 15)
            pPrintEngine.AddText("Description", fCN8b, Brushes.Black, 60, printY, jL)

            pPrintEngine.AddRectangle(Pens.Black, 205, printY, 80, 15)
            pPrintEngine.AddText("$/G", fCN8b, Brushes.Black, 210, printY, jL)

            pPrintEngine.AddRectangle(Pens.Black, 285, printY, 80, 15)
            pPrintEngine.AddText("Amount", fCN8b, Brushes.Black, 290, printY, jL)
            printY += 15

            ' These x positions match the header labels, so item text lines up under its column.
            Dim qtyX As Integer = 5
            Dim descX As Integer = 60
            Dim rateX As Integer = 210
            Dim amtX As Integer = 290

            ' taxableX is the x position for the totals and discount amounts; taxable is
            ' overwritten for every drawn row, so after the loop it reflects only the last row
            ' below sequence 900.
            Dim taxableX As Integer = 250
            Dim taxable As Boolean

            Dim invoiceTotal As Double
            Dim taxTotal As Double
            Dim cashTotal As Double

            Dim prepayTotal As Double

            ' The loop reuses invR, so after it ends invR points at the last detail row rather
            ' than the first.
            For Each invR In invoice_detail.Rows

                ' Rows with a sequence of 900 or more are skipped entirely: they are not drawn and
                ' add nothing to any total.
                If invR.id_seq < 900 Then
                    If invR.id_trantype = "B" Then
                        taxable = True
                    Else
                        taxable = False
                    End If

                    ' A row with no item and a zero amount is treated as a text-only line, so only
                    ' its description is drawn, with no quantity, rate or amount.
                    If invR.id_item = Nothing And invR.id_amt = 0 Then
                        Dim dText As String = " "
                        If Not invR.Isid_descNull Then
                            dText = invR.id_desc
                        End If
                        pPrintEngine.AddText(dText, fCN6b, Brushes.Black, descX, printY, jL)
                        printY += 15
                    Else
                        'description
                        Dim dText As String = " "
                        If Not invR.Isid_descNull Then
                            dText = invR.id_desc
                        End If
                        pPrintEngine.AddText(dText, fCN6b, Brushes.Black, descX, printY, jL)

                        'quantity
                        Dim im As New data.item_masterDataTable
                        ' The item master is queried once per detail row to learn whether the item
                        ' is metered; an unknown item falls back to the plain quantity format.
                        Dim imt As New BelmeNia.dataTableAdapters.item_masterTableAdapter
                        imt.Fill_item(im, invR.id_item)
                        If im.Rows.Count <> 0 Then
                            Dim imR As data.item_masterRow
                            imR = im.Rows(0)
                            ' Metered items show the quantity with one decimal and a gallon
                            ' suffix, for example 150.42 becomes "150.4 G".
                            If imR.im_metered = 1 Then
                                pPrintEngine.AddText(FormatNumber(invR.id_qty, 1) & " G ", fCN6b, Brushes.Black, qtyX, printY, jL)
                            Else
                                ' TriState.False is the digit-grouping argument, so non-metered
                                ' quantities print without thousands separators.
                                pPrintEngine.AddText(FormatNumber(invR.id_qty, , , , TriState.False), fCN6b, Brushes.Black, qtyX, printY, jL)
                            End If
                        Else
                            pPrintEngine.AddText(FormatNumber(invR.id_qty, , , , TriState.False), fCN6b, Brushes.Black, qtyX, printY, jL)
                        End If

                        ' With ShowTaxRates on and no unit price stored, the rate is derived from
                        ' amount over quantity, for example $300.00 over 150 prints "$2.00000"; a
                        ' zero quantity prints no rate so there is no division by zero.
                        If My.Settings.ShowTaxRates Then
                            If invR.id_upr = 0 Then
                                If invR.id_qty = 0 Then
                                Else
                                    Dim ratePerGal = invR.id_amt / invR.id_qty
                                    pPrintEngine.AddText("$" & FormatNumber(ratePerGal, 5), fCN6b, Brushes.Black, rateX, printY, jL)
                                End If
                            Else
                                pPrintEngine.AddText("$" & FormatNumber(invR.id_upr, 5), fCN6b, Brushes.Black, rateX, printY, jL)
                            End If
                        Else
                            pPrintEngine.AddText("$" & FormatNumber(invR.id_upr, 5), fCN6b, Brushes.Black, rateX, printY, jL)
                        End If


                        pPrintEngine.AddText("$" & FormatNumber(invR.id_amt, 2), fCN6b, Brushes.Black, amtX, printY, jL)
                        printY += 15

                        ' Prepay and booking contract lines get an extra line naming the contract
                        ' number; other contract types print nothing here.
                        Select Case invR.id_ctype
                            Case "PP"
                                pPrintEngine.AddText("PREPAY CONTRACT # " & invR.id_contract, fCN6b, Brushes.Black, descX, printY, jL)
                                printY += 15
                            Case "BK"
                                pPrintEngine.AddText("BOOKING CONTRACT # " & invR.id_contract, fCN6b, Brushes.Black, descX, printY, jL)
                                printY += 15
                        End Select

                        ' A discount is built from the row's code, dates, quantity and amount plus
                        ' the FirstDay setting, and only a non-zero result is recorded.
                        If invR.id_discount <> 0 Then
                            Dim discount As New Discount(invR.id_discount, invR.id_invdate, invR.id_duedate, invR.id_qty, invR.id_amt, My.Settings.FirstDay)
                            If discount.DiscountAmt <> 0 Then
                                Dim drr As DataRow
                                ' Discounts with the same code are merged: for example two lines
                                ' with code 3 worth 4.50 and 2.25 give one row of 6.75, keeping
                                ' the pay-by date from the first line seen.
                                drr = tempTable.Rows.Find(New Object() {invR.id_discount})
                                If drr Is Nothing Then
                                    drr = tempTable.NewRow
                                    drr.Item("discount") = invR.id_discount
                                    drr.Item("amount") = discount.DiscountAmt
                                    drr.Item("date") = discount.PaidBy
                                    tempTable.Rows.Add(drr)
                                Else
                                    drr.Item("amount") += discount.DiscountAmt
                                End If
                                drr = Nothing
                            End If
                        End If


                    End If

                    ' Hazard text is checked for every drawn row, including text-only lines, and
                    ' each non-empty hazard line takes its own 15-unit row.
                    Dim hitem As New HazardousItem(invR.id_item)

                    If hitem.Hazardous Then
                        If hitem.Hazard1 <> Nothing Then
                            pPrintEngine.AddText(hitem.Hazard1, fCN6b, Brushes.Black, descX, printY, jL)
                            printY += 15
                        End If
                        If hitem.Hazard2 <> Nothing Then
                            pPrintEngine.AddText(hitem.Hazard2, fCN6b, Brushes.Black, descX, printY, jL)
                            printY += 15
                        End If
                        If hitem.Hazard3 <> Nothing Then
                            pPrintEngine.AddText(hitem.Hazard3, fCN6b, Brushes.Black, descX, printY, jL)
                            printY += 15
                        End If
                    End If

                    If invR.id_tank <> 0 Then
                        ' By default tank, driver and percent-full go on three lines with the
                        ' serial in parentheses; with EnergySplitTankInfo the serial gets its own
                        ' line and percent-full is hidden when requireBeginPercent is set.
                        If Not My.Settings.EnergySplitTankInfo Then
                            pPrintEngine.AddText("TANK: " & invR.id_tank & " " & TankDescription(invR.id_ddcno, invR.id_tank) & " (" & tmTable.TankSerial(invR.id_ddcno, invR.id_tank) & ")", fCN6b, Brushes.Black, descX, printY, jL)
                            printY += 15
                            pPrintEngine.AddText("DRIVER: " & invR.id_driver, fCN6b, Brushes.Black, descX, printY, jL)
                            printY += 15
                            pPrintEngine.AddText("%FULL: " & invR.id_full & "%", fCN6b, Brushes.Black, descX, printY, jL)
                            printY += 15
                        Else
                            'tank description here
                            pPrintEngine.AddText("TANK: " & invR.id_tank & " " & TankDescription(invR.id_ddcno, invR.id_tank), fCN6b, Brushes.Black, descX, printY, jL)
                            printY += 15
                            pPrintEngine.AddText("DRIVER: " & invR.id_driver, fCN6b, Brushes.Black, descX, printY, jL)
                            printY += 15
                            If Not My.Settings.requireBeginPercent Then
                                pPrintEngine.AddText("%FULL: " & invR.id_full & "%", fCN6b, Brushes.Black, descX, printY, jL)
                                printY += 15
                            End If

                            pPrintEngine.AddText("TANK SERIAL: " & tmTable.TankSerial(invR.id_ddcno, invR.id_tank), fCN6b, Brushes.Black, descX, printY, jL)
                            printY += 15

                        End If

                    End If

                    ' Not applies after the comparison, so this means a non-zero meter reading
                    ' with requireBeginPercent off. The start reading is always printed as 0.0.
                    If Not invR.id_meter = 0 And Not My.Settings.requireBeginPercent Then
                        pPrintEngine.AddText("METER READING: START 0.0 | END " & FormatNumber(invR.id_meter, 1), fCN6b, Brushes.Black, descX, printY, jL)
                        printY += 15
                    End If

                    ' Every drawn row adds to the invoice total, whatever its transaction code;
                    ' text-only rows add zero.
                    invoiceTotal += invR.id_amt

                    'totals

                    Select Case invR.id_trancode
                        Case 1 'CASH
                            cashTotal += invR.id_amt

                        Case 2 'CHARGE
                        Case 3 'PAYMENT
                        Case 8
                        Case 9 'contract prepayment
                            prepayTotal += invR.id_amt
                    End Select
                Else
                    Continue For
                End If

            Next

            printY += 15

            'invoice Total

            If cashTotal <> 0 Then
                pPrintEngine.AddText("INVOICE TOTAL [CASH SALE]", fCN8b, Brushes.Black, descX, printY, jL)
                pPrintEngine.AddText("$" & FormatNumber(invoiceTotal - taxTotal, 2), fCN8b, Brushes.Black, taxableX, printY, jL)
                printY += 15
                pPrintEngine.AddText("PAYMENTS", fCN8b, Brushes.Black, descX, printY, jL)
                pPrintEngine.AddText("$" & FormatNumber(cashTotal - taxTotal, 2), fCN8b, Brushes.Black, taxableX, printY, jL)
                printY += 15
            Else
                pPrintEngine.AddText("INVOICE TOTAL", fCN8b, Brushes.Black, descX, printY, jL)
                pPrintEngine.AddText("$" & FormatNumber(invoiceTotal, 2), fCN8b, Brushes.Black, taxableX, printY, jL)
                printY += 15
            End If

            ' Prepay deductions print only when positive; they are also subtracted from the amount
            ' due below.
            If prepayTotal > 0 Then
                pPrintEngine.AddText("DEDUCTED FROM PREPAY", fCN8b, Brushes.Black, descX, printY, jL)
                pPrintEngine.AddText("$" & FormatNumber(prepayTotal, 2), fCN8b, Brushes.Black, taxableX, printY, jL)
                printY += 15
            End If

            ' When the last drawn row is a budget ("B") row, the amount-due label warns not to pay
            ' and starts further left at qtyX to fit the longer text.
            If taxable Then
                pPrintEngine.AddText("AMOUNT DUE [BUDGET - DO NOT PAY]", fCN8b, Brushes.Black, qtyX, printY, jL)
            Else
                pPrintEngine.AddText("AMOUNT DUE", fCN8b, Brushes.Black, descX, printY, jL)
            End If

            ' The amount due is the total minus cash and prepay, clamped at zero. Example: a total
            ' of 100 with 60 cash gives $40.00, while 100 with 120 cash would be -20 and prints
            ' $0.00.
            If invoiceTotal - (cashTotal + prepayTotal) < 0 Then
                pPrintEngine.AddText("$0.00", fCN8b, Brushes.Black, taxableX, printY, jL)
            Else
                pPrintEngine.AddText("$" & FormatNumber(invoiceTotal - (cashTotal + prepayTotal), 2), fCN8b, Brushes.Black, taxableX, printY, jL)
            End If
            printY += 15

            'print discounts
            If tempTable.Rows.Count <> 0 Then
                ' Each merged discount code prints one line; the stored date string is turned back
                ' into a date with CDate before it is shown in short format.
                printY += 15
                Dim directR As DataRow
                For Each directR In tempTable.Rows
                    pPrintEngine.AddText("DISCOUNT IF PAID BY " & CDate(directR.Item("date")).ToShortDateString, fCN8b, Brushes.Black, qtyX, printY, jL)
                    pPrintEngine.AddText("    $" & FormatNumber(directR.Item("amount"), 2), fCN8b, Brushes.Black, taxableX, printY, jL)
                    printY += 15
                Next
            End If

            '   print splits
            If invoice_splits.Rows.Count <> 0 Then
                ' The account adapter is created only for split tickets and disposed at the end of
                ' this block.
                Dim amt As New BelmeNia.dataTableAdapters.account_masterTableAdapter
                printY += 15         'skip a line
                pPrintEngine.AddText("SPLIT TICKET", fCN6b, Brushes.Black, qtyX, printY, jL)
                printY += 15
                pPrintEngine.AddText("Items on this ticket have been split between two or more accounts.", fCN6b, Brushes.Black, qtyX, printY, jL)
                printY += 15
                pPrintEngine.AddText("CUSTOMER", fCN6b, Brushes.Black, qtyX, printY, jL)
                pPrintEngine.AddText("PERCENT", fCN6b, Brushes.Black, rateX, printY, jL)
                printY += 15
                pPrintEngine.AddLine(Pens.Black, 0, printY, amtX, printY)

                For Each isR In invoice_splits.Rows
                    Dim splitCust As String = amt.LookupName(isR.is_account)
                    ' Customer names are cut to 35 characters so they do not run into the percent
                    ' column at rateX.
                    If splitCust.Length > 35 Then
                        splitCust = splitCust.Substring(0, 35)
                    End If
                    pPrintEngine.AddText(splitCust, fCN6b, Brushes.Black, qtyX, printY, jL)
                    ' Split percentages print with four decimals as stored, with no check that
                    ' they sum to any total.
                    pPrintEngine.AddText(FormatNumber(isR.is_percent, 4), fCN6b, Brushes.Black, rateX, printY, jL)
                    printY += 15
                Next
                printY += 15
                amt.Dispose()
            End If


            ' The comment heading appears when any of the three header comments or the five
            ' comment settings is non-empty; each non-empty one then gets its own line in that
            ' order.
            If ihR.ih_comment1 <> Nothing Or
                ihR.ih_comment2 <> Nothing Or
                ihR.ih_comment3 <> Nothing Or
                My.Settings.EnergyComment4 <> Nothing Or
                My.Settings.EnergyComment5 <> Nothing Or
                My.Settings.EnergyComment6 <> Nothing Or
                My.Settings.EnergyComment7 <> Nothing Or
                My.Settings.EnergyComment8 <> Nothing Then

                pPrintEngine.AddText("INVOICE COMMENTS", fCN6b, Brushes.Black, 15, printY, jL)
                printY += 15

                If ihR.ih_comment1 <> Nothing Then
                    pPrintEngine.AddText(ihR.ih_comment1, fCN6b, Brushes.Black, qtyX, printY, jL)
                    printY += 15
                End If

                If ihR.ih_comment2 <> Nothing Then
                    pPrintEngine.AddText(ihR.ih_comment2, fCN6b, Brushes.Black, qtyX, printY, jL)
                    printY += 15
                End If

                If ihR.ih_comment3 <> Nothing Then
                    pPrintEngine.AddText(ihR.ih_comment3, fCN6b, Brushes.Black, qtyX, printY, jL)
                    printY += 15
                End If

                If My.Settings.EnergyComment4 <> Nothing Then
                    pPrintEngine.AddText(My.Settings.EnergyComment4, fCN6b, Brushes.Black, qtyX, printY, jL)
                    printY += 15
                End If

                If My.Settings.EnergyComment5 <> Nothing Then
                    pPrintEngine.AddText(My.Settings.EnergyComment5, fCN6b, Brushes.Black, qtyX, printY, jL)
                    printY += 15
                End If

                If My.Settings.EnergyComment6 <> Nothing Then
                    pPrintEngine.AddText(My.Settings.EnergyComment6, fCN6b, Brushes.Black, qtyX, printY, jL)
                    printY += 15
                End If

                If My.Settings.EnergyComment7 <> Nothing Then
                    pPrintEngine.AddText(My.Settings.EnergyComment7, fCN6b, Brushes.Black, qtyX, printY, jL)
                    printY += 15
                End If

                If My.Settings.EnergyComment8 <> Nothing Then
                    pPrintEngine.AddText(My.Settings.EnergyComment8, fCN6b, Brushes.Black, qtyX, printY, jL)
                    printY += 15
                End If

            End If

            printY += 20
            ' With EnforcePORequirements, the PO number is repeated in the trailer when the header
            ' has one.
            If My.Settings.EnforcePORequirements Then
                If Not ihR.Isih_poNull Then
                    pPrintEngine.AddText(ihR.ih_po, fCN8b, Brushes.Black, 25, printY, jL)
                    printY += 15
                End If
            End If

            ' When the PO is left off the body, a blank line labelled for the customer's PO is
            ' drawn instead, on the same row as the signature line.
            If My.Settings.omitPO Then
                pPrintEngine.AddLine(Pens.Black, 0, printY, 150, printY)
                pPrintEngine.AddText("Customer PO#", fCN8b, Brushes.Black, 5, printY, jL)
            End If

            ' The signature line sits at x 175 to 350 on the same row as the PO line, so the two
            ' can print side by side.
            If My.Settings.PrintPOLine Then
                pPrintEngine.AddLine(Pens.Black, 175, printY, 350, printY)
                pPrintEngine.AddText("Customer Signature", fCN8b, Brushes.Black, 180, printY, jL)
            End If

            ' With the blaster setting, short tickets are padded down to offset 700 and the copy
            ' number is printed there; longer tickets get no copy number.
            If printY < 700 And My.Settings.blaster Then
                printY = 700
                pPrintEngine.AddText(copyCount, fCN8b, Brushes.Black, 5, printY, jL)
            End If

            ' The caller's lcMeter value is passed to the print engine only when EnableLC is on.
            If My.Settings.EnableLC Then
                pPrintEngine.lcMeter = lcMeter
            End If

            ' A configured thermal printer name is passed to Print; otherwise that argument is
            ' omitted. Both calls use the EnergyPrintCopies setting for the copy count.
            If My.Settings.ThermalPrinter <> Nothing Then
                pPrintEngine.Print(My.Settings.ThermalPrinter, My.Settings.EnergyPrintCopies, , False)
            Else
                pPrintEngine.Print(, My.Settings.EnergyPrintCopies, , False)
            End If
        Catch ex As Exception
            ' Any failure while filling, laying out or printing is reported here and the method
            ' returns without rethrowing.
            ShowEx(ex)

        Finally
            ' Cleanup runs on success and on failure; the tables and adapters created at the top
            ' are disposed here.
            invR = Nothing
            ihR = Nothing
            invoice_detail.Dispose()
            invoice_header.Dispose()
            invoice_splits.Dispose()
            idt.Dispose()
            ihdt.Dispose()
            isp.Dispose()
            tmTable.Dispose()
            payTypeTable.Dispose()
            termTable.Dispose()
            tempTable.Dispose()
        End Try

    End Sub

End Module
