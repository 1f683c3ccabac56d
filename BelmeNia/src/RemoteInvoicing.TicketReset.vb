' Resets the invoice entry form between tickets: ResetTicket clears the per-ticket fields and
' tables, re-enables the header through InvHeaderEnabled, and calls ResetItem to blank the
' line-item inputs before reapplying the default item. ResetSplits rebuilds the split table so the
' whole charge goes to the selected account. GetTaxCode picks a tax code for the current item,
' first by the entered location and then by the default location. It ticks the no-tax box when
' neither lookup finds one. Every routine passes its exceptions to ShowEx rather than letting them
' propagate.
Partial Public Class RemoteInvoicing
    Inherits System.Windows.Forms.Form

    Private Sub GetTaxCode()
        Try
            Dim s As String
            ' When the tank combo is disabled, 0 is passed as the tank argument in place of a
            ' selection.
            If ComboTank.Enabled Then
                s = TaxCode(ComboItem.SelectedValue, TextLocation.Text, ComboAccount.SelectedValue, ComboTank.SelectedValue)
            Else
                s = TaxCode(ComboItem.SelectedValue, TextLocation.Text, ComboAccount.SelectedValue, 0)
            End If
            ' VB string equality treats an empty string as equal to Nothing, so an empty result
            ' also triggers the fallback to the default invoice location.
            If s = Nothing Then
                If ComboTank.Enabled Then
                    s = TaxCode(ComboItem.SelectedValue, My.Settings.LocInv, ComboAccount.SelectedValue, ComboTank.SelectedValue)
                Else
                    s = TaxCode(ComboItem.SelectedValue, My.Settings.LocInv, ComboAccount.SelectedValue, 0)
                End If
            End If
            ' Or evaluates both operands. An empty tax_codes table forces no-tax even when a code
            ' was found, because there would be nothing for ComboTaxCode to select.
            If s = Nothing Or Me.Data.tax_codes.Rows.Count = 0 Then
                Me.CheckNoTax.Checked = True
            Else
                Me.CheckNoTax.Checked = False
                Me.ComboTaxCode.SelectedValue = s
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub InvHeaderEnabled(b As Boolean)
        Try
            ComboAccount.Enabled = b
            ButtonLookupAccount.Enabled = b
            ButtonBillToLookup.Enabled = b
            ComboTranCode.Enabled = b
            ComboTranType.Enabled = b
            ComboPayType.Enabled = b
            DateTimeInv.Enabled = b
            ComboTerm.Enabled = b
            DateTimeDue.Enabled = b
            TextLocation.Enabled = b
            ButtonLastAccount.Enabled = b
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ResetItem()
        Try
            ComboItem.Enabled = True
            CheckOverrideTank.Checked = My.Settings.EnergyOverrideTank
            ' With exactly one tank the only entry is preselected. With zero or two tanks the
            ' selection is cleared, for example SelectedIndex becomes -1.
            If ComboTank.Items.Count = 1 Then
                ComboTank.SelectedIndex = 0
            Else
                ComboTank.SelectedIndex = -1
            End If
            If My.Settings.EnergyOptionalPercent Then
                TextPercentFull.Text = My.Settings.EnergyDefaultPercent
            Else
                TextPercentFull.Text = Nothing
            End If
            ' These inputs are disabled even though their values were just set above.
            ComboTank.Enabled = False
            TextDriver.Enabled = False
            TextPercentFull.Enabled = False
            TextQTY.Text = Nothing
            ComboUPR.SelectedIndex = -1
            ComboUPR.Text = Nothing
            TextAMT.Text = "$0.00"
            ComboItem.SelectedIndex = -1
            ComboItem.Text = Nothing
            CheckNoteLine.Checked = False
            ComboDiscounts.SelectedIndex = -1
            DiscountList.ClearSelection()
            ' Each discount row's check cell is cleared, not just the grid selection.
            For Each r As DataGridViewRow In DiscountList.Rows
                r.Cells("dl_checked").Value = False
            Next
            CheckDeposit.Checked = False
            CheckNoTax.Enabled = True
            ErrPro.Clear()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ResetSplits()
        Try
            ComboSplitGroups.SelectedIndex = -1
            ' With no account selected, split_detail is left untouched.
            If ComboAccount.SelectedIndex >= 0 Then
                Invoice.Tables("split_detail").Clear()
                Dim row As DataRow = Invoice.Tables("split_detail").NewRow
                With row
                    .Item("sd_account") = ComboAccount.SelectedValue
                    .Item("sd_name") = Account_masterTableAdapter.LookupName(ComboAccount.SelectedValue)
                    ' The single row takes the full 100 percent at sequence 0. For a 250.00
                    ' charge, the selected account carries all 250.00.
                    .Item("sd_percent") = 100
                    .Item("sd_seq") = 0
                    .Item("sd_ddcno") = ComboAccount.SelectedValue
                    Invoice.Tables("split_detail").Rows.Add(row)
                End With
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ResetTicket()
        Try
            ' bReset stays True for the whole reset, and the Finally block clears it even after an
            ' error.
            bReset = True
            sAcctAction = Nothing
            _ItemAdd = False
            a = Nothing
            invseq = 1
            billthru = 0      'Last Date Billed
            headerprinted = False
            isPrepay = False
            isConsumptive = False
            If My.Settings.EnergyFuelSurchargeItem <> Nothing Then
                addSurcharge = True
            End If
            ' The detail and split tables are emptied before the header controls change, so the
            ' old ticket's lines do not remain under a new account.
            Invoice.Tables("invoice_detail").Clear()
            Invoice.Tables("split_detail").Clear()
            Me.Data.tank_master.Rows.Clear()
            isDateChange = False
            ' This enables ComboPayType along with the other header controls. It is disabled again
            ' further down, so that later line must stay after this call.
            InvHeaderEnabled(True)
            ComboAccount.SelectedIndex = -1
            ComboBillTo.SelectedIndex = -1
            ComboAccount.Enabled = True
            Me.TextAccount.SendToBack()
            tankContract = Nothing
            TextLastDelivery.Text = Nothing
            TextLastGallons.Text = Nothing
            TextDeliveryType.Text = Nothing
            TextPeakDays.Text = Nothing
            TextNonPeakDays.Text = Nothing
            TrancodesBindingSource.Filter = Nothing
            CheckDeliveryDocument.Checked = False
            CheckDeliveryDocument.Enabled = True
            ' ResetItem blanks ComboItem, so the default energy item is applied after it, not
            ' before.
            ResetItem()
            If My.Settings.EnergyItem <> Nothing Then
                ComboItem.SelectedValue = My.Settings.EnergyItem
            Else
                ComboItem.SelectedIndex = -1
            End If
            ' If no default item is configured, GetItemData receives whatever SelectedValue holds
            ' after the index was set to -1.
            GetItemData(ComboItem.SelectedValue, True)
            ComboTranCode.Enabled = True
            ComboTranCode.SelectedValue = 2
            ComboTranType.SelectedValue = "R"
            ComboUPR.SelectedIndex = -1
            ComboPayType.SelectedIndex = -1
            ComboPayType.Enabled = False
            DateTimeInv.Value = Date.Now
            ComboTerm.SelectedValue = My.Settings.TermCode
            ' The due date is derived only after the invoice date and term have been set just
            ' above.
            GetDueDate()
            CheckNoDiscounts.Checked = Not My.Settings.AllowDisc
            CheckSplit.Checked = False
            ' The cash-discount box is enabled only when the CashDiscount setting is not empty,
            ' and it always starts unchecked.
            CheckCashDiscount.Enabled = My.Settings.CashDiscount <> Nothing
            CheckCashDiscount.Checked = False
            TextComment1.Text = My.Settings.EnergyComment1
            TextComment2.Text = My.Settings.EnergyComment2
            TextComment3.Text = My.Settings.EnergyComment3
            TextTax.Text = "$ 0.00"
            TextTotal.Text = "$ 0.00"
            TextNet.Text = "$ 0.00"
            TextQuantity.Text = "0.00"
            ButtonTankCheck.Enabled = False
            ButtonTankEdit.Enabled = False
            ButtonAdd.Enabled = False
            ButtonDelete.Enabled = False
            ButtonComplete.Enabled = False
            CheckBill2.Checked = False
            TextAIAddress.Text = Nothing
            TextAIInfo.Text = Nothing
            TextLCMax1.Text = 0
            TextLCMax2.Text = 0
            TextCOD.Text = Nothing
            TextCOD.BackColor = Color.White
            iLat = 0
            iLong = 0
            ComboAccount.Focus()
            TabControl1.SelectedTab = TabPage1
            ' The label shows the next invoice number from settings, for example "Invoice # 1045"
            ' when InvoiceNext is 1045.
            LabelInvoice.Text = String.Format("Invoice # {0}", My.Settings.InvoiceNext)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' The account combo is re-enabled here even if an earlier step threw, so the form
            ' stays usable.
            ComboAccount.Enabled = True
            bReset = False
        End Try
    End Sub

End Class
