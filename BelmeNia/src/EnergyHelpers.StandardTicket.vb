' Builds and prints one energy invoice ticket for a given invoice, account and date, using the
' invoice header, detail and split tables. PrintSEI loads the rows through table adapters and lays
' out the page on a Document in a fixed order: a company or custom header, the customer and
' optional bill-to block, the invoice identifiers, one block per detail line, then totals,
' discounts, split percentages and comments. Running totals, the budget flag and a discount table
' keyed by discount code are gathered while walking the detail rows, and they are rendered only
' after that loop ends. Any exception is shown to the user, and the tables and adapters are
' disposed afterwards.
Partial Module EnergyHelpers
    Public Sub PrintSEI(ByVal invoice As Integer, ByVal account As Long, ByVal invdate As Date, Optional ByVal bBill2 As Boolean = False, Optional ByVal bAccount As Long = 0, Optional ByVal isReprint As Boolean = False)
        Dim dtDetail As New data.invoice_detailDataTable
        Dim dtDetail2 As New data.invoice_detail2DataTable
        Dim dtHeader As New data.invoice_headerDataTable
        Dim dtSplits As New data.invoice_splitsDataTable
        Dim taDetail As New dataTableAdapters.invoice_detailTableAdapter
        Dim taDetail2 As New dataTableAdapters.invoice_detail2TableAdapter
        Dim taHeader As New dataTableAdapters.invoice_headerTableAdapter
        Dim taSplits As New dataTableAdapters.invoice_splitsTableAdapter
        Dim taTank As New dataTableAdapters.tank_masterTableAdapter
        Dim taPT As New dataTableAdapters.pay_typesTableAdapter
        Dim taTC As New dataTableAdapters.term_codesTableAdapter

        ' The shared left, center and right formats are set at the start of every call, so each
        ' doc.Add below aligns its column text from a known state.
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        Dim rowDetail As data.invoice_detailRow
        Dim rowDetail2 As data.invoice_detail2Row
        Dim rowHeader As data.invoice_headerRow
        Dim rowSplits As data.invoice_splitsRow
        Dim truckOut As Boolean
        Dim amtDue, amtCash, amtPrepays, freightTotal As Double
        Dim isBudget As Boolean
        Dim bp As Long
        Dim terms, payType, tranType, tranCode As String
        Dim discountInfo As Discount
        Dim doc As Document
        ' Collects one row per discount code across all detail lines, holding the summed amount
        ' and the pay-by date, so that each code prints once under the totals.
        Dim discTable As New DataTable
        discTable.Columns.Add("discount")
        discTable.Columns.Add("amount")
        discTable.Columns.Add("date")
        ' Passing True makes column 0 the primary key, which lets Rows.Find look up a discount
        ' code further down.
        discTable.Constraints.Add("disc", discTable.Columns(0), True) 'ensure a unique index

        Try

            ' All three fills use the same invoice and date; the detail and header fills also
            ' filter on the account passed in, before any override from the detail row.
            taDetail.Fill_Invoice_Account_Date_Seq(dtDetail, invoice, account, invdate)
            taHeader.Fill_Invoice_Account_Date(dtHeader, invoice, account, invdate)
            taSplits.Fill_Invoice_Date(dtSplits, invoice, invdate)

            ' If the header or detail query returns no rows, Rows(0) throws, and the Catch block
            ' reports it without printing anything.
            rowHeader = dtHeader.Rows(0)
            rowDetail = dtDetail.Rows(0)
            ' Terms and transaction labels come from the first detail row only and label the whole
            ' ticket; a trancode or trantype outside these cases leaves the label Nothing, so it
            ' prints as an empty string.
            terms = taTC.TermCode(rowDetail.id_term)
            payType = taPT.PayType(rowDetail.id_paytype)
            Select Case rowDetail.id_trancode
                Case 1 : tranCode = "CASH"
                Case 2 : tranCode = "CHARGE"
                Case 3 : tranCode = "PAYMENT"
                Case 4 : tranCode = "LOC TRANSFER"
                Case 9 : tranCode = "PREPAY"
            End Select
            Select Case rowDetail.id_trantype
                Case "R" : tranType = "REGULAR"
                Case "B" : tranType = "BUDGET"
            End Select

            doc = New Document
            'Custom Header:
            If isReprint Then
                doc.Add("INVOICE REPRINT", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
                doc.Add(5)
            End If
            ' With a custom header and InvoiceHeaderSpaces = 3, this loop adds three spacers, and
            ' the loop further down adds four blank lines, because that one runs from 0.
            If My.Settings.InvoiceCustomHeader And My.Settings.InvoiceHeaderSpaces <> 0 Then
                For i = 1 To My.Settings.InvoiceHeaderSpaces
                    doc.Add(5)
                Next
            End If
            If rowHeader.ih_delivery = 1 Then
                doc.Add("DELIVERY DOCUMENT - NOT AN INVOICE", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
                doc.Add(5)
            End If
            ' A custom header prints blank lines in place of the company block and logo; otherwise
            ' the company header is built from the invoice's billthru value, and empty parts are
            ' skipped.
            If My.Settings.InvoiceCustomHeader Then
                For i = 0 To My.Settings.InvoiceHeaderSpaces
                    doc.Add("", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                Next
            Else
                Dim comp As New CompanyHeader(rowHeader.ih_billthru)
                With comp
                    doc.Add(.Name, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    If .Location <> Nothing Then doc.Add(.Location, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address1 <> Nothing Then doc.Add(.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address2 <> Nothing Then doc.Add(.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then doc.Add(Trim(.City & " " & .State & " " & .Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Phone <> Nothing Then doc.Add(.Phone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End With
                doc.Add(10)
                If My.Settings.LogoPath <> Nothing Then
                    doc.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)
                End If
            End If
            If My.Settings.EnergyEmergencyPhone <> Nothing Then
                doc.Add(String.Format("EMERGENCY PHONE NUMBER: {0}", My.Settings.EnergyEmergencyPhone), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                doc.Add(10)
            End If

            ' Only unsplit tickets switch to the account on the detail row's ddcno, and only when
            ' that value is nonzero and differs. The new value then drives the customer block and
            ' the detail2 lookup; being ByVal, the caller's variable is unchanged.
            If dtSplits.Rows.Count = 0 Then
                If rowDetail.id_ddcno <> 0 Then
                    If rowDetail.id_ddcno <> account Then
                        account = rowDetail.id_ddcno
                    End If
                End If
            End If
            ' A nonzero account counts as True; zero takes the Else branch and prints "Account #
            ' 0" plus a new-account notice.
            If account Then
                Dim acct As New AccountInfo(account)
                doc.Add("Account # " & account, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If acct.CompanyName <> Nothing Then
                    doc.Add(acct.CompanyName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                Else
                    doc.Add(Trim(acct.FirstName.Trim & " " & acct.LastName.Trim), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                End If
                If acct.Address1.Trim <> Nothing Then doc.Add(acct.Address1.Trim, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If acct.Address2.Trim <> Nothing Then doc.Add(acct.Address2.Trim, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If acct.City <> Nothing Or acct.State <> Nothing Or acct.Zip <> Nothing Then doc.Add(Trim(acct.City & " " & acct.State & " " & acct.Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                doc.Add(10)
                bp = bAccount
                ' The bill-to block appears only when bBill2 is set, bAccount is nonzero and
                ' NopBillTo is off; it repeats the customer layout for that account.
                If bBill2 And bAccount <> Nothing And bp <> Nothing Then
                    If My.Settings.NopBillTo = False Then
                        doc.Add("BILL-TO Account #" & bp, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        acct = New AccountInfo(bp)
                        If acct.CompanyName <> Nothing Then
                            doc.Add(acct.CompanyName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                        Else
                            doc.Add(Trim(acct.FirstName.Trim & " " & acct.LastName.Trim), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                        End If
                        If acct.Address1.Trim <> Nothing Then doc.Add(acct.Address1.Trim, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        If acct.Address2.Trim <> Nothing Then doc.Add(acct.Address2.Trim, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        If acct.City <> Nothing Or acct.State <> Nothing Or acct.Zip <> Nothing Then doc.Add(Trim(acct.City & " " & acct.State & " " & acct.Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If
                End If
            Else
                doc.Add("Account # " & account, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                doc.Add("This is a new account", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            End If
            doc.Add(15)

            doc.Add("INVOICE", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            doc.Add(invoice, fCN10b, Brushes.Black, 125, fCN10b.GetHeight, jL, False)
            ' A header status of 9 marks the ticket VOID next to the invoice number.
            If rowHeader.ih_status = 9 Then doc.Add("*** VOID ***", fCN10b, Brushes.Black, 250, fCN10b.GetHeight, jL, False)
            doc.Add("DATE " & invdate.ToString("MM/dd/yy"), fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            doc.Add("LOCATION", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            doc.Add(rowHeader.ih_loc, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, False)
            doc.Add("TIME " & rowHeader.ih_updated.ToString("HH:mm:ss"), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
            doc.Add("DRIVER: " & rowDetail.id_driver, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            doc.Add(15)
            doc.Add("TERM", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            doc.Add(terms, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, False)
            ' Only trancode 2 (CHARGE) shows a due date; other codes still add an empty
            ' right-aligned cell so the row is closed.
            If rowDetail.id_trancode <> 2 Then
                doc.Add("", fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
            Else
                doc.Add("DUE " & rowHeader.ih_duedate.ToString("MM/dd/yy"), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
            End If
            doc.Add("TRAN/TYPE", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            ' When a check number exists it takes the row's right column; otherwise the tran/type
            ' cell itself closes the row.
            If rowHeader.ih_check <> Nothing Then
                doc.Add(tranCode & "/" & tranType, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, False)
                doc.Add("Check#: " & rowHeader.ih_check, fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
            Else
                doc.Add(tranCode & "/" & tranType, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, True)
            End If
            doc.Add(15)
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)
            doc.Add("ITEM", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            doc.Add("TAX", fCN10b, Brushes.Black, 135, fCN10b.GetHeight, jL, False)
            doc.Add("DESCRIPTION", fCN10b, Brushes.Black, 175, fCN10b.GetHeight, jL, False)
            doc.Add("QUANTITY", fCN10b, Brushes.Black, 575, fCN10b.GetHeight, jR, False)
            doc.Add("PRICE", fCN10b, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
            doc.Add("AMOUNT", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            doc.Add(5)
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(15)
            For Each rowDetail In dtDetail.Rows
                If rowDetail.id_seq < 900 Then 'skip affiliated_with codes.
                    ' The truck number is printed at most once per ticket, from the first
                    ' qualifying row whose detail2 query returns exactly one row, and only when
                    ' truckInInvoiceDetail is on.
                    taDetail2.Fill_invoice_cust_invDate_seq(dtDetail2, invoice, account, invdate, rowDetail.id_seq)
                    If dtDetail2.Rows.Count = 1 Then
                        rowDetail2 = dtDetail2.Rows(0)
                        If truckOut = False And My.Settings.truckInInvoiceDetail = True Then
                            doc.Add("Truck#: " & rowDetail2.id_truck, fCN10, Brushes.Black, 175, fCN10b.GetHeight, jL, True)
                            truckOut = True
                        End If
                    End If
                    ' isBudget is overwritten on each row, so the AMOUNT DUE label follows the
                    ' trantype of the last detail row with a sequence under 900.
                    If rowDetail.id_trantype = "B" Then
                        isBudget = True
                    Else
                        isBudget = False
                    End If
                    doc.Add(rowDetail.id_item, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, False)

                    ' A row with no item and zero amount is a comment line. Only its description
                    ' is printed, with no tax code, price or discount, though the hazmat, tank and
                    ' meter steps below still run for it.
                    If rowDetail.id_item = Nothing And rowDetail.id_amt = 0 Then
                        Dim s As String = " "
                        If Not rowDetail.Isid_descNull Then s = rowDetail.id_desc
                        doc.Add(s, fCN10, Brushes.Black, 175, fCN10b.GetHeight, jL, True)
                    Else
                        If Not rowDetail.Isid_codeNull Then doc.Add(rowDetail.id_code, fCN10, Brushes.Black, 135, fCN10.GetHeight, jL, False)
                        Dim s As String = " "
                        If Not rowDetail.Isid_descNull Then s = rowDetail.id_desc
                        doc.Add(s, fCN10, Brushes.Black, 175, fCN10b.GetHeight, jL, False)
                        Dim dtItem As New data.item_masterDataTable
                        Dim taItem As New dataTableAdapters.item_masterTableAdapter
                        Dim strAsterisk As String = ""
                        ' If the manual-item lookup fails, the error is swallowed and the quantity
                        ' simply prints without the asterisk.
                        Try
                            If taItem.isManualItem(rowDetail.id_item) = "Y" Then
                                strAsterisk = "*"
                            End If
                        Catch ex As Exception

                        End Try

                        ' With ShowTaxRates on and no unit price stored, the price is derived from
                        ' the amount: id_amt 250 over id_qty 100 prints $2.50000. When both the
                        ' unit price and the quantity are zero, the quantity and price columns are
                        ' left blank.
                        If My.Settings.ShowTaxRates Then
                            If rowDetail.id_upr = 0 Then
                                If Not (rowDetail.id_qty = 0) Then
                                    Dim itemPrice As Double
                                    itemPrice = rowDetail.id_amt / rowDetail.id_qty
                                    taItem.Fill_item(dtItem, rowDetail.id_item)
                                    If dtItem.Rows.Count <> 0 Then
                                        Dim rowItem As data.item_masterRow = dtItem.Rows(0)
                                        ' Metered items show the quantity to one decimal with " G
                                        ' @ "; other items use FormatNumber without digit
                                        ' grouping.
                                        If rowItem.im_metered = 1 Then
                                            doc.Add(FormatNumber(rowDetail.id_qty, 1) & " G" & " @ " & strAsterisk, fCN10, Brushes.Black, 575, fCN10b.GetHeight, jR, False)
                                        Else
                                            doc.Add(FormatNumber(rowDetail.id_qty, , , , False) & strAsterisk, fCN10, Brushes.Black, 575, fCN10b.GetHeight, jR, False)
                                        End If
                                    Else
                                        doc.Add(FormatNumber(rowDetail.id_qty, , , , False) & strAsterisk, fCN10, Brushes.Black, 575, fCN10b.GetHeight, jR, False)
                                    End If

                                    doc.Add("$" & FormatNumber(itemPrice, 5), fCN10, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
                                End If
                            Else
                                doc.Add(FormatNumber(rowDetail.id_qty, , , , False) & strAsterisk, fCN10, Brushes.Black, 575, fCN10b.GetHeight, jR, False)
                                doc.Add("$" & FormatNumber(rowDetail.id_upr, 5), fCN10, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
                            End If
                        Else
                            doc.Add(FormatNumber(rowDetail.id_qty, , , , False) & strAsterisk, fCN10, Brushes.Black, 575, fCN10b.GetHeight, jR, False)
                            doc.Add("$" & FormatNumber(rowDetail.id_upr, 5), fCN10, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
                        End If

                        ' The extended amount closes the item's row.
                        doc.Add("$" & FormatNumber(rowDetail.id_amt, 2), fCN10, Brushes.Black, 775, fCN10b.GetHeight, jR, True)

                        Select Case rowDetail.id_ctype
                            Case "PP" : doc.Add("PREPAY CONTRACT # " & rowDetail.id_contract, fCN10, Brushes.Black, 175, fCN10b.GetHeight, jL, True)
                            Case "BK" : doc.Add("BOOKING CONTRACT # " & rowDetail.id_contract, fCN10, Brushes.Black, 175, fCN10b.GetHeight, jL, True)
                        End Select

                        ' A discount is recorded only when the line has a discount code and the
                        ' computed DiscountAmt is nonzero.
                        If rowDetail.id_discount <> Nothing Then 'Verify If Discount.
                            discountInfo = New Discount(rowDetail.id_discount, rowDetail.id_invdate, rowDetail.id_duedate, rowDetail.id_qty, rowDetail.id_amt, My.Settings.FirstDay)
                            If discountInfo.DiscountAmt <> Nothing Then
                                ' When a code repeats, amounts are summed into the existing row
                                ' and its first pay-by date is kept; lines of 3.00 and 2.00 under
                                ' one code print as a single $5.00 discount.
                                Dim dr As DataRow = discTable.Rows.Find(rowDetail.id_discount)
                                If dr Is Nothing Then
                                    dr = discTable.NewRow
                                    dr.Item("discount") = rowDetail.id_discount
                                    dr.Item("amount") = discountInfo.DiscountAmt
                                    dr.Item("date") = discountInfo.PaidBy
                                    discTable.Rows.Add(dr)
                                Else : dr.Item("amount") = dr.Item("amount") + discountInfo.DiscountAmt
                                End If
                                dr = Nothing
                            End If
                        End If 'Done with discount
                    End If 'Sale Item
                    ' Up to three non-empty hazard lines are printed in the smaller font under
                    ' every row, including comment lines.
                    Dim hazmatInfo As New HazardousItem(rowDetail.id_item)
                    If hazmatInfo.Hazardous Then
                        If hazmatInfo.Hazard1 <> Nothing Then doc.Add(hazmatInfo.Hazard1, fCN8, Brushes.Black, 175, fCN8.GetHeight, jL, True)
                        If hazmatInfo.Hazard2 <> Nothing Then doc.Add(hazmatInfo.Hazard2, fCN8, Brushes.Black, 175, fCN8.GetHeight, jL, True)
                        If hazmatInfo.Hazard3 <> Nothing Then doc.Add(hazmatInfo.Hazard3, fCN8, Brushes.Black, 175, fCN8.GetHeight, jL, True)
                    End If
                    If rowDetail.id_tank <> Nothing Then
                        ' Tank info shares one row with driver and percent full; with
                        ' EnergySplitTankInfo on, the serial moves to its own line.
                        ' requireBeginPercent hides %FULL here and the meter line below.
                        If Not My.Settings.EnergySplitTankInfo Then
                            doc.Add("TANK: " & rowDetail.id_tank & " " & TankDescription(rowDetail.id_ddcno, rowDetail.id_tank) & " (" & taTank.TankSerial(rowDetail.id_ddcno, rowDetail.id_tank) & ")", fCN10, Brushes.Black, 175, fCN10.GetHeight, jL, False)
                            doc.Add("DRIVER: " & rowDetail.id_driver, fCN10, Brushes.Black, 675, fCN10.GetHeight, jR, False)
                            If Not My.Settings.requireBeginPercent Then doc.Add("%FULL: " & rowDetail.id_full & "%", fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                        Else
                            doc.Add("TANK: " & rowDetail.id_tank & " " & TankDescription(rowDetail.id_ddcno, rowDetail.id_tank), fCN10, Brushes.Black, 175, fCN10.GetHeight, jL, False)
                            doc.Add("DRIVER: " & rowDetail.id_driver, fCN10, Brushes.Black, 675, fCN10.GetHeight, jR, False)
                            If Not My.Settings.requireBeginPercent Then doc.Add("%FULL: " & rowDetail.id_full & "%", fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                            doc.Add("TANK SERIAL: " & taTank.TankSerial(rowDetail.id_ddcno, rowDetail.id_tank), fCN10, Brushes.Black, 175, fCN10.GetHeight, jL, True)
                        End If
                    End If
                    If rowDetail.id_meter <> Nothing And Not My.Settings.requireBeginPercent Then
                        ' The meter start is always printed as 0.0, with the stored reading as the
                        ' end value.
                        doc.Add("METER READING: START 0.0 | END " & FormatNumber(rowDetail.id_meter, 1), fCN10, Brushes.Black, 175, fCN10.GetHeight, jL, True)
                    End If
                    ' Every shown row adds to amtDue. Trancode 1 also adds to the cash total and 9
                    ' to the prepay total, while 2, 3, 4 and 8 add nothing extra.
                    amtDue += rowDetail.id_amt
                    Select Case rowDetail.id_trancode
                        Case 1 : amtCash += rowDetail.id_amt
                        Case 2, 3, 4, 8
                        Case 9 : amtPrepays += rowDetail.id_amt
                    End Select
                    doc.Add(10)
                End If 'sequence
            Next
            doc.Add(6)
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(6)
            ' Any nonzero cash total makes the ticket a cash sale, which prints the payments line
            ' beneath the invoice total.
            If amtCash <> Nothing Then 'cash sale
                doc.Add("INVOICE TOTAL [CASH SALE]", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                doc.Add("$" & FormatNumber(amtDue - freightTotal, 2), fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                doc.Add("PAYMENTS", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                doc.Add("$" & FormatNumber(amtCash - freightTotal, 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
            Else
                doc.Add("INVOICE TOTAL", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                doc.Add("$" & FormatNumber(amtDue, 2), fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            End If
            If amtPrepays > 0 Then
                doc.Add("DEDUCTED FROM PREPAY", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                doc.Add("$" & FormatNumber(amtPrepays, 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
            End If
            doc.Add(5)
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)
            If isBudget Then
                doc.Add("AMOUNT DUE [BUDGET - DO NOT PAY]", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            Else
                doc.Add("AMOUNT DUE", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            End If
            ' The due amount is the total less cash and prepays, floored at zero: 150 total with
            ' 100 cash gives $50.00, while a prepay above the total prints $0.00.
            If amtDue - (amtCash + amtPrepays) < 0 Then
                doc.Add("$0.00", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            Else
                doc.Add("$" & FormatNumber(amtDue - (amtCash + amtPrepays), 2), fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            End If
            ' Each discount code prints once, with its summed amount and the date it must be paid
            ' by.
            If discTable.Rows.Count <> 0 Then
                doc.Add(5)
                For Each dr As DataRow In discTable.Rows
                    doc.Add("DISCOUNT", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    doc.Add("$" & FormatNumber(dr.Item("amount"), 2), fCN10, Brushes.Black, 175, fCN10.GetHeight, jR, False)
                    doc.Add("IF PAID BY " & CDate(dr.Item("date")).ToShortDateString, fCN10, Brushes.Black, 190, fCN10.GetHeight, jL, True)
                Next
            End If
            doc.Add(15)

            'Split Account Section
            If dtSplits.Rows.Count <> 0 Then
                ' Split rows list each account's name, cut to 35 characters, with its percent to
                ' four decimals, between narrower rules that end at x = 425.
                Dim account_AdapterSplit As New dataTableAdapters.account_masterTableAdapter
                doc.Add("SPLIT TICKET", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                doc.Add("Items on this ticket have been split between two or more accounts.", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, True)
                doc.Add(5)
                doc.Add(Pens.Gray, 25, 425, 0)
                doc.Add(5)
                doc.Add("CUSTOMER", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                doc.Add("PERCENT", fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jR, True)
                doc.Add(5)
                doc.Add(Pens.Gray, 25, 425, 0)
                doc.Add(5)
                For Each rowSplits In dtSplits.Rows
                    Dim s As String = account_AdapterSplit.LookupName(rowSplits.is_account)
                    If s.Length > 35 Then
                        s = s.Substring(0, 35)
                    End If
                    doc.Add(s, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    doc.Add(FormatNumber(rowSplits.is_percent, 4), fCN10, Brushes.Black, 425, fCN10.GetHeight, jR, True)
                    doc.Add(5)
                Next
                doc.Add(Pens.Gray, 25, 425, 0)
                doc.Add(15)
                account_AdapterSplit.Dispose()
            End If
            'End Split Account Section

            doc.Add("INVOICE COMMENTS", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            ' The three header comments print in bold, followed by up to five fixed comment lines
            ' taken from settings.
            doc.Add(5)
            If rowHeader.ih_comment1 <> Nothing Then doc.Add(rowHeader.ih_comment1, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            If rowHeader.ih_comment2 <> Nothing Then doc.Add(rowHeader.ih_comment2, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            If rowHeader.ih_comment3 <> Nothing Then doc.Add(rowHeader.ih_comment3, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            doc.Add(5)
            If My.Settings.EnergyComment4 <> Nothing Then doc.Add(My.Settings.EnergyComment4, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            If My.Settings.EnergyComment5 <> Nothing Then doc.Add(My.Settings.EnergyComment5, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            If My.Settings.EnergyComment6 <> Nothing Then doc.Add(My.Settings.EnergyComment6, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            If My.Settings.EnergyComment7 <> Nothing Then doc.Add(My.Settings.EnergyComment7, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            If My.Settings.EnergyComment8 <> Nothing Then doc.Add(My.Settings.EnergyComment8, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            ' With PO enforcement on, a PO line always prints, left blank after the label when the
            ' header has no PO.
            If My.Settings.EnforcePORequirements = True Then
                If Not rowHeader.Isih_poNull Then
                    doc.Add(String.Format("PO#: {0}", rowHeader.ih_po), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                Else
                    doc.Add("PO#:", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                End If
            End If
            If My.Settings.PrintPOLine Then
                doc.Add("Signature: ____________________________________________________________", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            End If

            ' Copies come from EnergyPrintCopies, and the second argument is the negation of
            ' EnergyPrintDefault.
            doc.Print(My.Settings.EnergyPrintCopies, Not My.Settings.EnergyPrintDefault, Nothing, False, False)
        Catch ex As Exception
            ' Any failure from loading through printing ends here and is shown to the user;
            ' nothing partial is printed.
            ShowEx(ex, False, Nothing)
        Finally
            ' Cleanup runs on success and on failure alike, releasing the tables and adapters that
            ' were created at the top.
            doc = Nothing
            rowDetail = Nothing
            rowHeader = Nothing
            dtDetail.Dispose()
            dtHeader.Dispose()
            dtSplits.Dispose()
            taDetail.Dispose()
            taHeader.Dispose()
            taSplits.Dispose()
            taPT.Dispose()
            taTC.Dispose()
            discTable.Dispose()
        End Try
    End Sub
End Module
