' Posts a sales-tax line to the remote invoice, first offering it to a prepaid contract through
' the LookupContract dialog. ContractTax loads contract_master for the account and its linked
' contract customers, and calls CreateUsedContracts so the dialog sees what this invoice already
' draws from each contract. It then writes invoice_detail rows through the adapter passed in and
' adjusts contract balances. If the chosen contract covers only part of the tax, it posts that
' part and jumps back to offer the remainder to another contract. DeleteItem removes a grid line
' and returns its quantity to the contract. The form fields seq, itotal, _foundPPContract,
' _contractAcct and _lastTranCode are shared with the rest of the form.
Imports System.Data.OleDb
Imports BelmeNia.Helpers

Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each saved row goes through the id adapter immediately. seq numbers the rows and advances
    ''' after each one, and itotal accumulates their amounts. amt is the amount still to post, and
    ''' it shrinks as contracts absorb parts of it.
    ''' </summary>
    Private Sub ContractTax(id As dataTableAdapters.invoice_detailTableAdapter, acct As Integer, inv As Integer, item As String, desc As String, itemGL As String, qty As Double, amt As Double, upr As Double, totItemNumber As String, totAmount As Double)
        Dim contract As Integer
        Dim cd As dataTableAdapters.account_masterTableAdapter = New dataTableAdapters.account_masterTableAdapter
        Dim contractRow As data.contract_masterRow

        Try
            ' This runs before the ReDo label, so the total amount is folded in only once and not
            ' on every retry. For example, amt 10 with totAmount 2.5 gives 12.5 to post.
            If item = totItemNumber Then
                amt = amt + totAmount
            End If
' Every pass reloads the contract rows so the dialog sees the balances saved on the previous pass.
ReDo:       Data.contract_master.Rows.Clear()
            Contract_masterTableAdapter.Fill_Account(Data.contract_master, acct)
            ' Later fills must append the contract-customer rows rather than replace the account's
            ' rows. The explicit Rows.Clear above does the clearing instead, which matters on
            ' repeat passes because this flag stays False.
            Contract_masterTableAdapter.ClearBeforeFill = False

            'April 7, 2011 - Add Staggard Contracts Customers
            Dim ctracts As New dataTableAdapters.multiple_customerTableAdapter
            Dim rctracts As New data.multiple_customerDataTable
            ' Contracts belonging to each customer linked to this account are added to the same
            ' table, so the dialog can offer them too.
            ctracts.Fill_ContractCustomers_InvoiceCustomer(rctracts, acct)
            If rctracts.Rows.Count <> 0 Then
                For Each rrctact As data.multiple_customerRow In rctracts.Rows
                    Contract_masterTableAdapter.Fill_Account(Data.contract_master, rrctact.mc_contractCust)
                Next
            End If

            Dim ppContracts As New LookupContract
            ' This rebuilds used_contracts from the current grid lines on every pass, including
            ' lines posted earlier in this call.
            CreateUsedContracts()
            With ppContracts
                .UsedContracts = used_contracts
                .AcctNumber = acct
                .AcctName = cd.LookupName(acct)
                .ItemLocation = CLng(TextLocation.Text)
                .ItemNumber = item
                .InvoiceDate = DateTimeInv.Value
                .Contracts = Data.contract_master
                ' This is 0 on the first pass. On a repeat pass it holds whatever the previous
                ' pass left.
                .ContractNumber = contract
                .Quantity = qty
                .Amount = amt
                .isSalesTax = True
                .Price = FormatNumber(upr, 5)
                .ShowPrepays = True
                .ShowAllItems = True
                .DepositRefund = False
                .ShowDialog()
                ' OK means the user chose a contract. Any other result falls through to a plain
                ' tax line built from the form's combos.
                If .DialogResult = Windows.Forms.DialogResult.OK Then
                    _foundPPContract = True
                    contract = .ContractNumber
                    Dim invoiceDetailRow As data.invoice_detailRow = Data.invoice_detail.Newinvoice_detailRow
                    With invoiceDetailRow
                        .id_invoice = inv
                        .id_account = acct
                        .id_invdate = CDate(DateTimeInv.Value.ToShortDateString)
                        .id_duedate = CDate(DateTimeDue.Value.ToShortDateString)
                        .id_seq = seq
                        .id_item = item

                        ' If no description was passed, it is looked up by item and location,
                        ' using the form location when the row's location is 0. A failed lookup
                        ' leaves desc Nothing. Because VB compares strings with Nothing as empty
                        ' text, an empty description also becomes "TAX" below.
                        If desc = Nothing Then
                            Try
                                Dim dloc As Long
                                dloc = .id_loc
                                If dloc = 0 Then dloc = TextLocation.Text
                                desc = Item_masterTableAdapter.ItemDescLocation(.id_item, CInt(dloc))
                            Catch ex As Exception
                                desc = Nothing
                            End Try
                        End If
                        If desc = Nothing Then
                            .id_desc = "TAX"
                        Else
                            .id_desc = desc
                        End If

                        ' The chosen contract is searched under the invoice account, then the
                        ' bill-to account, then the account the dialog reports as selected. The
                        ' first row with a matching contract number wins.
                        Dim found As Boolean = False
                        For Each contractRow In Data.contract_master.Rows
                            If acct = contractRow.cm_account Then
                                If contract = contractRow.cm_contract Then
                                    found = True
                                    Exit For
                                End If
                            End If
                        Next

                        If Not found Then
                            For Each contractRow In Data.contract_master.Rows
                                If ComboBillTo.SelectedValue = contractRow.cm_account Then
                                    If contract = contractRow.cm_contract Then
                                        found = True
                                        Exit For
                                    End If
                                End If
                            Next
                        End If

                        If Not found Then
                            For Each contractRow In Data.contract_master.Rows
                                If ppContracts.SelectedAccount = contractRow.cm_account Then
                                    If contract = contractRow.cm_contract Then
                                        found = True
                                        Exit For
                                    End If
                                End If
                            Next
                        End If

                        ' The dialog's applied amount and quantity are subtracted from the
                        ' contract, each balance is clamped at zero, and the row is saved at once.
                        ' For example, an amount balance of 50 with 60 applied gives -10, which is
                        ' stored as 0.
                        If found Then
                            contractRow.cm_amtbalance = contractRow.cm_amtbalance - ppContracts.AppliedAMT
                            contractRow.cm_balance = contractRow.cm_balance - ppContracts.AppliedQTY
                            If contractRow.cm_balance < 0 Then
                                contractRow.cm_balance = 0
                            End If
                            If contractRow.cm_amtbalance < 0 Then
                                contractRow.cm_amtbalance = 0
                            End If
                            Contract_masterTableAdapter.Update(contractRow)
                        End If
                        _contractAcct = ppContracts.SelectedAccount

                        ' The tax exceeds what the contract can take, so only the contract's
                        ' amount is posted here. For example, amt 12.5 against a contract amount
                        ' of 8 posts 8.00, leaves 4.5, and loops back so another contract can be
                        ' chosen for it.
                        If amt > ppContracts.Amount Then
                            .id_amt = FormatNumber(ppContracts.Amount, 2)
                            If My.Settings.ShowTaxRates Then
                                .id_qty = qty
                                .id_upr = FormatNumber(upr, 5)
                            Else
                                ' With ShowTaxRates off, the line carries only an amount and no
                                ' quantity or unit price.
                                .id_qty = 0
                                .id_upr = 0
                            End If
                            .id_contract = ppContracts.ContractNumber
                            ' Contract-covered tax lines are marked PP with tran code 9, tran type
                            ' R and a blank pay type, whatever the form combos hold.
                            .id_ctype = "PP"
                            .id_trancode = 9
                            .id_trantype = "R"
                            .id_paytype = ""
                            .id_term = CInt(ComboTerm.SelectedValue)
                            ' A LocSalesTax of 0 means the form's location is used for id_loc.
                            ' id_glloc takes the setting as is, even when it is 0.
                            If My.Settings.LocSalesTax = 0 Then
                                .id_loc = CInt(TextLocation.Text)
                            Else
                                .id_loc = My.Settings.LocSalesTax
                            End If
                            .id_glloc = My.Settings.LocSalesTax
                            .id_discount = 0
                            .id_tank = 0
                            .id_driver = CInt(TextDriver.Text)
                            .id_full = 0
                            .id_lat = 0
                            .id_long = 0
                            ' The entry date is today's date unless the user changed the date, in
                            ' which case it is the invoice date.
                            If Not isDateChange Then
                                .id_idate = CDate(Now.ToShortDateString)
                            Else
                                .id_idate = CDate(DateTimeInv.Value.ToShortDateString)
                            End If
                            .id_tax = 1
                            .id_tdlodn = _contractAcct
                            ' For tax codes of type "Q", when EnergyReplaceTaxGL is on, the sales
                            ' GL is the item's GL. This needs the special use tax item filled in
                            ' (the caller looks up itemGL only then) and excludes that item.
                            If Not .Isid_taxcodeNull AndAlso Tax_codesTableAdapter.TaxCodeType(.id_taxcode) = "Q" Then
                                If My.Settings.EnergyReplaceTaxGL = True Then
                                    If My.Settings.EnergySpecialUseTaxItem <> Nothing And item <> My.Settings.EnergySpecialUseTaxItem Then
                                        .id_salesgl = itemGL
                                    End If
                                End If
                            End If
                            _lastTranCode = .id_trancode
                            ' The row joins the in-memory table and is saved right away, so an
                            ' error later in the loop does not undo it.
                            Data.invoice_detail.Rows.Add(invoiceDetailRow)
                            id.Update(invoiceDetailRow)
                            itotal = itotal + .id_amt
                            seq += 1
                            ' The contract is used up, so its amount balance is zeroed and saved.
                            ' contract is also reset, so the next dialog starts without a
                            ' preselected contract.
                            If Not IsNothing(contractRow) Then
                                contractRow.cm_amtbalance = 0
                                contract = 0
                                Contract_masterTableAdapter.Update(contractRow)
                            End If
                            ' The unposted remainder becomes the amount for the next pass. The
                            ' dialog is disposed because the retry creates a new one.
                            amt = amt - ppContracts.Amount
                            ppContracts.Dispose()
                            GoTo ReDo
                        Else
                            ' The contract covers the whole remaining tax, so all of amt is posted
                            ' on this line.
                            .id_amt = FormatNumber(amt, 2)
                            If My.Settings.ShowTaxRates Then
                                .id_qty = qty
                                .id_upr = FormatNumber(upr, 5)
                            Else
                                .id_qty = 0
                                .id_upr = 0
                            End If
                            .id_contract = ppContracts.ContractNumber
                            .id_ctype = "PP"
                            .id_trancode = 9
                            .id_trantype = "R"
                            .id_paytype = ""
                            .id_term = CInt(ComboTerm.SelectedValue)
                            If My.Settings.LocSalesTax = 0 Then
                                .id_loc = CInt(TextLocation.Text)
                            Else
                                .id_loc = My.Settings.LocSalesTax
                            End If
                            .id_glloc = My.Settings.LocSalesTax
                            .id_discount = 0
                            .id_tank = 0
                            .id_driver = CInt(TextDriver.Text)
                            .id_full = 0
                            .id_lat = 0
                            .id_long = 0
                            If Not isDateChange Then
                                .id_idate = CDate(Now.ToShortDateString)
                            Else
                                .id_idate = CDate(DateTimeInv.Value.ToShortDateString)
                            End If
                            .id_tax = 1
                            If Not .Isid_taxcodeNull Then
                                If Tax_codesTableAdapter.TaxCodeType(.id_taxcode) = "Q" Then
                                    If My.Settings.EnergyReplaceTaxGL = True Then
                                        If My.Settings.EnergySpecialUseTaxItem <> Nothing And item <> My.Settings.EnergySpecialUseTaxItem Then
                                            .id_salesgl = itemGL
                                        End If
                                    End If
                                End If
                            End If
                            If .id_trancode = "9" And Not _foundPPContract Then
                                .id_trancode = "2"
                            End If
                            Data.invoice_detail.Rows.Add(invoiceDetailRow)
                            id.Update(invoiceDetailRow)
                            itotal = itotal + .id_amt
                            seq += 1
                            If Not IsNothing(contractRow) Then
                                ' What is left on the contract is its offered amount minus what
                                ' this line used. For example, 8 offered and 4.5 posted leaves
                                ' 3.5. Setting amt to 0 afterwards ends the work for this item.
                                contractRow.cm_amtbalance = ppContracts.Amount - amt
                                Contract_masterTableAdapter.Update(contractRow)
                            End If

                            amt = 0
                        End If
                    End With
                Else
                    ' No contract was chosen, so the tran code, tran type and pay type come from
                    ' the form's combos. The pay type is blank when nothing is selected.
                    _foundPPContract = False
                    Dim invoiceDetailRow As data.invoice_detailRow = Data.invoice_detail.Newinvoice_detailRow
                    With invoiceDetailRow
                        .id_invoice = inv
                        .id_account = acct
                        .id_invdate = CDate(DateTimeInv.Value.ToShortDateString)
                        .id_duedate = CDate(DateTimeDue.Value.ToShortDateString)

                        .id_seq = seq
                        .id_item = item
                        If desc = Nothing Then
                            Try
                                Dim dloc As Long
                                dloc = .id_loc
                                If dloc = 0 Then dloc = TextLocation.Text
                                desc = Item_masterTableAdapter.ItemDescLocation(.id_item, CInt(dloc))
                            Catch ex As Exception
                                desc = Nothing
                            End Try
                        End If
                        If desc = Nothing Then
                            .id_desc = "TAX"
                        Else
                            .id_desc = desc
                        End If
                        .id_amt = FormatNumber(amt, 2)
                        If My.Settings.ShowTaxRates Then
                            .id_qty = qty
                            .id_upr = FormatNumber(upr, 5)
                        Else
                            .id_qty = 0
                            .id_upr = 0
                        End If
                        .id_contract = 0
                        .id_ctype = ""
                        .id_trancode = CStr(ComboTranCode.SelectedValue)
                        .id_trantype = CStr(ComboTranType.SelectedValue)
                        If ComboPayType.SelectedIndex = -1 Then
                            .id_paytype = ""
                        Else
                            .id_paytype = CStr(ComboPayType.SelectedValue)
                        End If
                        .id_term = CInt(ComboTerm.SelectedValue)
                        If My.Settings.LocSalesTax = 0 Then
                            .id_loc = CInt(TextLocation.Text)
                        Else
                            .id_loc = My.Settings.LocSalesTax
                        End If
                        .id_glloc = My.Settings.LocSalesTax
                        .id_discount = 0
                        .id_tank = 0
                        .id_driver = CInt(TextDriver.Text)
                        .id_full = 0
                        .id_lat = 0
                        .id_long = 0
                        If Not isDateChange Then
                            .id_idate = CDate(Now.ToShortDateString)
                        Else
                            .id_idate = CDate(DateTimeInv.Value.ToShortDateString)
                        End If
                        .id_tax = 1
                        If Not .Isid_taxcodeNull Then
                            If Tax_codesTableAdapter.TaxCodeType(.id_taxcode) = "Q" Then
                                If My.Settings.EnergyReplaceTaxGL = True Then
                                    If My.Settings.EnergySpecialUseTaxItem <> Nothing And item <> My.Settings.EnergySpecialUseTaxItem Then
                                        .id_salesgl = itemGL
                                    End If
                                End If
                            End If
                        End If
                        ' With no contract involved, the account on record is the bill-to account
                        ' when one exists, otherwise the invoice account.
                        If HasBillTo Then
                            _contractAcct = ComboBillTo.SelectedValue
                        Else
                            _contractAcct = ComboAccount.SelectedValue
                        End If

                        ' Code 9 is the contract tran code. Without a contract it is posted as 2
                        ' instead.
                        If .id_trancode = "9" And Not _foundPPContract Then
                            .id_trancode = "2"
                        End If
                        _lastTranCode = .id_trancode

                        Data.invoice_detail.Rows.Add(invoiceDetailRow)
                        id.Update(invoiceDetailRow)
                        itotal = itotal + .id_amt

                        seq += 1
                    End With
                End If
            End With
            ' The dialog is released here for paths that did not loop back through ReDo.
            ppContracts.Dispose()
            ppContracts = Nothing
        Catch ex As Exception
            ' An error is shown without rethrowing. seq still advances, so the next line gets a
            ' new sequence number.
            ShowEx(ex, False, Nothing)
            seq += 1
        End Try
    End Sub

    ''' <summary>
    ''' Totals quantity and amount per contract and contract account over the grid lines that carry
    ''' a contract. For example, two lines on the same contract and account with amounts 3 and 4
    ''' become one used_contracts row with amount 7.
    ''' </summary>
    Private Sub CreateUsedContracts()
        Dim urow As DataRow
        Try
            used_contracts.Rows.Clear()
            For Each drow As DataRow In invoice_detail.Rows
                If drow.Item("contract") <> 0 Then
                    Dim found As Boolean = False
                    ' Find with two values requires used_contracts to have a primary key of
                    ' contract and account, in that order.
                    urow = used_contracts.Rows.Find(New Object() {drow.Item("contract"), drow.Item("contractAcct")})
                    If IsNothing(urow) Then
                        ' Here found marks a newly created row that must be added to the table
                        ' once its values are filled in.
                        found = True
                        urow = used_contracts.NewRow()
                    End If
                    urow("contract") = drow.Item("contract")
                    urow("acct") = drow.Item("contractAcct")
                    urow("qty") += drow.Item("qty")
                    urow("amt") += drow.Item("amt")
                    If found Then
                        used_contracts.Rows.Add(urow)
                    End If
                End If
            Next
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the grid line whose key is seq and recalculates the invoice. For a contract line,
    ''' its quantity is added back to the matching contract row in memory.
    ''' </summary>
    Private Sub DeleteItem(ByVal seq As Integer)
        Try
            ' If no row has this seq, Find returns Nothing, and the next line throws into the
            ' handler below.
            Dim drow As DataRow = Invoice.Tables(0).Rows.Find(seq)
            If drow.Item("contract") <> 0 Then
                Dim upd_bal As Double = drow.Item("qty")
                Dim upd_contract As Long = drow.Item("contract")
                Dim upd_cacct As Long = drow.Item("acct")
                If Data.contract_master.Rows.Count <> 0 Then
                    ' The contract_master key used here is account, contract and 1.
                    Dim conm As data.contract_masterRow = Data.contract_master.Rows.Find(New Object() {upd_cacct, upd_contract, 1})
                    If Not IsNothing(conm) Then
                        conm.cm_balance += upd_bal
                    End If
                End If
            End If
            drow.Delete()
            ' The delete button is managed here only when EnergyCalcTaxOnTax is off. In both cases
            ' the complete button is enabled only while the grid still has rows.
            If Not My.Settings.EnergyCalcTaxOnTax Then
                ButtonDelete.Enabled = If(Invoice.Tables(0).Rows.Count = 0, False, True)
            End If
            ButtonComplete.Enabled = If(Invoice.Tables(0).Rows.Count = 0, False, True)
            ' Totals are recomputed after the removal so the invoice amounts match the remaining
            ' lines.
            CalcInvAmounts()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

End Class
