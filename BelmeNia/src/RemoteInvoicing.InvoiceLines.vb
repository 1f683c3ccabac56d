' Builds invoice lines in the form's in-memory Invoice table and keeps the on-screen totals in
' step with it. AddLinePayment gathers a payment line from the entry controls and hands it to
' AddItem. AddItem appends one row per call, or, for a sale line with a discount code, appends the
' sale row and then adds or updates a separate discount row. Each new row takes the current invseq
' value as its sequence number, and invseq is incremented after every Add. After each change
' AddItem calls CalcInvAmounts, which re-sums every row into the quantity, tax, total and net
' boxes.
Imports System.Data
Imports MySql.Data.MySqlClient.MySqlConnection
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.ComponentModel
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class RemoteInvoicing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a payment line with no item, quantity or price from the payment, term, location and
    ''' driver controls, then resets the entry fields for the next line.
    ''' </summary>
    Private Sub AddLinePayment()
        Try
            Dim item As String
            Dim desc As String
            Dim taxcode As String
            Dim taxitem As String
            Dim pay As String
            Dim qty As Double
            Dim upr As Double
            Dim amt As Double


            item = ""
            desc = ""
            taxcode = ""
            taxitem = ""
            qty = 0
            upr = 0
            ' The sign of the stored amount depends on the interface setting: iSeries negates the
            ' typed value, Agris 9 keeps it as typed, and any other setting leaves amt at zero.
            If My.Settings.InterfaceType = "iSeries" Then
                amt = TextAMT.Text * -1
            End If
            If My.Settings.InterfaceType = "Agris 9" Then
                amt = TextAMT.Text
            End If
            Dim tax As Double = 0
            Dim contract As Integer
            Dim full As Integer = 0
            Dim contracttype As String
            Dim transaction As String = ComboTranCode.SelectedValue
            Dim invtype As String = ComboTranType.SelectedValue
            pay = ComboPayType.SelectedValue
            Dim term As Integer = ComboTerm.SelectedValue
            Dim loc As Integer = TextLocation.Text
            Dim tank As Integer = 0
            Dim driver As Integer = TextDriver.Text
            Dim discount As Integer = 0
            Dim meter As Double = 0

            ' Converting to a short date string and back to Date drops the time part, so both
            ' dates reach the row as midnight values.
            Dim invdate As Date = DateTimeInv.Value.ToShortDateString
            Dim duedate As Date = DateTimeDue.Value.ToShortDateString
            ' deposit is an Integer here, but AddItem takes a Boolean, so the 0 arrives as False.
            Dim deposit As Integer = 0
            Dim gl As String = ""
            Dim defer As Boolean = False
            Dim dLat As Double = 0
            Dim dLong As Double = 0
            Dim exempt As String = ""
            Dim taxontaxI As String = ""
            Dim taxontaxA As Double = 0
            contract = 0
            contracttype = ""


            ' Transaction code 3 takes its description from the ROAMessage setting; other codes
            ' leave the description empty.
            If ComboTranCode.SelectedValue = 3 Then desc = My.Settings.ROAMessage
            ' discount is always 0 here, so AddItem takes its plain single-row branch for a
            ' payment line.
            AddItem _
                (item, desc, qty, upr, amt, contract, contracttype, taxcode, taxitem, tax, transaction, invtype, pay,
                 invdate, duedate, term, loc, tank, driver, full, discount, deposit, dLat, dLong, meter, gl, exempt,
                 taxontaxI, taxontaxA)
            ComboItem.Enabled = True
            CheckNoteLine.Enabled = True
            TextAMT.Enabled = True

            ' Clears quantity, price and amount so the next line starts blank, and disables the
            ' invoice header controls once a line exists.
            TextQTY.Text = 0
            ComboUPR.SelectedValue = 0
            TextAMT.Text = Nothing
            CheckNoTax.Enabled = True
            ComboPayType.Enabled = True
            InvHeaderEnabled(False)
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Values are written to the row by column position, with column 0 holding the sequence number.
    ''' The parameter order and the table's column order must stay in step, or values land in the
    ''' wrong columns.
    ''' </summary>
    Private Sub AddItem _
        (ByVal item As String, ByVal desc As String, ByVal qty As Double, ByVal upr As Double, ByVal amt As Double,
         ByVal contract As Integer, ByVal contracttype As String, ByVal taxcode As String, ByVal taxitem As String,
         ByVal tax As Double, ByVal tran As String, ByVal type As String, ByVal pay As String, ByVal invdate As Date,
         ByVal duedate As Date, ByVal term As Integer, ByVal loc As Integer, ByVal tank As Integer,
         ByVal driver As Integer, ByVal full As Integer, ByVal discount As Integer, ByVal deposit As Boolean,
         ByVal dLat As Double, ByVal dLong As Double, meter As Double, ByVal gl As String, ByVal exempt As String,
         ByVal taxontaxI As String, ByVal taxonTaxA As Double)
        '/////////////////////////////////////////////////////////////////////////////
        '   Special invoicing procedure
        '   Adds line to the datagrid and memory file
        '/////////////////////////////////////////////////////////////////////////////

        Dim r As DataRow
        Try           'procedure to add lines to the invoice file
            ' tran arrives as a string and is compared with the number 1, so only transaction code
            ' 1 with a nonzero discount code produces the extra discount row.
            If tran = 1 And discount <> 0 Then
                r = Invoice.Tables.Item(0).NewRow
                r.Item(0) = invseq
                r.Item(1) = item
                r.Item(2) = desc
                r.Item(3) = qty 'qty
                r.Item(4) = upr '(upr)
                r.Item(5) = amt '(amt)
                r.Item(6) = contract
                r.Item(7) = contracttype
                r.Item(8) = taxcode
                r.Item(9) = taxitem
                r.Item(10) = tax
                r.Item(11) = tran
                r.Item(12) = type
                r.Item(13) = pay
                r.Item(14) = invdate
                r.Item(15) = duedate
                r.Item(16) = term
                r.Item(17) = loc
                r.Item(18) = tank
                r.Item(19) = driver
                r.Item(20) = full
                ' The sale row itself stores a discount code of 0, so CalcInvAmounts does not
                ' compute this discount a second time from it.
                r.Item(21) = 0 'discount
                r.Item(22) = deposit
                r.Item(23) = dLat
                r.Item(24) = dLong
                r.Item(25) = True
                r.Item(26) = meter
                r.Item(27) = gl
                r.Item(28) = exempt
                r.Item(29) = taxontaxI
                r.Item(30) = taxonTaxA
                r.Item(31) = depUPR

                Invoice.Tables.Item(0).Rows.Add(r)
                ' invseq is advanced before the discount row is built, so a new discount row gets
                ' the next number after the sale row.
                invseq += 1
                'add the discount line
                Dim d As New Discount(discount, invdate, duedate, qty, amt, My.Settings.FirstDay)
                ' The discount item is looked up for the sales location, and its description comes
                ' from the item master. When either lookup yields nothing, the user is warned and
                ' the fixed description "DISCOUNT" is used.
                item = Item_balanceTableAdapter.DiscountItem(item, My.Settings.LocSales)
                desc = Nothing
                If item <> Nothing Then
                    desc = Item_masterTableAdapter.ItemDescription(item)
                End If
                If desc = Nothing Then
                    MessageBox.Show _
                        ("Discount item number " & item &
                         " is not available in the local item master file." & vbCrLf &
                         "A default item description has been added to the invoice." & vbCrLf & vbCrLf &
                         "You can stop this from happening again by asking that item number " & item &
                         " gets added to the item balance file for location " & My.Settings.LocSales & ".",
                         My.Application.Info.Title, MessageBoxButtons.OK)
                    desc = "DISCOUNT"
                End If
                upr = d.DiscountAmt / qty
                amt = d.DiscountAmt * -1
                Dim newitem As Boolean = True
                ' L starts as the next free sequence number and is replaced by the seq of an
                ' existing row for the same discount item, if one is found.
                Dim L As Integer = invseq
                For Each r In Invoice.Tables(0).Rows
                    If item <> Nothing AndAlso r("item") = item Then
                        L = r("seq")
                        ' Rows.Find works by the table's primary key, so the seq column must be
                        ' that key for the existing discount row to be located.
                        r = Invoice.Tables.Item(0).Rows.Find(L)
                        newitem = False
                        Exit For
                    End If
                Next

                ' The first discount on an invoice adds a row whose amount is the negated discount
                ' and whose quantity and price are 0.
                If newitem Then
                    r = Invoice.Tables.Item(0).NewRow
                    r.Item(0) = L
                    r.Item(1) = item
                    r.Item(2) = desc
                    r.Item(3) = 0 'qty
                    r.Item(4) = 0 '(upr)
                    r.Item(5) = d.DiscountAmt * -1 '(amt)
                    r.Item(6) = 0
                    If CheckNoTax.Checked Then
                        taxcode = ""
                        tax = 0
                        taxontaxI = ""
                        taxonTaxA = 0
                    Else
                        taxcode = ComboTaxCode.SelectedValue
                        ' Tax is computed on the row's negative discount amount with the selected
                        ' tax code, or cleared when No Tax is checked.
                        Dim salestax As New oldTax(taxcode, 0, r.Item(5), exempt, False, 0, 0, Nothing)
                        tax = salestax.TaxAmount
                        taxontaxI = salestax.TaxOnTaxItem
                        taxonTaxA = salestax.TaxOnTaxAmount
                    End If
                    r.Item(8) = taxcode
                    r.Item(9) = taxitem
                    r.Item(10) = tax
                    r.Item(11) = tran
                    r.Item(12) = type
                    r.Item(13) = pay
                    r.Item(14) = invdate
                    r.Item(15) = duedate
                    r.Item(16) = term
                    r.Item(17) = loc
                    r.Item(18) = 0 'tank
                    r.Item(19) = driver
                    r.Item(20) = 0 'full
                    r.Item(21) = 0 'discount
                    r.Item(22) = False 'deposit
                    r.Item(23) = 0 'dLat
                    r.Item(24) = 0 'dLong
                    r.Item(25) = True
                    r.Item(26) = 0 'meter
                    r.Item(27) = gl
                    r.Item(28) = exempt
                    r.Item(29) = taxontaxI
                    r.Item(30) = taxonTaxA
                    r.Item(31) = depUPR
                    Invoice.Tables.Item(0).Rows.Add(r)
                    invseq += 1
                Else
                    ' Later discounts are merged into the same row. For example, a first discount
                    ' of 2.50 leaves -2.50, and a second of 1.00 makes it -3.50. Tax is then
                    ' recomputed on the combined amount instead of being added.
                    r.Item(5) += d.DiscountAmt * -1
                    If CheckNoTax.Checked Then
                        taxcode = ""
                        tax = 0
                        taxontaxI = ""
                        taxonTaxA = 0
                    Else
                        taxcode = ComboTaxCode.SelectedValue
                        Dim salestax As New oldTax(taxcode, 0, r.Item(5), exempt, False, 0, 0, Nothing)
                        tax = salestax.TaxAmount
                        taxontaxI = salestax.TaxOnTaxItem
                        taxonTaxA = salestax.TaxOnTaxAmount
                    End If
                    r.Item(8) = taxcode
                    r.Item(9) = taxitem
                    r.Item(10) = tax
                    r.Item(29) = taxontaxI
                    r.Item(30) = taxonTaxA
                End If
            Else
                ' Every other line is copied into the table as given, including its discount code,
                ' so the discount is applied only in the totals.
                r = Invoice.Tables.Item(0).NewRow
                r.Item(0) = invseq
                r.Item(1) = item
                r.Item(2) = desc
                r.Item(3) = qty 'qty
                r.Item(4) = upr '(upr)
                r.Item(5) = amt '(amt)
                r.Item(6) = contract
                r.Item(7) = contracttype
                r.Item(8) = taxcode
                r.Item(9) = taxitem
                r.Item(10) = tax
                r.Item(11) = tran
                r.Item(12) = type
                r.Item(13) = pay
                r.Item(14) = invdate
                r.Item(15) = duedate
                r.Item(16) = term
                r.Item(17) = loc
                r.Item(18) = tank
                r.Item(19) = driver
                r.Item(20) = full
                r.Item(21) = discount
                r.Item(22) = deposit
                r.Item(23) = dLat
                r.Item(24) = dLong
                r.Item(25) = True
                r.Item(26) = meter
                r.Item(27) = gl
                r.Item(28) = exempt
                r.Item(29) = taxontaxI
                r.Item(30) = taxonTaxA
                r.Item(31) = depUPR
                Invoice.Tables.Item(0).Rows.Add(r)
                invseq += 1
            End If
            ' Delete and Complete stay disabled until the table holds at least one row.
            ButtonDelete.Enabled = If(Invoice.Tables(0).Rows.Count = 0, False, True)
            ButtonComplete.Enabled = If(Invoice.Tables(0).Rows.Count = 0, False, True)

            ' Totals are recalculated from the whole table after every add, not adjusted by the
            ' new row alone.
            CalcInvAmounts()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Re-sums every row on each call. Quantity and amount are rounded to two places per row before
    ''' adding, and tax includes the tax-on-tax column.
    ''' </summary>
    Private Sub CalcInvAmounts()
        Dim iTotal As Double
        Dim iTax As Double
        Dim iDiscount As Double
        Dim dDiscount As Discount
        Dim iQuantity As Double

        Try
            For Each r As DataRow In Invoice.Tables(0).Rows
                iQuantity += FormatNumber(r("qty"), 2)
                iTotal += FormatNumber(r("amt"), 2)
                iTax += r.Item("tax")
                iTax += r.Item("taxontaxAmount")
                ' The discount column is compared with Nothing, which for a numeric value means 0,
                ' so only rows with a real discount code add to the discount total.
                If r.Item("discount") <> Nothing Then
                    dDiscount = _
                        New Discount(r.Item("discount"), DateTimeInv.Value.ToShortDateString,
                                     DateTimeDue.Value.ToShortDateString, r.Item("qty"), r.Item("amt"),
                                     My.Settings.FirstDay)
                    iDiscount += FormatNumber(dDiscount.DiscountAmt, 2)
                    If My.Settings.AllowTaxDiscounts Then
                        If r.Item("tax") <> 0 Then
                            ' When tax discounts are allowed, a second discount is computed on the
                            ' row's tax, passing amt divided by tax as the quantity argument. This
                            ' is skipped when tax is 0, which also avoids dividing by zero.
                            dDiscount = _
                                New Discount(r.Item("discount"), DateTimeInv.Value.ToShortDateString,
                                             DateTimeDue.Value.ToShortDateString, r.Item("amt") / r.Item("tax"),
                                             r.Item("tax"), My.Settings.FirstDay)
                            iDiscount += FormatNumber(dDiscount.DiscountAmt, 2)
                        End If

                    End If
                End If
            Next
            ' The cash discount applies to the already discounted total. For example, total 100,
            ' tax 8, discount 3 and a 2 percent setting give (105 × 0.02) = 2.10, so the net is
            ' 108 - 5.10 = 102.90.
            If CheckCashDiscount.Checked Then iDiscount += FormatNumber((iTotal + iTax - iDiscount)*(My.Settings.CashDiscountPercent/100), 2)
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' Runs even after an error, so the boxes show whatever sums were reached before the
            ' failure.
            TextQuantity.Text = FormatNumber(iQuantity, 2)
            TextTax.Text = "$ " & FormatNumber(iTax, 2)
            TextTotal.Text = "$ " & FormatNumber(iTotal + iTax, 2)
            TextNet.Text = "$ " & FormatNumber(iTotal + iTax - iDiscount, 2)
        End Try
    End Sub

    ''' <summary>
    ''' Shows qty times upr rounded to two places with a "$" prefix. An empty qty leaves the box
    ''' unchanged, and non-numeric text raises an error that is reported through ShowEx.
    ''' </summary>
    Private Sub CalcItemAMT(Optional ByVal qty As String = "0", Optional ByVal upr As Double = 0)
        Try
            If qty <> "" Then
                TextAMT.Text = "$" & FormatNumber(qty*upr, 2)
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only informs the user. When the contract table has rows a message is shown; nothing is
    ''' selected or changed.
    ''' </summary>
    Private Sub ContractCheck()
        If Data.contract_master.Rows.Count = 0 Then Exit Sub
        MessageBox.Show("This Customer has available contracts", "Customer has contracts", MessageBoxButtons.OK)
    End Sub
End Class
