' Turns a tax charge on a remote invoice into invoice detail lines, drawing it first against
' prepaid contract balances the user picks and posting any rest as an ordinary line. It also
' deletes lines and collects the tax codes an account is exempt from. ContractTax moves between a
' LookupContract dialog and the invoice_detail and contract_master tables, saving each line and
' each changed contract at once through their table adapters. Every line it writes advances the
' form's seq counter and itotal running total. DeleteItem removes a line by that sequence number
' and recalculates the totals, and ExemptionCodes returns the codes to leave untaxed as one
' space-separated string.
Imports BelmeNia.data
Imports BelmeNia.dataTableAdapters
Imports MTGCComboBox
Imports System.Data.SqlClient

Partial Public Class RemoteInvoicing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one or more invoice_detail rows for a tax amount. Each pass of the ReDo loop lets the
    ''' user pick a prepay contract. If the tax exceeds the Amount the dialog leaves, that much is
    ''' posted, the contract balance is zeroed and the remainder goes round again. Otherwise the
    ''' whole remainder is posted and the contract keeps the difference. Cancelling posts whatever
    ''' is left as a normal line. Example: tax 150 and a first contract of 100 give a 100 line with
    ''' 50 left; a second contract of 80 gives a 50 line and keeps 30.
    ''' </summary>
    Private Sub ContractTax(id As invoice_detailTableAdapter, acct As Integer, inv As Integer, item As String, desc As String, itemGL As String, qty As Double, amt As Double, upr As Double, totItemNumber As String, totAmount As Double)

        ' Passed to the dialog as its starting contract; it is 0 at every opening, since it starts
        ' at 0 and is reset before each jump back to ReDo.
        Dim deposit As Integer
        Dim LookupContractdialog As LookupContract

        Try

            ' When this tax item is the one named by totItemNumber, the accumulated totAmount is
            ' folded in so one pass spreads both over the prepays; e.g. amt 12.50 plus totAmount
            ' 7.50 gives 20.00.
            If item = totItemNumber Then amt = amt + totAmount

' Loop head: the over-balance branch jumps back here after using up a contract, so the contract
' list is refilled and the dialog reopens with the reduced amount.
ReDo:
            Data.contract_master.Rows.Clear()
            Contract_masterTableAdapter.Fill_Account(Data.contract_master, acct)

            ' A new dialog is built on each pass; the previous one is disposed before the jump
            ' back.
            LookupContractdialog = New LookupContract

            With LookupContractdialog

                ' When a different bill-to account is selected, the dialog works on that account
                ' and its contracts are filled into contract_master; otherwise the invoice account
                ' is used. The Find below keys on whichever account the dialog holds.
                If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue And Not ComboBillTo.SelectedIndex = -1 Then
                    .AcctNumber = ComboBillTo.SelectedValue
                    .AcctName = ComboBillTo.Text
                    Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboBillTo.SelectedValue)
                Else
                    .AcctNumber = ComboAccount.SelectedValue
                    .AcctName = ComboAccount.Text
                End If

                .ItemNumber = item
                .InvoiceDate = DateTimeInv.Value

                .Contracts = Data.contract_master
                .ContractNumber = deposit
                .Quantity = qty
                ' Amount is read back after the dialog closes and compared with amt, so whatever
                ' value the dialog leaves here decides the split below.
                .Amount = amt
                .Price = upr
                .ShowPrepays = True
                .ShowAllItems = True
                .DepositRefund = False

                .ShowDialog()


                ' Any result other than OK skips the prepay logic and posts the full remaining amt
                ' as a regular line at exit1.
                If .DialogResult <> System.Windows.Forms.DialogResult.OK Then GoTo exit1
                deposit = .ContractNumber
                Dim row As data.invoice_detailRow = Data.invoice_detail.Newinvoice_detailRow

                row.id_invoice = inv
                row.id_account = acct
                row.id_invdate = DateTimeInv.Value.ToShortDateString
                row.id_duedate = DateTimeDue.Value.ToShortDateString
                row.id_seq = seq
                row.id_item = item
                ' Comparing a String with Nothing through = is also true for an empty string, so a
                ' blank description becomes "TAX" too.
                If desc = Nothing Then
                    row.id_desc = "TAX"
                Else
                    row.id_desc = desc
                End If

                ' Looks up the chosen contract by its two-part key of account and contract number,
                ' so its balance can be changed once the line is saved.
                Dim contractRow As data.contract_masterRow = Data.contract_master.Rows.Find(New Object() {.AcctNumber, .ContractNumber})

                ' The test is strictly greater than. When amt equals the returned Amount, the else
                ' branch runs and the contract balance ends at 0 with no further pass.
                If amt > .Amount Then
                    ' Posts only the portion this contract covers.
                    row.id_amt = FormatNumber(.Amount, 2)

                    ' With ShowTaxRates off, quantity and unit price are stored as 0 and only the
                    ' amount is kept.
                    If My.Settings.ShowTaxRates Then
                        row.id_qty = qty
                        row.id_upr = upr
                    Else
                        row.id_qty = 0
                        row.id_upr = 0
                    End If

                    ' Prepay lines carry the contract number, type "PP", tran code 9 and tran type
                    ' "R" in place of the values chosen on the form.
                    row.id_contract = .ContractNumber
                    row.id_ctype = "PP"
                    row.id_trancode = 9
                    row.id_trantype = "R"
                    row.id_paytype = ""
                    row.id_term = ComboTerm.SelectedValue
                    ' An empty LocSalesTax setting falls back to the location typed on the form.
                    If My.Settings.LocSalesTax = Nothing Then
                        row.id_loc = TextLocation.Text
                    Else
                        row.id_loc = My.Settings.LocSalesTax
                    End If
                    row.id_discount = 0
                    row.id_tank = 0
                    row.id_driver = TextDriver.Text
                    row.id_full = 0
                    row.id_lat = 0
                    row.id_long = 0

                    ' isDateChange is form state; unless it is set, the entry date is today rather
                    ' than the invoice date.
                    If Not isDateChange Then
                        row.id_idate = Now.ToShortDateString
                    Else
                        row.id_idate = DateTimeInv.Value.ToShortDateString
                    End If
                    row.id_tax = 1

                    ' The sales GL is replaced by itemGL only when the row has a tax code of type
                    ' "Q", EnergyReplaceTaxGL is on, and EnergySpecialUseTaxItem is set and
                    ' differs from this item.
                    If Not row.Isid_taxcodeNull AndAlso Tax_codesTableAdapter.TaxCodeType(row.id_taxcode) = "Q" Then
                        If My.Settings.EnergyReplaceTaxGL = True Then
                            If My.Settings.EnergySpecialUseTaxItem <> Nothing And item <> My.Settings.EnergySpecialUseTaxItem Then
                                row.id_salesgl = itemGL
                            End If
                        End If
                    End If

                    ' The row goes into the local table and is saved at once, before the contract
                    ' is changed, so each line is committed on its own.
                    Data.invoice_detail.Rows.Add(row)
                    id.Update(row)

                    ' Every saved line adds its amount to the form's itotal and takes the next
                    ' sequence number.
                    itotal += row.id_amt
                    seq += 1

                    ' This line uses up the whole contract.
                    contractRow.cm_amtbalance = 0

                    ' Nothing assigned to an Integer is 0, so the next dialog again starts with no
                    ' contract.
                    deposit = Nothing

                    Contract_masterTableAdapter.Update(contractRow)

                    ' Carries the uncovered remainder into the next pass; e.g. 150 - 100 leaves
                    ' 50.
                    amt = amt - .Amount
                    LookupContractdialog.Dispose()
                    ' Disposed here because the jump skips the Dispose after End With.
                    GoTo ReDo

                Else
                    ' amount is less than prepay balance
                    row.id_amt = FormatNumber(amt, 2)

                    ' Same field setup as the branch above, but the amount posted is the whole
                    ' remainder.
                    If My.Settings.ShowTaxRates Then
                        row.id_qty = qty
                        row.id_upr = upr
                    Else
                        row.id_qty = 0
                        row.id_upr = 0
                    End If

                    row.id_contract = .ContractNumber
                    row.id_ctype = "PP"
                    row.id_trancode = 9
                    row.id_trantype = "R"
                    row.id_paytype = ""
                    row.id_term = ComboTerm.SelectedValue
                    If My.Settings.LocSalesTax = Nothing Then
                        row.id_loc = TextLocation.Text
                    Else
                        row.id_loc = My.Settings.LocSalesTax
                    End If
                    row.id_discount = 0
                    row.id_tank = 0
                    row.id_driver = TextDriver.Text
                    row.id_full = 0
                    row.id_lat = 0
                    row.id_long = 0

                    If Not isDateChange Then
                        row.id_idate = Now.ToShortDateString
                    Else
                        row.id_idate = DateTimeInv.Value.ToShortDateString
                    End If
                    row.id_tax = 1

                    If Not row.Isid_taxcodeNull Then
                        If Tax_codesTableAdapter.TaxCodeType(row.id_taxcode) = "Q" Then
                            If My.Settings.EnergyReplaceTaxGL = True Then
                                If My.Settings.EnergySpecialUseTaxItem <> Nothing And item <> My.Settings.EnergySpecialUseTaxItem Then
                                    row.id_salesgl = itemGL
                                End If
                            End If
                        End If
                    End If

                    Data.invoice_detail.Rows.Add(row)
                    id.Update(row)

                    itotal += row.id_amt
                    seq += 1

                    ' The contract keeps what this line did not use: a returned Amount of 80 and
                    ' amt of 50 leave 30.
                    contractRow.cm_amtbalance = .Amount - amt

                    Contract_masterTableAdapter.Update(contractRow)

                    ' Nothing is left to post, so control skips the regular-line block.
                    amt = 0
                    GoTo exit2
                End If
' Reached on cancel. Posts the remaining amt, which is the full tax if no contract was used or the
' leftover after earlier passes, as a normal line.
exit1:

                ' New regular item
                Dim row1 As data.invoice_detailRow = Data.invoice_detail.Newinvoice_detailRow
                row1.id_invoice = inv
                row1.id_account = acct
                row1.id_invdate = DateTimeInv.Value.ToShortDateString
                row1.id_duedate = DateTimeDue.Value.ToShortDateString
                row1.id_seq = seq
                row1.id_item = item
                If desc = Nothing Then
                    row1.id_desc = "TAX"
                Else
                    row1.id_desc = desc
                End If
                row1.id_amt = FormatNumber(amt, 2)

                If My.Settings.ShowTaxRates Then
                    row1.id_qty = qty
                    row1.id_upr = upr
                Else
                    row1.id_qty = 0
                    row1.id_upr = 0
                End If

                ' No contract link here: contract 0 and empty type. Tran code, tran type and pay
                ' type come from the form's combos, and pay type is empty when none is selected.
                row1.id_contract = 0
                row1.id_ctype = ""
                row1.id_trancode = ComboTranCode.SelectedValue
                row1.id_trantype = ComboTranType.SelectedValue
                If Not ComboPayType.SelectedIndex = -1 Then
                    row1.id_paytype = ComboPayType.SelectedValue
                Else
                    row1.id_paytype = ""
                End If
                row1.id_term = ComboTerm.SelectedValue
                If My.Settings.LocSalesTax = Nothing Then
                    row1.id_loc = TextLocation.Text
                Else
                    row1.id_loc = My.Settings.LocSalesTax
                End If
                row1.id_discount = 0
                row1.id_tank = 0
                row1.id_driver = TextDriver.Text
                row1.id_full = 0
                row1.id_lat = 0
                row1.id_long = 0

                If Not isDateChange Then
                    row1.id_idate = Now.ToShortDateString
                Else
                    row1.id_idate = DateTimeInv.Value.ToShortDateString
                End If
                row1.id_tax = 1

                ' Same GL replacement rule as on the prepay lines.
                If Not row1.Isid_taxcodeNull Then
                    If Tax_codesTableAdapter.TaxCodeType(row1.id_taxcode) = "Q" Then
                        If My.Settings.EnergyReplaceTaxGL = True Then
                            If My.Settings.EnergySpecialUseTaxItem <> Nothing And item <> My.Settings.EnergySpecialUseTaxItem Then
                                row1.id_salesgl = itemGL
                            End If
                        End If
                    End If
                End If

                Data.invoice_detail.Rows.Add(row1)
                id.Update(row1)

                itotal += row1.id_amt

                seq += 1
exit2:
            End With
            ' Disposes the dialog on both the cancel exit and the within-balance exit.
            LookupContractdialog.Dispose()

        Catch ex As Exception
            ' On any error the exception is shown and seq still advances, so a later line does not
            ' reuse a number that a partly saved row may already hold.
            ShowEx(ex, False, Nothing)
            seq += 1
        End Try

    End Sub

    ''' <summary>
    ''' Removes one line from the invoice table by its sequence number; the parameter hides the
    ''' form's seq field inside this method. For a prepay line the quantity is added back to the
    ''' contract's cm_balance before the row is deleted. The buttons and totals are then refreshed.
    ''' </summary>
    Private Sub DeleteItem(seq As Integer)

        Try
            ' Find uses the table's primary key. If no row has that key it returns Nothing, and
            ' the field access below throws into the catch.
            Dim row As DataRow = Invoice.Tables(0).Rows.Find(seq)

            ' A nonzero contract column marks a line drawn from a prepay contract.
            If row("contract") <> 0 Then
                ' prepay
                Dim qty As Double = row("qty")
                Dim deposit As Long = row("contract")
                Dim acct As Long = ComboAccount.SelectedValue

                ' The balance is restored only when contract rows are loaded. The key is the
                ' account selected in ComboAccount plus the line's contract number.
                If Not Data.contract_master.Rows.Count = 0 Then

                    Dim row1 As data.contract_masterRow = Data.contract_master.Rows.Find(New Object() {acct, deposit})
                    With row1
                        .cm_balance += qty
                    End With

                End If
            End If

            ' Deleted after the balance update so the row's values can still be read first.
            row.Delete()
            ' Both buttons stay enabled only while the table still has rows.
            ButtonDelete.Enabled = Invoice.Tables(0).Rows.Count <> 0
            ButtonComplete.Enabled = Invoice.Tables(0).Rows.Count <> 0

            ' Recalculates the invoice totals after the removal.
            CalcInvAmounts()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a space-separated list of the tax codes this account should not be charged, asking
    ''' the user wherever an exemption is marked to prompt. It returns an empty string when nothing
    ''' applies, for instance when no tax code is chosen, the no-tax box is checked or
    ''' AllowTaxExempt is off. It is declared without a type, so it returns Object.
    ''' </summary>
    Private Function ExemptionCodes()
        Dim str As String = Nothing

        If ComboTaxCode.SelectedValue <> Nothing And CheckNoTax.Checked = False And My.Settings.AllowTaxExempt Then
            ' Tax code rows are keyed by code and location. The sales-tax location is tried first
            ' and the general sales location second.
            Dim row As data.tax_codesRow = Data.tax_codes.Rows.Find(New Object() {ComboTaxCode.SelectedValue, My.Settings.LocSalesTax})
            If row Is Nothing Then
                row = Data.tax_codes.Rows.Find(New Object() {ComboTaxCode.SelectedValue, My.Settings.LocSales})
            End If

            If row IsNot Nothing Then
                ' The main code is checked only when its rate is nonzero. The component codes
                ' tc_code0 to tc_code9 below are each checked whenever they are non-empty,
                ' whatever the rate.
                If row.tc_rate <> 0 Then
                    ' Each account_exempt row with a matching code appends once. Duplicate
                    ' exemption rows, or a code repeated across components, therefore appear more
                    ' than once in the result.
                    For Each row1 As data.account_exemptRow In Data.account_exempt.Rows
                        If row.tc_code = row1.ae_taxcode Then
                            ' ae_prompt = 1 asks the user: No marks the code exempt, Yes charges
                            ' it. Any other prompt value marks it exempt without asking.
                            If row1.ae_prompt = 1 Then
                                If Not MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(row.tc_code, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    str = str & row1.ae_taxcode & " "
                                End If
                            Else
                                str = str & row1.ae_taxcode & " "
                            End If
                        End If
                    Next
                End If
                ' Same test as above for the first component code; the blocks for tc_code1 to
                ' tc_code9 repeat the pattern.
                If row.tc_code0 <> Nothing Then
                    For Each row1 As data.account_exemptRow In Data.account_exempt.Rows
                        If row.tc_code0 = row1.ae_taxcode Then
                            If row1.ae_prompt = 1 Then
                                If Not MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(row.tc_code0, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    str = str & row1.ae_taxcode & " "
                                End If
                            Else
                                str = str & row1.ae_taxcode & " "
                            End If
                        End If
                    Next
                End If
                If row.tc_code1 <> Nothing Then
                    For Each row1 As data.account_exemptRow In Data.account_exempt.Rows
                        If row.tc_code1 = row1.ae_taxcode Then
                            If row1.ae_prompt = 1 Then
                                If Not MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(row.tc_code1, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    str = str & row1.ae_taxcode & " "
                                End If
                            Else
                                str = str & row1.ae_taxcode & " "
                            End If
                        End If
                    Next
                End If
                If row.tc_code2 <> Nothing Then
                    For Each row1 As data.account_exemptRow In Data.account_exempt.Rows
                        If row.tc_code2 = row1.ae_taxcode Then
                            If row1.ae_prompt = 1 Then
                                If Not MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(row.tc_code2, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    str = str & row1.ae_taxcode & " "
                                End If
                            Else
                                str = str & row1.ae_taxcode & " "
                            End If
                        End If
                    Next
                End If
                If row.tc_code3 <> Nothing Then
                    For Each row1 As data.account_exemptRow In Data.account_exempt.Rows
                        If row.tc_code3 = row1.ae_taxcode Then
                            If row1.ae_prompt = 1 Then
                                If Not MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(row.tc_code3, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    str = str & row1.ae_taxcode & " "
                                End If
                            Else
                                str = str & row1.ae_taxcode & " "
                            End If
                        End If
                    Next
                End If
                If row.tc_code4 <> Nothing Then
                    For Each row1 As data.account_exemptRow In Data.account_exempt.Rows
                        If row.tc_code4 = row1.ae_taxcode Then
                            If row1.ae_prompt = 1 Then
                                If Not MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(row.tc_code4, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    str = str & row1.ae_taxcode & " "
                                End If
                            Else
                                str = str & row1.ae_taxcode & " "
                            End If
                        End If
                    Next
                End If
                If row.tc_code5 <> Nothing Then
                    For Each row1 As data.account_exemptRow In Data.account_exempt.Rows
                        If row.tc_code5 = row1.ae_taxcode Then
                            If row1.ae_prompt = 1 Then
                                If Not MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(row.tc_code5, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    str = str & row1.ae_taxcode & " "
                                End If
                            Else
                                str = str & row1.ae_taxcode & " "
                            End If
                        End If
                    Next
                End If
                If row.tc_code6 <> Nothing Then
                    For Each row1 As data.account_exemptRow In Data.account_exempt.Rows
                        If row.tc_code6 = row1.ae_taxcode Then
                            If row1.ae_prompt = 1 Then
                                If Not MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(row.tc_code6, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    str = str & row1.ae_taxcode & " "
                                End If
                            Else
                                str = str & row1.ae_taxcode & " "
                            End If
                        End If
                    Next
                End If
                If row.tc_code7 <> Nothing Then
                    For Each row1 As data.account_exemptRow In Data.account_exempt.Rows
                        If row.tc_code7 = row1.ae_taxcode Then
                            If row1.ae_prompt = 1 Then
                                If Not MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(row.tc_code7, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    str = str & row1.ae_taxcode & " "
                                End If
                            Else
                                str = str & row1.ae_taxcode & " "
                            End If
                        End If
                    Next
                End If
                If row.tc_code8 <> Nothing Then
                    For Each row1 As data.account_exemptRow In Data.account_exempt.Rows
                        If row.tc_code8 = row1.ae_taxcode Then
                            If row1.ae_prompt = 1 Then
                                If Not MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(row.tc_code8, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    str = str & row1.ae_taxcode & " "
                                End If
                            Else
                                str = str & row1.ae_taxcode & " "
                            End If
                        End If
                    Next
                End If
                If row.tc_code9 <> Nothing Then
                    For Each row1 As data.account_exemptRow In Data.account_exempt.Rows
                        If row.tc_code9 = row1.ae_taxcode Then
                            If row1.ae_prompt = 1 Then
                                If Not MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(row.tc_code9, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                                    str = str & row1.ae_taxcode & " "
                                End If
                            Else
                                str = str & row1.ae_taxcode & " "
                            End If
                        End If
                    Next
                End If
            End If

        End If

        ' Trim drops the trailing space; e.g. exempt "ST" followed by "CT" gives "ST CT".
        Return Trim(str)
    End Function

End Class
