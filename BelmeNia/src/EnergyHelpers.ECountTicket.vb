' Builds a delivery ticket for one invoice by loading its header, detail and split rows for the
' given invoice, account and date, then sending text lines one at a time to IntE.AddLine. The
' header section is written only when headerprinted is False: company block, emergency phone, an
' optional bill-to account, the service account and an optional tank site address. Detail rows
' then become line items, and their discounts are gathered in a small keyed table so that they can
' be printed once per discount code after the invoice total. Any exception is passed to
' Helpers.ShowEx, and the Finally block disposes the main tables and adapters.
Partial Module EnergyHelpers

    Public Sub PrintCEI(ByVal a As AccountInfo, ByVal invoice As Integer, ByVal account As Long, ByVal invdate As Date, ByVal headerprinted As Boolean, Optional bBill2 As Boolean = False, Optional bAccount As Long = 0)
        'printing invoice detail to the printer
        'setup working environment
        Dim company As CompanyHeader

        Dim invoicedetail As New data.invoice_detailDataTable
        Dim header As New data.invoice_headerDataTable
        Dim splits As New data.invoice_splitsDataTable

        Dim detailadapter As New dataTableAdapters.invoice_detailTableAdapter
        Dim headeradapter As New dataTableAdapters.invoice_headerTableAdapter
        Dim splitsadapter As New dataTableAdapters.invoice_splitsTableAdapter


        Dim detail As data.invoice_detailRow
        Dim invoicerow As data.invoice_headerRow

        Dim tank_master As New data.tank_masterDataTable
        Dim tank_masteradapter As New dataTableAdapters.tank_masterTableAdapter
        Dim thistankmaster As data.tank_masterRow
        Dim desc As String

        '*************************************
        'build a table to store discounts in
        Dim DiscountInfo As New DataTable
        DiscountInfo.Columns.Add("discount")
        DiscountInfo.Columns.Add("amount")
        DiscountInfo.Columns.Add("date")
        DiscountInfo.Constraints.Add("disc", DiscountInfo.Columns(0), True)

        Dim thisdiscount As DataRow
        '*****************************************

        Try

            ' The detail and header rows are filtered by invoice, account and date, but the splits
            ' are filtered by invoice and date only. As a result, a split row under any account
            ' counts for the checks further down.
            detailadapter.Fill_Invoice_Account_Date_Seq(invoicedetail, invoice, account, invdate)
            headeradapter.Fill_Invoice_Account_Date(header, invoice, account, invdate)
            splitsadapter.Fill_Invoice_Date(splits, invoice, invdate)

            ' Only the first header row is used. If the header table is empty, this line throws,
            ' and the Catch block reports the error, so nothing after this point is written.
            invoicerow = CType(header.Rows(0), data.invoice_headerRow)
            ' After this loop, detail still refers to the last detail row. The account and
            ' trancode checks further down read from that row. PrintOnly is set when any row has
            ' trancode "3" and is never set back to False here.
            For Each detail In invoicedetail.Rows
                If detail.id_trancode = "3" Then IntE.PrintOnly = True
            Next
            IntE.AddLine(Nothing, 0)

            IntE.AddLine(Nothing, 1)
            If invoicerow.ih_delivery = 1 Then
                IntE.AddLine("DELIVERY DOCUMENT", 2)
                IntE.AddLine(Nothing, 2)

            End If

            ' The whole address and account block is skipped when the caller has already written a
            ' header. Line items and totals still follow.
            If headerprinted = False Then 'print the return address
                If My.Settings.MidcomPrintCompany = True Then
                    company = New CompanyHeader(invoicerow.ih_billthru)
                    With company
                        If .Name <> Nothing Then IntE.AddLine(.Name, 2)
                        If .Location <> Nothing Then IntE.AddLine(.Location, 2)
                        If .Address1 <> Nothing Then IntE.AddLine(.Address1, 2)
                        If .Address2 <> Nothing Then IntE.AddLine(.Address2, 2)
                        ' The three parts are joined with single spaces and then trimmed, so empty
                        ' parts leave gaps only in the middle. For example, City "Ames", State ""
                        ' and Zip "50010" give "Ames  50010".
                        If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then IntE.AddLine(Trim(.City & " " & .State & " " & .Zip), 2)
                        If .Phone <> Nothing Then IntE.AddLine(.Phone, 2)
                    End With
                    IntE.AddLine(Nothing, 2)
                    IntE.AddLine(String.Format("DRIVER #: {0}  Truck#:{1}", My.Settings.EnergyDriver, My.Settings.EnergyTruck), 2)

                    IntE.AddLine(Nothing, 2)
                End If
                If My.Settings.EnergyEmergencyPhone <> Nothing Then
                    IntE.AddLine("EMERGENCY PHONE #", 2)
                    IntE.AddLine(My.Settings.EnergyEmergencyPhone, 2)
                    IntE.AddLine(Nothing, 2)
                End If

                ' On a bill-to ticket, the bAccount address is written first, followed by the
                ' account that received the delivery.
                If bBill2 = True Then  'print the bill-to address unless otherwise instructed
                    If My.Settings.NopBillTo = False Then
                        IntE.AddLine("BILL-TO Account #" & bAccount, 2)
                        If My.Settings.MidcomPrintAddress = True Then
                            ' This replaces the AccountInfo passed in as a. Because a is ByVal,
                            ' the caller's reference is unchanged.
                            a = New AccountInfo(bAccount)
                            If a.CompanyName <> Nothing Then
                                IntE.AddLine(a.CompanyName, 2)
                            Else
                                IntE.AddLine(a.FirstName.Trim & " " & a.LastName.Trim, 2)
                            End If
                            If a.Address1.Trim <> Nothing Then IntE.AddLine(a.Address1.Trim, 2)
                            If a.Address2.Trim <> Nothing Then IntE.AddLine(a.Address2.Trim, 2)
                            If a.City <> Nothing Or a.State <> Nothing Or a.Zip <> Nothing Then IntE.AddLine(Trim(a.City & " " & a.State & " " & a.Zip), 2)
                        End If
                    End If
                    IntE.AddLine(Nothing, 0)
                    ' The account is replaced by the last detail row's id_ddcno only when the
                    ' invoice has no split rows and that value is set and differs from the passed
                    ' account.
                    If splits.Rows.Count = 0 Then ' use the account from the detail line
                        If Not detail.id_ddcno = Nothing Then
                            If detail.id_ddcno <> account Then
                                account = detail.id_ddcno
                            End If
                        End If
                    End If
                    ' This reloads the account information, because a may still hold the bill-to
                    ' account from above and the account number may have changed.
                    a = New AccountInfo(account)
                    If My.Settings.printSlimBillTo Then
                        IntE.AddLine("ACCT:" & account & " " & a.LookupName, 2)
                    Else
                        IntE.AddLine("ACCOUNT #: " & account, 2)
                        If My.Settings.MidcomPrintAddress = True Then
                            If a.CompanyName <> "" Then IntE.AddLine(a.CompanyName, 2)
                            If a.FirstName.Trim <> "" Or a.LastName.Trim <> "" Then IntE.AddLine(Trim(a.FirstName.Trim & " " & a.LastName.Trim), 2)
                            If a.Address1.Trim <> "" Then IntE.AddLine(a.Address1.Trim, 2)
                            If a.Address2.Trim <> "" Then IntE.AddLine(a.Address2.Trim, 2)
                            If a.City <> "" Or a.State <> "" Or a.Zip <> 0 Then IntE.AddLine(Trim(a.City & " " & a.State & " " & a.Zip), 2)
                        End If
                    End If
                Else
                    ' bill thru this account
                    If splits.Rows.Count = 0 Then
                        If Not detail.id_ddcno = Nothing Then
                            If detail.id_ddcno <> account Then
                                account = detail.id_ddcno
                                a = New AccountInfo(account)
                            End If
                        End If
                    End If

                    IntE.AddLine("ACCOUNT #: " & account, 2)
                    a = New AccountInfo(account)
                    If My.Settings.MidcomPrintAddress = True Then
                        If a.CompanyName <> "" Then IntE.AddLine(a.CompanyName, 2)
                        If a.FirstName.Trim <> "" Or a.LastName.Trim <> "" Then IntE.AddLine(Trim(a.FirstName.Trim & " " & a.LastName.Trim), 2)
                        If a.Address1.Trim <> "" Then IntE.AddLine(a.Address1.Trim, 2)
                        If a.Address2.Trim <> "" Then IntE.AddLine(a.Address2.Trim, 2)
                        If a.City <> "" Or a.State <> "" Or a.Zip <> 0 Then IntE.AddLine(Trim(a.City & " " & a.State & " " & a.Zip), 2)
                    End If
                End If

                IntE.AddLine(Nothing, 0)

                ' This test uses the last detail row left over from the first loop.
                If My.Settings.MidcomPrintSiteAddress = True And detail.id_trancode <> "3" Then ' print address for tank accounts

                    ' This finds the first row that has a tank. If no row has one, detail ends as
                    ' the last row and that row's account and tank are used for the lookup.
                    For Each detail In invoicedetail.Rows
                        If detail.id_tank <> Nothing Then
                            Exit For
                        End If
                    Next

                    tank_masteradapter.Fill_SiteAddress(tank_master, detail.id_account, detail.id_tank)
                    ' This compares the row count with Nothing, which for an Integer means zero,
                    ' so the site block is written only when at least one tank_master row was
                    ' found.
                    If tank_master.Rows.Count <> Nothing Then
                        IntE.AddLine("SITE ADDRESS", 2)
                        IntE.AddLine(Nothing, 2)


                        thistankmaster = CType(tank_master.Rows(0), data.tank_masterRow)

                        IntE.AddLine(thistankmaster.tm_address1, 2)
                        IntE.AddLine(thistankmaster.tm_address2, 2)
                        IntE.AddLine(thistankmaster.tm_city, 2)
                        IntE.AddLine(thistankmaster.tm_state, 0)
                        IntE.AddLine(thistankmaster.tm_zip, 2)
                        IntE.AddLine(Nothing, 2)
                    End If
                End If
            End If
            'print lineitems for all accounts
            If My.Settings.MidcomPrintLineItems = True Then
                IntE.AddLine("INVOICE: " & invoicerow.ih_invoice, 0)
                For Each detail In invoicedetail.Rows
                    Dim [ctype] As String
                    [ctype] = Nothing
                    ' ctype starts as Nothing each time, so a row without a charge type adds
                    ' nothing after the amount.
                    If detail.id_ctype <> Nothing Then
                        [ctype] = detail.id_ctype
                    End If
                    ' Rows with a sequence number of 900 or more are skipped entirely. They
                    ' produce no text and no discount.
                    If detail.id_seq < 900 Then

                        desc = Nothing
                        desc = detail.id_desc

                        IntE.AddLine(desc, 2)

                        ' A priced line needs both a quantity and a unit price. The item master
                        ' then decides whether the line is written as gallons or as a plain
                        ' quantity-times-price line.
                        If detail.id_qty <> Nothing And detail.id_upr <> Nothing Then
                            Dim iitem As New data.item_masterDataTable
                            Dim iitemadapter As New dataTableAdapters.item_masterTableAdapter
                            Dim item As data.item_masterRow
                            iitemadapter.Fill_item(iitem, detail.id_item)
                            If iitem.Rows.Count <> 0 Then
                                item = CType(iitem.Rows(0), data.item_masterRow)
                                If item.im_metered = 1 Then
                                    ' TriState.False turns off digit grouping. For example,
                                    ' quantity 150.2, price 2.3456 and amount 352.31 give "150.2 G
                                    ' @ $2.3456/G " followed by "Fuel Total : $352.31".
                                    IntE.AddLine(FormatNumber(detail.id_qty, 1, , , TriState.False) & " G @ $" & FormatNumber(detail.id_upr, 4, , , TriState.False) & "/G ", 0)
                                    IntE.AddLine("Fuel Total : " & "$" & FormatNumber(detail.id_amt, 2, , , TriState.False) & " " & [ctype], 2)
                                Else
                                    ' Passing -1 as the digit count leaves the number of decimal
                                    ' places to the regional default. The unit price is written
                                    ' with three decimals.
                                    IntE.AddLine(CStr(FormatNumber(detail.id_qty, -1, , , TriState.False) & " @ " & FormatNumber(detail.id_upr, 3, , , TriState.False) & " = " & "$" & FormatNumber(detail.id_amt, 2, , , TriState.False) & " " & [ctype]), 2)
                                End If

                            Else

                                IntE.AddLine(CStr(FormatNumber(detail.id_qty, -1, , , TriState.False) & " @ " & FormatNumber(detail.id_upr, 3, , , TriState.False) & " = " & "$" & FormatNumber(detail.id_amt, 2, , , TriState.False) & " " & [ctype]), 2)

                            End If

                        End If

                        ' This case covers lines that carry only an amount, such as fees, with no
                        ' quantity or unit price.
                        If detail.id_qty = Nothing And detail.id_upr = Nothing And detail.id_amt <> Nothing Then
                            IntE.AddLine("$" & FormatNumber(detail.id_amt, 2, , , TriState.UseDefault) & " " & [ctype], 2)
                        End If
                        If detail.id_discount <> Nothing Then
                            ' The Discount object works out the amount and the pay-by date from
                            ' the discount code, invoice date, due date, quantity, amount and the
                            ' FirstDay setting. Discounts that come to zero are ignored.
                            Dim disc As New Discount(detail.id_discount, detail.id_invdate, detail.id_duedate, detail.id_qty, detail.id_amt, My.Settings.FirstDay)
                            If disc.DiscountAmt <> 0 Then
                                ' Rows with the same discount code are merged. Their amounts are
                                ' added together, and the pay-by date from the first row with that
                                ' code is kept.
                                thisdiscount = DiscountInfo.Rows.Find(New Object() {detail.id_discount}) ' find duplicates if this disc code exists
                                If thisdiscount Is Nothing Then
                                    thisdiscount = DiscountInfo.NewRow
                                    thisdiscount("discount") = detail.id_discount
                                    thisdiscount("amount") = disc.DiscountAmt
                                    thisdiscount("date") = disc.PaidBy
                                    DiscountInfo.Rows.Add(thisdiscount)

                                Else
                                    thisdiscount("amount") += disc.DiscountAmt

                                End If
                                ' This clears the reference so that the next row's lookup starts
                                ' fresh, and so the later For Each does not depend on a stale row.
                                thisdiscount = Nothing

                            End If
                        End If
                        If detail.id_tank <> Nothing Then IntE.AddLine("TANK #:    " & detail.id_tank, 2)
                        If detail.id_tank <> Nothing Then
                            desc = Helpers.TankDescription(detail.id_ddcno, detail.id_tank)
                            ' Long tank descriptions are split after 28 characters. For example, a
                            ' 40-character description puts its first 28 characters after "DESC :
                            ' " and the remaining 12 characters on the next line.
                            If desc.Length > 28 Then
                                IntE.AddLine("DESC : " & desc.Substring(0, 28), 2)
                                IntE.AddLine(desc.Substring(28, desc.Length - 28), 2)
                            Else
                                IntE.AddLine("DESC : " & desc, 2)
                            End If
                        End If
                    End If

                Next
            End If
            'print a summary of the invoice

            IntE.AddLine("INVOICE TOTAL $" & FormatNumber(invoicerow.ih_amount, 2, , , TriState.UseDefault), 2)
            'print discounts based upon the total by account

            For Each thisdiscount In DiscountInfo.Rows
                ' This loop runs after all line items, so each discount code appears once with its
                ' summed amount and pay-by date.
                Dim str As String = String.Format("DISC. ${0} BY ", FormatNumber(thisdiscount("amount"), 2, , , TriState.UseDefault), CDate(thisdiscount("date")).ToShortDateString)
                IntE.AddLine("DISC. $" & FormatNumber(thisdiscount("amount"), 2, , , TriState.UseDefault) & " BY " & CDate(thisdiscount("date")).ToShortDateString, 2)
            Next
            ' When PO requirements are enforced, the PO line is always written, and it is left
            ' blank if the header has no PO number.
            If My.Settings.EnforcePORequirements Then
                If Not invoicerow.Isih_poNull Then
                    IntE.AddLine("PO#: " & invoicerow.ih_po, 2)
                Else
                    IntE.AddLine("PO#: ", 2)
                End If
            End If
            IntE.AddLine(Nothing, 3)
        Catch ex As Exception
            ' The error is shown and not rethrown, so the caller carries on as if printing had
            ' finished. Lines already added stay added.
            Helpers.ShowEx(ex, False, Nothing)

        Finally
            ' The splits and tank_master tables and their adapters are not part of this cleanup.
            detailadapter.Dispose()
            headeradapter.Dispose()
            invoicedetail.Dispose()
            header.Dispose()
            detail = Nothing
            invoicerow = Nothing
            DiscountInfo.Dispose()

        End Try

    End Sub
End Module
