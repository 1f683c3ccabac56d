' Builds and totals the line items of a remote invoice kept in the first table of the Invoice data
' set. AddItem appends a sale row, and for transaction 1 with a discount code it also writes or
' enlarges a negative discount line; it may then append a tank percentage note row, and each added
' row takes the next value of the shared invseq counter. After rows change, CalcInvAmounts re-sums
' every row into the quantity, tax, total and net boxes. calculateCCFees prices the selected pay
' type's fee, and ContractCheck tells the user when the account has contracts on file.
Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form

#Region " Declares "
#End Region

#Region " Set Props "

#End Region

#Region " Form Functions "
    ''' <summary>
    ''' Writes invoice rows by fixed column position (0 sequence, 3 qty, 5 amount, 10 tax, 21
    ''' discount code, 25 always True here), so any change to the table's column order must be
    ''' matched in every block below. Each row added uses the current invseq and then advances it by
    ''' one.
    ''' </summary>
    Private Sub AddItem(item As String, desc As String, qty As Double, upr As Double, amt As Double, contract As Integer, contracttype As String, taxcode As String,
                        taxitem As String, tax As Double, tran As String, type As String, pay As String, invdate As Date, duedate As Date, term As Integer, loc As Integer,
                        tank As Integer, driver As Integer, full As Integer, discountCode As Integer, deposit As Boolean, dLat As Double, dLong As Double, meter As Double,
                        gl As String, exempt As String, taxontaxI As String, taxonTaxA As Double, acct As Long, priceLevel As String)

        Dim rowAdd As DataRow
        Dim discObj As Discount
        Dim ItemNew As Boolean, itemSeq As Integer

        Dim AmtTW As Double
        Dim TaxTW As Double

        Try
            ' CDbl(tran) throws on a non-numeric tran, which lands in the Catch with no row added
            ' while the Finally block still runs. In this branch the sale row stores 0 in column
            ' 21 instead of the discount code, and the discount goes on its own line.
            If CDbl(tran) = 1 And discountCode <> 0 Then   'handle adding discount record
                rowAdd = Invoice.Tables(0).NewRow
                rowAdd.Item(0) = invseq
                rowAdd.Item(1) = item
                rowAdd.Item(2) = desc
                rowAdd.Item(3) = qty
                rowAdd.Item(4) = upr
                rowAdd.Item(5) = amt
                rowAdd.Item(6) = contract
                rowAdd.Item(7) = contracttype
                rowAdd.Item(8) = taxcode
                rowAdd.Item(9) = taxitem
                rowAdd.Item(10) = tax
                rowAdd.Item(11) = tran
                rowAdd.Item(12) = type
                rowAdd.Item(13) = pay
                rowAdd.Item(14) = invdate
                rowAdd.Item(15) = duedate
                rowAdd.Item(16) = term
                rowAdd.Item(17) = loc
                rowAdd.Item(18) = tank
                rowAdd.Item(19) = driver
                rowAdd.Item(20) = full
                rowAdd.Item(21) = 0
                rowAdd.Item(22) = deposit
                rowAdd.Item(23) = dLat
                rowAdd.Item(24) = dLong
                rowAdd.Item(25) = True
                rowAdd.Item(26) = meter
                rowAdd.Item(27) = gl
                rowAdd.Item(28) = exempt
                rowAdd.Item(29) = taxontaxI
                rowAdd.Item(30) = taxonTaxA
                rowAdd.Item(31) = depUPR
                rowAdd.Item("acct") = acct
                rowAdd.Item("contractAcct") = _contractAcct
                rowAdd.Item("priceLevel") = priceLevel
                rowAdd.Item("begPercent") = _beginPercent
                rowAdd.Item("truck") = My.Settings.EnergyTruck
                Invoice.Tables(0).Rows.Add(rowAdd)
                invseq += 1
                ' The Discount is built from the sale's own qty and amt before item and desc are
                ' replaced by the discount item's values below.
                discObj = New Discount(CStr(discountCode), invdate, duedate, qty, amt, My.Settings.FirstDay)
                ' Swaps in the discount item configured for the LocInv location; when no
                ' description is found the user is warned and the line is labelled "DISCOUNT".
                item = Item_balanceTableAdapter.DiscountItem(item, My.Settings.LocInv)
                If item <> Nothing Then desc = Item_masterTableAdapter.ItemDescription(item)
                If IsNothing(item) Then desc = Nothing
                If desc = Nothing Then
                    MessageBox.Show("Discount item number " & item & " is not available in the local item master file." & vbCrLf & "A default item description has been added to the invoice." & vbCrLf & vbCrLf & "You can stop this from happening again by asking that item number " & item & " gets added to the item balance file for location " & My.Settings.LocInv & ".", My.Application.Info.Title, MessageBoxButtons.OK)
                    desc = "DISCOUNT"
                End If
                ' The discount is stored as a negative amount: a DiscountAmt of 12.50 on qty 100
                ' gives upr 0.125 and amt -12.50. A qty of 0 gives an infinite or NaN upr rather
                ' than an error, since this is Double division.
                upr = discObj.DiscountAmt / qty
                amt = (discObj.DiscountAmt * -1)
                'write the item
                ItemNew = True
                ' Looks for a row that already carries this discount item, so several discounted
                ' sales with the same discount item pile into one line. Rows.Find needs seq to be
                ' the table's primary key, and rowAdd is reused as the loop variable.
                itemSeq = invseq
                For Each rowAdd In Invoice.Tables(0).Rows
                    If item <> Nothing AndAlso rowAdd("item") = item Then
                        itemSeq = rowAdd("seq")
                        rowAdd = Invoice.Tables(0).Rows.Find(itemSeq)
                        ItemNew = False
                        Exit For
                    End If
                Next
                ' Tax on the discount is only computed when AllowTaxDiscounts is on and the no-tax
                ' box is clear; oldTax is given the negative amount, so the tax it returns offsets
                ' the sale's tax.
                If ItemNew Then 'new line item per discount item
                    rowAdd = Invoice.Tables(0).NewRow
                    If My.Settings.AllowTaxDiscounts Then
                        If CheckNoTax.Checked Then
                            taxcode = "" : tax = 0 : taxontaxI = "" : taxonTaxA = 0
                        Else
                            taxcode = ComboTaxCode.SelectedValue
                            Dim oTax As New oldTax(taxcode, 0, amt, exempt, False, ttamt, ttqty, taxontax_data)
                            tax = oTax.TaxAmount
                            taxontaxI = oTax.TaxOnTaxItem : taxonTaxA = oTax.TaxOnTaxAmount
                        End If
                    Else
                        taxcode = "" : tax = 0 : taxontaxI = "" : taxonTaxA = 0
                    End If
                    ' On a new discount line itemSeq equals invseq, and qty and upr are 0, so the
                    ' line adds nothing to the quantity total.
                    rowAdd.Item(0) = itemSeq
                    rowAdd.Item(1) = item
                    rowAdd.Item(2) = desc
                    rowAdd.Item(3) = 0
                    rowAdd.Item(4) = 0
                    rowAdd.Item(5) = discObj.DiscountAmt * -1
                    rowAdd.Item(6) = 0
                    rowAdd.Item(8) = taxcode
                    rowAdd.Item(9) = taxitem
                    rowAdd.Item(10) = tax
                    rowAdd.Item(11) = tran
                    rowAdd.Item(12) = type
                    rowAdd.Item(13) = pay
                    rowAdd.Item(14) = invdate
                    rowAdd.Item(15) = duedate
                    rowAdd.Item(16) = term
                    rowAdd.Item(17) = loc
                    rowAdd.Item(18) = 0
                    rowAdd.Item(19) = driver
                    rowAdd.Item(20) = 0
                    rowAdd.Item(21) = 0
                    rowAdd.Item(22) = False
                    rowAdd.Item(23) = 0
                    rowAdd.Item(24) = 0
                    rowAdd.Item(25) = True
                    rowAdd.Item(26) = 0
                    rowAdd.Item(27) = gl
                    rowAdd.Item(28) = exempt
                    rowAdd.Item(29) = taxontaxI
                    rowAdd.Item(30) = taxonTaxA
                    rowAdd.Item(31) = depUPR
                    rowAdd.Item("acct") = acct
                    rowAdd.Item("contractAcct") = _contractAcct
                    rowAdd.Item("priceLevel") = priceLevel
                    rowAdd.Item("begPercent") = _beginPercent
                    rowAdd.Item("truck") = My.Settings.EnergyTruck
                    Invoice.Tables(0).Rows.Add(rowAdd)
                    invseq += 1
                Else 'add discount to existing item 
                    ' Combines the existing discount with the new one as positive values. For
                    ' example, an existing -10.00 plus a new discount of 5.00 gives AmtTW 15.00,
                    ' written back as -15.00.
                    AmtTW = rowAdd.Item(5) * -1
                    AmtTW += discObj.DiscountAmt
                    If My.Settings.AllowTaxDiscounts Then
                        If CheckNoTax.Checked Then
                            taxcode = "" : tax = 0 : taxontaxI = "" : taxonTaxA = 0
                        Else
                            taxcode = ComboTaxCode.SelectedValue
                            ' Tax is recalculated on the whole combined discount, and the
                            ' tax-on-tax amount and qty are added into the running ttamt and
                            ' ttqty.
                            Dim oTax As New oldTax(taxcode, 0, AmtTW * -1, exempt, False, ttamt, ttqty, Nothing)
                            tax = oTax.TaxAmount
                            taxontaxI = oTax.TaxOnTaxItem
                            taxonTaxA = oTax.TaxOnTaxAmount
                            TaxTW = oTax.TaxOnTaxQty
                            ttamt += oTax.TaxOnTaxAmount
                            ttqty += oTax.TaxOnTaxQty
                        End If
                    Else
                        taxcode = "" : tax = 0
                    End If

                    ' The row is already in the table, so it is updated in place without Rows.Add
                    ' and invseq is not advanced; columns 11 to 28 keep their earlier values.
                    rowAdd.Item(0) = itemSeq
                    rowAdd.Item(1) = item
                    rowAdd.Item(2) = desc
                    rowAdd.Item(3) = 0
                    rowAdd.Item(4) = 0
                    rowAdd.Item(5) = AmtTW * -1
                    rowAdd.Item(6) = 0
                    rowAdd.Item(8) = taxcode
                    rowAdd.Item(9) = taxitem
                    rowAdd.Item(10) = tax
                    rowAdd.Item(29) = taxontaxI
                    rowAdd.Item(30) = taxonTaxA
                    rowAdd.Item("acct") = acct
                    rowAdd.Item("contractAcct") = _contractAcct
                    rowAdd.Item("priceLevel") = priceLevel
                    rowAdd.Item("begPercent") = _beginPercent
                    rowAdd.Item("truck") = My.Settings.EnergyTruck

                End If
            Else 'begin not discount
                ' An ordinary line keeps its discount code in column 21, where CalcInvAmounts
                ' reads it back.
                rowAdd = Invoice.Tables(0).NewRow
                rowAdd.Item(0) = invseq
                rowAdd.Item(1) = item
                rowAdd.Item(2) = desc
                rowAdd.Item(3) = qty
                rowAdd.Item(4) = upr
                rowAdd.Item(5) = amt
                rowAdd.Item(6) = contract
                rowAdd.Item(7) = contracttype
                rowAdd.Item(8) = taxcode
                rowAdd.Item(9) = taxitem
                rowAdd.Item(10) = tax
                rowAdd.Item(11) = tran
                rowAdd.Item(12) = type
                rowAdd.Item(13) = pay
                rowAdd.Item(14) = invdate
                rowAdd.Item(15) = duedate
                ' Contract type "PP" forces a term of 1 whatever term was passed in.
                If contracttype = "PP" Then
                    rowAdd.Item(16) = 1
                Else
                    rowAdd.Item(16) = term
                End If
                rowAdd.Item(17) = loc
                rowAdd.Item(18) = tank
                rowAdd.Item(19) = driver
                rowAdd.Item(20) = full
                rowAdd.Item(21) = discountCode
                rowAdd.Item(22) = deposit
                rowAdd.Item(23) = dLat
                rowAdd.Item(24) = dLong
                rowAdd.Item(25) = True
                rowAdd.Item(26) = meter
                rowAdd.Item(27) = gl
                rowAdd.Item(28) = exempt
                rowAdd.Item(29) = taxontaxI
                rowAdd.Item(30) = taxonTaxA
                rowAdd.Item(31) = depUPR
                rowAdd.Item("acct") = acct
                rowAdd.Item("contractAcct") = _contractAcct
                rowAdd.Item("priceLevel") = priceLevel
                rowAdd.Item("begPercent") = _beginPercent
                rowAdd.Item("truck") = My.Settings.EnergyTruck
                Invoice.Tables(0).Rows.Add(rowAdd)
                invseq += 1
            End If 'end not discount

            ' The Delete button is only toggled here when EnergyCalcTaxOnTax is off; Complete is
            ' enabled whenever any row exists.
            If Not My.Settings.EnergyCalcTaxOnTax Then
                ButtonDelete.Enabled = (Invoice.Tables(0).Rows.Count <> 0)
            End If
            ButtonComplete.Enabled = (Invoice.Tables(0).Rows.Count <> 0)
            ' Totals are re-summed after every add so the boxes match the table.
            CalcInvAmounts()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' Runs even when adding failed. tank is an Integer, so any nonzero tank number sets
            ' the flag, and nothing here clears it, so it stays set for later calls.
            If tank Then
                _lastItemHasTank = True
            End If
            ' The flag is cleared before the dialog opens, so the forced leak test is shown once
            ' per request.
            If _leakTestRequired Then
                _leakTestRequired = False
                Dim frm As New TankCheck() With {
                        .AccountNumber = ComboAccount.SelectedValue,
                        .AccountName = ComboAccount.Text,
                        .TankNumber = ComboTank.SelectedValue,
                        .TankDescription = ComboTank.Text,
                        .callDate = _callDate,
                        .callTime = _callTime,
                        .CallID = _callID,
                        .ForceLeakTest = True
                    }
                frm.ShowDialog()
                frm.Dispose()
                frm = Nothing
            End If

            ' Appends a note row with the beginning and ending tank percentages. Its qty, amount
            ' and tax are all 0, so it does not change the totals computed above; once
            ' _lastItemHasTank is set, every later call adds another such row.
            If _lastItemHasTank And My.Settings.requireBeginPercent Then
                rowAdd = Invoice.Tables(0).NewRow
                rowAdd.Item(0) = invseq
                rowAdd.Item(2) = $"Tank:{tank} Beg%: {_beginPercent} Ending%: {TextPercentFull.Text}"
                rowAdd.Item("acct") = acct
                rowAdd.Item(11) = tran
                rowAdd.Item(12) = type
                rowAdd.Item(13) = pay
                rowAdd.Item(14) = invdate
                rowAdd.Item(15) = duedate
                rowAdd.Item(16) = term
                rowAdd.Item(17) = loc

                rowAdd.Item(1) = ""
                rowAdd.Item(3) = 0
                rowAdd.Item(4) = 0
                rowAdd.Item(5) = 0
                rowAdd.Item(6) = 0

                rowAdd.Item(7) = ""
                rowAdd.Item(8) = ""
                rowAdd.Item(9) = ""
                rowAdd.Item(10) = 0
                rowAdd.Item(17) = loc
                rowAdd.Item(18) = 0
                rowAdd.Item(19) = driver
                rowAdd.Item(20) = 0
                rowAdd.Item(21) = 0
                rowAdd.Item(22) = deposit
                rowAdd.Item(23) = dLat
                rowAdd.Item(24) = dLong
                rowAdd.Item(25) = True
                rowAdd.Item(26) = meter
                rowAdd.Item(27) = gl
                rowAdd.Item(28) = exempt
                rowAdd.Item(29) = ""
                rowAdd.Item(30) = 0
                rowAdd.Item(31) = 0
                rowAdd.Item("contractAcct") = 0
                rowAdd.Item("priceLevel") = ""
                rowAdd.Item("begPercent") = 0
                rowAdd.Item("truck") = My.Settings.EnergyTruck
                Invoice.Tables(0).Rows.Add(rowAdd)
                invseq += 1
            End If

            ' Either branch calls ResetItem exactly when isSplitInvoice is False, so the note-line
            ' check box does not change the outcome.
            If CheckNoteLine.Checked And isSplitInvoice = False Then
                ResetItem()
            Else
                If isSplitInvoice = False Then
                    ResetItem()
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reloads every pay type on each call and finds the selected one by key. Type "F" gives the
    ''' flat fee; any other type gives a percentage of invAmt, e.g. 2.5 on 200.00 gives 5.00.
    ''' _ccFeeItem is set only when the pay type is found, and any error yields 0.
    ''' </summary>
    Private Function calculateCCFees(invAmt As Double) As Double

        Dim subtotal As Double = 0
        Try
            Dim paytypeAdapter As New dataTableAdapters.pay_typesTableAdapter
            Dim paytypeData As New data.pay_typesDataTable
            paytypeAdapter.Fill(paytypeData)

            Dim row As data.pay_typesRow = paytypeData.Rows.Find(New Object() {ComboPayType.SelectedValue})

            If Not IsNothing(row) Then
                Dim feeType As String = row.pt_feeType
                Dim feeAmount As Double = row.pt_feeAmount
                Dim feePercent As Double = row.pt_feePercent
                _ccFeeItem = row.pt_feeItem
                If feeType = "F" Then
                    subtotal = feeAmount
                Else
                    subtotal = (invAmt * (feePercent / 100))
                End If
            End If

        Catch ex As Exception
            subtotal = 0
        End Try

        ' FormatNumber returns a string rounded to two places, which is converted back to Double
        ' on return.
        Return FormatNumber(subtotal, 2)

    End Function

    ''' <summary>
    ''' Rebuilds every total from the rows each time rather than keeping running sums. qty and amt
    ''' are rounded to two places per row before summing, while tax and tax-on-tax are summed
    ''' unrounded.
    ''' </summary>
    Private Sub CalcInvAmounts()
        Dim qty As Double, amt As Double, tax As Double
        Dim nDiscObj As Discount, discTotal As Double
        Try
            For Each row As DataRow In Invoice.Tables(0).Rows
                qty += FormatNumber(row("qty"), 2)
                amt += FormatNumber(row("amt"), 2)
                tax += row("tax")
                tax += row("taxontaxAmount")

                If row("discount") <> Nothing Then
                    ' Discounts are recomputed from the dates currently on the form, not from
                    ' dates stored in the row, so changing the invoice or due date changes the
                    ' net.
                    nDiscObj = New Discount(CStr(row("discount")), CDate(DateTimeInv.Value.ToShortDateString), CDate(DateTimeDue.Value.ToShortDateString), CDbl(row("qty")), CDbl(row("amt")), My.Settings.FirstDay)
                    discTotal += FormatNumber(nDiscObj.DiscountAmt, 2)
                    If My.Settings.AllowTaxDiscounts Then
                        If row("tax") <> 0 Then
                            ' For the tax part, amt divided by tax is passed as the quantity and
                            ' the tax as the amount; the row("tax") <> 0 test keeps that division
                            ' from dividing by zero.
                            nDiscObj = New Discount(CStr(row("discount")), CDate(DateTimeInv.Value.ToShortDateString), CDate(DateTimeDue.Value.ToShortDateString), CDbl(row("amt") / row("tax")), CDbl(row("tax")), My.Settings.FirstDay)
                            discTotal += FormatNumber(nDiscObj.DiscountAmt, 2)
                        End If
                    End If
                End If
            Next
            If CheckCashDiscount.Checked Then
                ' The cash discount applies to the net after other discounts. For example, amt
                ' 100, tax 8, discTotal 2 and a 2 percent setting add 2.12.
                discTotal += FormatNumber(((amt + tax - discTotal) * (My.Settings.CashDiscountPercent / 100)), 2)
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' The boxes are filled even after an error, showing whatever had been summed up to
            ' that point.
            TextQuantity.Text = FormatNumber(qty, 1)
            TextTax.Text = "$ " & FormatNumber(tax, 2)
            TextTotal.Text = "$ " & FormatNumber(amt + tax, 2)
            TextNet.Text = "$ " & FormatNumber(amt + tax - discTotal, 2)
        End Try
    End Sub

    ''' <summary>
    ''' Shows qty times upr rounded to cents; an empty or non-numeric qty leaves the previous amount
    ''' text in place.
    ''' </summary>
    Private Sub CalcItemAMT(Optional ByVal qty As String = "0",
                            Optional ByVal upr As Double = 0)

        Try
            If qty <> "" And IsNumeric(qty) Then
                TextAMT.Text = "$" & FormatNumber(CDbl(qty) * upr, 2)
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only runs when contracts are already loaded and no item is being added. An account number of
    ''' 0 is replaced by the selected bill-to account, or else the main account.
    ''' </summary>
    Private Sub ContractCheck(a As AccountInfo)

        Dim gotcontract As Boolean = False, title As String, msg As String
        If Data.contract_master.Rows.Count <> 0 And _ItemAdd = False Then
            gotcontract = True
            If a.CustomerNumber = 0 Then
                If ComboBillTo.SelectedIndex <> -1 Then
                    a = New AccountInfo(ComboBillTo.SelectedValue)
                Else
                    a = New AccountInfo(ComboAccount.SelectedValue)
                End If
            End If
            ' The first cached row tells which account is loaded; when it differs, the table is
            ' refilled for this account and the message is shown only if rows come back.
            Dim row As data.contract_masterRow = Data.contract_master.Rows(0)
            If row.cm_account <> a.CustomerNumber Then
                Contract_masterTableAdapter.Fill_Account(Data.contract_master, a.CustomerNumber)
                gotcontract = (Data.contract_master.Rows.Count <> 0)
            End If
            If gotcontract Then
                title = String.Format("Account {0} {1}", a.CustomerNumber, a.LookupName)
                msg = title & " has available contracts"
                MessageBox.Show(msg, "Customer has contracts", MessageBoxButtons.OK)
            End If
        End If
    End Sub

#End Region 'Form Functions
End Class
