' Prints one invoice on a Midcom ticket printer, one line per IntM.PrintLine call, with a 2000 ms
' pause after nearly every line. PrintMEI loads the invoice's header, detail and split rows by
' invoice, account and date. It then prints, in order: an optional notice block, an optional
' company and account header, the line items, the invoice total, the collected discounts and a PO
' line. Discounts are summed per discount code in a local table while the line items print, and
' are only output after the total. Any exception goes to ShowEx with a label for the last section
' entered.
Imports System.Threading.Thread

Imports BelmeNia.data
Imports BelmeNia.dataTableAdapters

Partial Module EnergyHelpers

    'Old Midcom 4000 printing calls go here.  Sub in here too so that we can continu to support the old printers.
    Sub PrintMEI(ByVal a As AccountInfo, ByVal invoice As Integer, ByVal account As Long, ByVal invdate As Date, ByVal headerprinted As Boolean, Optional ByVal bBill2 As Boolean = False, Optional bAccount As Long = 0, Optional ByVal isReprint As Boolean = False)
        Dim invd As New invoice_detailDataTable
        Dim invd2 As New invoice_detail2DataTable
        Dim invh As New invoice_headerDataTable

        Dim invdisc As New invoice_splitsDataTable

        Dim invdTA As New invoice_detailTableAdapter
        Dim invd2TA As New invoice_detail2TableAdapter
        Dim invhTA As New invoice_headerTableAdapter
        Dim tankTA As New tank_masterTableAdapter

        Dim invdiscTA As New invoice_splitsTableAdapter

        Dim invhrow As invoice_headerRow
        Dim invdrow As invoice_detailRow
        Dim invd2row As invoice_detail2Row

        ' Set once the truck number has been printed; a Boolean starts False, so the truck line
        ' appears at most once per call.
        Dim i As Boolean

        Dim truck As String
        Dim desc As String
        Dim desc2 As String
        Dim discounts As New DataTable

        'discounts stores all amounts by discount.  For now we sum everything for a
        'discount and print 1 total.  Need to change the code to print each
        'amount for a discount and the date it was paid by for all applicable
        'discounts.
        discounts.Columns.Add("discount")
        discounts.Columns.Add("amount")
        discounts.Columns.Add("date")

        ' Makes the discount column a unique primary key so that Rows.Find can look up a code;
        ' without a primary key, Find throws instead of returning Nothing.
        discounts.Constraints.Add("disc", discounts.Columns(0), True)
        Dim discountSeek As DataRow
        Dim [ctype] As String

        Dim currentMethod As String
        Try
            ' The detail fill uses the passed account; the later per-row detail2 fill uses account
            ' after it may have been replaced below.
            invdTA.Fill_Invoice_Account_Date_Seq(invd, invoice, account, invdate)
            invhTA.Fill_Invoice_Account_Date(invh, invoice, account, invdate)
            invdiscTA.Fill_Invoice_Date(invdisc, invoice, invdate)

            ' If the invoice has no header row or no detail row, Rows(0) throws and the catch
            ' reports it before currentMethod has been given any label.
            invhrow = invh.Rows(0)
            invdrow = invd.Rows(0)

            Sleep(2000)


            If isReprint Then
                IntM.PrintLine("INVOICE REPRINT")
                Sleep(2000)
            End If
            IntM.PrintLine("     ")
            Sleep(2000)
            If invhrow.ih_delivery = 1 Then
                IntM.PrintLine("DELIVERY DOCUMENT")
                Sleep(2000)
                IntM.PrintLine("     ")
                Sleep(2000)
            End If
            ' For a String, comparing with Nothing is the same as comparing with "", so an empty
            ' emergency phone setting also skips this block.
            If My.Settings.EnergyEmergencyPhone <> Nothing Then
                IntM.PrintLine("EMERGENCY PHONE #")
                Sleep(2000)
                IntM.PrintLine(My.Settings.EnergyEmergencyPhone)
                Sleep(2000)
                IntM.PrintLine("     ")
                Sleep(2000)
            End If

            '****************
            If headerprinted = False Then
                ' Company lines and the driver/truck line print only when no header has been
                ' printed yet and the MidcomPrintCompany setting is on.
                If My.Settings.MidcomPrintCompany Then

                    Dim c As New CompanyHeader(invhrow.ih_billthru)

                    With c

                        If .Name <> Nothing Then
                            IntM.PrintLine(.Name)
                        End If
                        ' The pause after each company field runs whether or not that field was
                        ' printed.
                        Sleep(2000)
                        If .Location <> Nothing Then
                            IntM.PrintLine(.Location)
                        End If
                        Sleep(2000)
                        If .Address1 <> Nothing Then
                            IntM.PrintLine(.Address1)
                        End If
                        Sleep(2000)
                        If .Address2 <> Nothing Then
                            IntM.PrintLine(.Address2)
                        End If
                        Sleep(2000)
                        ' Trim only strips the outer spaces left by missing parts: an empty City
                        ' with State "OH" and Zip "44101" gives "OH 44101", but a missing State
                        ' leaves a double space in the middle.
                        If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then
                            IntM.PrintLine(Trim(.City & " " & .State & " " & .Zip))
                        End If
                        Sleep(2000)
                        If .Phone <> Nothing Then
                            IntM.PrintLine(.Phone)
                        End If
                        Sleep(2000)
                    End With
                    IntM.PrintLine("     ")
                    Sleep(2000)
                    IntM.PrintLine(String.Format("DRIVER #: {0}  Truck#:{1}", My.Settings.EnergyDriver, My.Settings.EnergyTruck))
                    Sleep(2000)
                    IntM.PrintLine("     ")
                    Sleep(2000)
                End If
                ' With no split rows, a set id_ddcno on the first detail row replaces account.
                ' This affects the printed number and the detail2 lookups below, but only when
                ' this header branch runs.
                If invdisc.Rows.Count = 0 Then
                    If invdrow.id_ddcno <> Nothing Then
                        If invdrow.id_ddcno <> account Then
                            account = invdrow.id_ddcno
                        End If
                    End If
                End If

                'get account information

                IntM.PrintLine("ACCOUNT #: " & account)
                Sleep(2000)
                ' A Long equals Nothing only when it is 0. An account of 0 prints "ACCOUNT #: 0"
                ' and then "New Account" instead of name and address.
                If account <> Nothing Then
                    ' a is passed ByVal, so loading a new AccountInfo here does not change the
                    ' caller's object.
                    a = New BelmeNia.AccountInfo(account)
                    If My.Settings.MidcomPrintAddress Then
                        currentMethod = "deliverTo"
                        If a.CompanyName <> "" Then
                            IntM.PrintLine(a.CompanyName)
                        End If
                        Sleep(2000)
                        If a.FirstName.Trim <> "" Or a.LastName.Trim <> "" Then
                            IntM.PrintLine(Trim(a.FirstName.Trim & " " & a.LastName.Trim))
                        End If
                        Sleep(2000)
                        ' Street address lines are printed only for the "MID:COM 8000" interface
                        ' setting; other interfaces get only company and person name.
                        If My.Settings.MidcomInterface = "MID:COM 8000" Then
                            If a.Address1.Trim <> "" Then
                                IntM.PrintLine(Trim(a.Address1.Trim))
                            End If
                            Sleep(2000)
                            If a.Address2.Trim <> "" Then
                                IntM.PrintLine(Trim(a.Address2.Trim))
                            End If
                            Sleep(2000)
                        End If
                    End If
                    ' The bill-to account number prints whenever bBill2 is set. Its name and
                    ' address print only when MidcomPrintAddress is on, reusing a for bAccount.
                    If bBill2 Then
                        currentMethod = "billTo"
                        IntM.PrintLine("BILL TO ACCOUNT #: " & bAccount)
                        Sleep(2000)
                        If My.Settings.MidcomPrintAddress Then
                            a = New AccountInfo(bAccount)
                            If a.CompanyName <> "" Then
                                IntM.PrintLine(a.CompanyName)
                            End If
                            Sleep(2000)
                            If a.FirstName.Trim <> "" Or a.LastName.Trim <> "" Then
                                IntM.PrintLine(Trim(a.FirstName.Trim & " " & a.LastName.Trim))
                            End If
                            Sleep(2000)
                            If My.Settings.MidcomInterface = "MID:COM 8000" Then
                                If a.Address1.Trim <> "" Then
                                    IntM.PrintLine(Trim(a.Address1.Trim))
                                End If
                                Sleep(2000)
                                If a.Address2.Trim <> "" Then
                                    IntM.PrintLine(Trim(a.Address2.Trim))
                                End If
                                Sleep(2000)
                            End If
                        End If
                    End If

                Else
                    'Case new account
                    IntM.PrintLine("New Account")
                    Sleep(2000)
                End If
                IntM.PrintLine("     ")
                Sleep(2000)
            End If

            ' Only the line items depend on this setting. The total and PO line print regardless,
            ' but discounts are collected inside this loop, so with the setting off no DISC lines
            ' appear.
            If My.Settings.MidcomPrintLineItems Then
                IntM.PrintLine("INVOICE: " & invhrow.ih_invoice)
                Sleep(2000)
                For Each invdrow In invd.Rows
                    ' Reset for each row so a charge type from an earlier row is not printed on a
                    ' row without one.
                    [ctype] = Nothing
                    If invdrow.id_ctype <> Nothing Then
                        [ctype] = invdrow.id_ctype
                    End If
                    ' Rows with sequence 900 or higher are skipped entirely, so they add no
                    ' discount and print no tank.
                    If invdrow.id_seq < 900 Then
                        invd2TA.Fill_invoice_cust_invDate_seq(invd2, invoice, account, invdate, invdrow.id_seq)

                        ' The truck number is taken only when exactly one detail2 row matches this
                        ' sequence.
                        If invd2.Rows.Count = 1 Then
                            invd2row = invd2.Rows(0)

                            If Not i And My.Settings.truckInInvoiceDetail Then
                                IntM.PrintLine("Truck#: " & invd2row.id_truck)
                                i = True
                            End If
                        End If

                        truck = Nothing
                        desc = Nothing
                        IntM.PrintLine(invdrow.id_desc)
                        Sleep(2000)

                        'Print quantity or price unless totals are 0.
                        If invdrow.id_qty <> 0 And invdrow.id_upr <> 0 Then
                            Dim itemTable As New item_masterDataTable
                            Dim itemAdapter As New item_masterTableAdapter
                            itemAdapter.Fill_item(itemTable, invdrow.id_item)
                            If itemTable.Rows.Count <> 0 Then
                                Dim itemRow As item_masterRow = itemTable.Rows(0)

                                ' Metered items show quantity to one decimal with "G", cut or
                                ' padded to 27 characters. Example: qty 150.4, price 2.499, amount
                                ' 375.85, ctype "C" gives "150.4 G @ 2.499 $375.85 C" (25 chars),
                                ' padded with two spaces; longer lines lose their tail, such as
                                ' the ctype.
                                If itemRow.im_metered = 1 Then
                                    Dim amountLine As String = FormatNumber(invdrow.id_qty, 1, TriState.UseDefault, TriState.UseDefault, TriState.False) & " G @ " & FormatNumber(invdrow.id_upr, 3, TriState.UseDefault, TriState.UseDefault, TriState.False) & " $" & FormatNumber(invdrow.id_amt, 2, TriState.UseDefault, TriState.UseDefault, TriState.False) & " " & [ctype]
                                    Dim paddedLine As String = amountLine.PadRight(27, " ").Substring(0, 27)
                                    IntM.PrintLine(paddedLine)
                                Else
                                    ' A digit count of -1 makes FormatNumber use the regional
                                    ' default number of decimals for the quantity; grouping is off
                                    ' so no thousands separators appear.
                                    IntM.PrintLine(FormatNumber(invdrow.id_qty, -1, TriState.UseDefault, TriState.UseDefault, TriState.False) & " @ " & FormatNumber(invdrow.id_upr, 3, TriState.UseDefault, TriState.UseDefault, TriState.False) & " $" & FormatNumber(invdrow.id_amt, 2, TriState.UseDefault, TriState.UseDefault, TriState.False) & " " & [ctype])
                                End If
                            Else
                                ' Items with no item_master record fall back to the same unpadded,
                                ' non-metered format.
                                IntM.PrintLine(FormatNumber(invdrow.id_qty, -1, TriState.UseDefault, TriState.UseDefault, TriState.False) & " @ " & FormatNumber(invdrow.id_upr, 3, TriState.UseDefault, TriState.UseDefault, TriState.False) & " $" & FormatNumber(invdrow.id_amt, 2, TriState.UseDefault, TriState.UseDefault, TriState.False) & " " & [ctype])
                            End If
                            Sleep(2000)
                        End If
                        ' Flat charges with zero quantity and price print only the amount; here
                        ' digit grouping follows the regional default, unlike the lines above.
                        If invdrow.id_qty = 0 And invdrow.id_upr = 0 And invdrow.id_amt <> 0 Then
                            IntM.PrintLine("$" & FormatNumber(invdrow.id_amt, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & " " & [ctype])
                            Sleep(2000)
                        End If
                        'If discount not nothing, calculate discount
                        If invdrow.id_discount <> Nothing Then
                            currentMethod = "discounts"
                            Dim disc As New Discount(invdrow.id_discount, invdrow.id_invdate, invdrow.id_duedate, invdrow.id_qty, invdrow.id_amt, My.Settings.FirstDay)
                            If disc.DiscountAmt <> Nothing Then
                                Dim drow As DataRow
                                drow = discounts.Rows.Find(New Object() {invdrow.id_discount})
                                If drow Is Nothing Then
                                    drow = discounts.NewRow()
                                    drow("discount") = invdrow.id_discount
                                    drow("amount") = disc.DiscountAmt
                                    drow("date") = disc.PaidBy
                                    discounts.Rows.Add(drow)
                                Else
                                    drow("amount") += disc.DiscountAmt
                                End If

                                drow = Nothing
                            End If
                        End If

                        If invdrow.id_tank <> Nothing Then
                            currentMethod = "tankDesc"
                            IntM.PrintLine("TANK #:    " & invdrow.id_tank)
                            Sleep(2000)
                            desc2 = TankDescription(invdrow.id_ddcno, invdrow.id_tank)
                            ' A description longer than 28 characters is split into the first 28
                            ' after "DESC : " and everything else on a second line. For example,
                            ' 40 characters give 28 plus Substring(28, 12). PadRight has no effect
                            ' here because the string is already longer.
                            If desc2.Length > 28 Then
                                IntM.PrintLine("DESC : " & desc2.PadRight(28, " ").Substring(0, 28))
                                Sleep(2000)
                                IntM.PrintLine(desc2.PadRight(28, " ").Substring(28, desc2.Length - 28))
                                Sleep(2000)
                            Else
                                IntM.PrintLine("DESC : " & desc2)
                                Sleep(2000)
                            End If
                        End If
                    End If
                Next invdrow

            End If

            'Print invoice total after all the detail has printed
            IntM.PrintLine("INVOICE TOTAL $" & FormatNumber(invhrow.ih_amount, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
            Sleep(2000)
            currentMethod = "loopDiscounts"
            ' One DISC line per discount code, in the order the codes were first seen, each
            ' showing the summed amount and the stored date as a short date.
            For Each discountSeek In discounts.Rows
                IntM.PrintLine("DISC. $" & FormatNumber(discountSeek("amount"), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & " BY " & CDate(discountSeek("date")).ToShortDateString)
                Sleep(2000)
            Next
            currentMethod = "PO"
            ' The PO line is printed only when PO enforcement is on; a null PO still prints the
            ' bare "PO#: " label.
            If My.Settings.EnforcePORequirements Then
                If invhrow.Isih_poNull() = False Then
                    IntM.PrintLine("PO#: " & invhrow.ih_po)
                Else
                    IntM.PrintLine("PO#: ")
                End If

            End If
            Sleep(2000)
        Catch ex As Exception
            ' currentMethod names the last labelled section entered, so a failure in an unlabelled
            ' step is reported under the preceding label.
            ShowEx(ex, False, currentMethod)
        Finally
            ' Runs whether printing finished or failed, releasing the adapters and tables created
            ' at the start.
            tankTA.Dispose()
            invdTA.Dispose()
            invhTA.Dispose()
            invd.Dispose()
            invh.Dispose()
            invdrow = Nothing
            invhrow = Nothing
            discounts.Dispose()
        End Try
    End Sub



End Module
