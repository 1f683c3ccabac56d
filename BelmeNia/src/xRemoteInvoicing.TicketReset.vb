' Returns the invoicing form to a blank state between tickets and between line items, and looks up
' the price type chosen in the unit price combo. ResetTicket is the full reset: it sets bReset,
' clears the per-ticket flags and the invoice, split, contract, tank and tax-on-tax tables, and
' calls ResetItem partway through. It then restores header defaults from My.Settings, so some of
' ResetItem's control settings are overwritten afterwards. ResetItem alone clears just the
' line-entry controls and the per-item flags. ResetSplits rebuilds split_detail as a single 100%
' row. Each reset routine passes any exception to ShowEx instead of rethrowing it.
Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans the loaded price levels in pl for the first row whose pi_display equals the trimmed
    ''' combo text and returns its pi_priceType. If nothing matches, including when pl has no rows,
    ''' it returns an empty string.
    ''' </summary>
    Private Function findPriceLevel() As String
        Dim newChoice As String = ComboUPR.Text.Trim
        Dim rtype As String = ""
        For Each row As DataRow In pl.Rows
            If row("pi_display") = newChoice Then
                rtype = CStr(row("pi_priceType"))
                Exit For
            End If
        Next
        Return rtype
    End Function

#Region "Ticket"

    ''' <summary>
    ''' Clears only the line-item part of the form, leaving the header and the split_detail rows in
    ''' place, so it can run between items of one ticket.
    ''' </summary>
    Private Sub ResetItem()
        Try
            ComboItem.Enabled = True
            _ItemAdd = False
            _itemChange = False
            _itemAutoSet = False
            _meteredProduct = False
            _lastItemHasTank = False
            ' Emptying pl and clearing priceLevelsLoaded makes the next item load its own price
            ' levels instead of matching against the previous item's list.
            If pl IsNot Nothing Then pl.Rows.Clear()
            priceLevelsLoaded = False
            CheckOverrideTank.Checked = My.Settings.EnergyOverrideTank
            ' A lone tank is picked automatically; with zero or several tanks nothing is selected.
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
            'check if item added for split invoice; if so, need to add fee to new item.
            If split_detail.Rows.Count > 1 Then
                If My.Settings.EnergyFuelSurchargeItem <> Nothing Then addSurcharge = True
            End If
            ComboTank.Enabled = False
            TextDriver.Enabled = False
            TextPercentFull.Enabled = False
            TextQTY.Text = Nothing
            ComboUPR.SelectedIndex = -1
            ComboUPR.Text = Nothing
            TextAMT.Text = "$0.00"
            TextQTY.Text = ""
            _beginPercent = 0
            ComboItem.SelectedIndex = -1
            ComboItem.Text = Nothing
            CheckNoteLine.Checked = False
            ComboDiscounts.SelectedIndex = -1
            _callUPR = 0
            ' While _splitLoop is set, the checked discounts stay as they are, so they apply to
            ' every pass of the split; otherwise every row's dl_checked is cleared.
            If Not _splitLoop Then
                DiscountList.ClearSelection()
                For Each row As DataGridViewRow In DiscountList.Rows
                    row.Cells("dl_checked").Value = False
                Next
            End If
            CheckDeposit.Checked = False
            ComboTaxCode.SelectedIndex = -1
            CheckNoTax.Enabled = True
            ' The contract lookup account follows the bill-to account when there is one, else the
            ' main account.
            If HasBillTo Then
                _contractAcct = CType(ComboBillTo.SelectedValue, Long)
            Else
                _contractAcct = CType(ComboAccount.SelectedValue, Long)
            End If
            ErrPro.Clear()
            ButtonAdd.Enabled = True
            ' With tax-on-tax enabled, Delete is turned off after each item reset; otherwise its
            ' state is left unchanged.
            If My.Settings.EnergyCalcTaxOnTax Then
                ButtonDelete.Enabled = False
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds split_detail as exactly one row carrying 100% at sequence 0. It returns without
    ''' touching the table when no account is selected, so existing splits survive that case.
    ''' </summary>
    Private Sub ResetSplits()
        Try
            ComboSplitGroups.SelectedIndex = -1
            If ComboAccount.SelectedIndex < 0 Then Exit Sub
            Invoice.Tables("split_detail").Clear()
            Dim sr As DataRow = Invoice.Tables("split_detail").NewRow()
            ' The account-only branch runs only when there is no bill-to and no ticket reset is in
            ' progress. Otherwise the row is billed to the selected bill-to, falling back to the
            ' main account when the bill-to combo has no selection. In both branches sd_ddcno is
            ' the main account.
            If Not HasBillTo And (bReset = False) Then
                sr("sd_account") = ComboAccount.SelectedValue
                sr("sd_name") = Account_masterTableAdapter.LookupName(CInt(ComboAccount.SelectedValue))
                sr("sd_percent") = 100
                sr("sd_seq") = 0
                sr("sd_ddcno") = ComboAccount.SelectedValue
            Else
                If ComboBillTo.SelectedIndex <> -1 Then
                    sr("sd_account") = ComboBillTo.SelectedValue
                    sr("sd_name") = Account_masterTableAdapter.LookupName(CInt(ComboBillTo.SelectedValue))
                Else
                    sr("sd_account") = ComboAccount.SelectedValue
                    sr("sd_name") = Account_masterTableAdapter.LookupName(CInt(ComboAccount.SelectedValue))
                End If
                sr("sd_percent") = 100
                sr("sd_seq") = 0
                sr("sd_ddcno") = ComboAccount.SelectedValue
            End If
            Invoice.Tables("split_detail").Rows.Add(sr)
            sr = Nothing
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Clears everything for a new ticket. pendingTicket only decides whether the next invoice
    ''' number is passed to UpdateNextInvoice first.
    ''' </summary>
    Private Sub ResetTicket(Optional ByVal pendingTicket As Boolean = False)
        Try
            ' The invoice date picker is limited to a window from seven days before today to seven
            ' days after.
            DateTimeInv.MaxDate = Today.AddDays(7)
            DateTimeInv.MinDate = Today.AddDays(-7)
            LabelInvoice.Text = ""
            bReset = True
            sAcctAction = Nothing
            _lastTranType = Nothing
            _budgetOverride = False
            _tankAutoSet = False
            _callTankSeq = 0
            _itemAutoSet = False
            _ItemAdd = False
            _itemChange = False
            _termSetByTank = False
            _isRunOut = False
            _splitLoop = False
            _meteredProduct = False
            _callUPR = 0
            _meterBlock = Nothing
            _checkNumber = 0
            ComboTaxCode.SelectedIndex = -1
            _driverPulled = False
            _callDate = 0
            _callTime = 0
            _payTypeSet = False
            _contractMessageShown = False
            _splitsmsgshown = False
            _codMessage = Nothing
            _lastItemHasTank = False
            _tankPONumber = ""
            _tankPOSet = False
            _tankDiscSet = False
            _tankDisc = 0
            _isTransfer = False
            _foundPPContract = False
            _driverCancelledDeliveryFee = False
            _deliveryFeeAdded = False
            _ccFeeItem = ""
            If _callDiscountSet Then
                ComboDiscounts.Enabled = True
                TextQTY.Text = ""
            End If
            _callDiscountSet = False
            _callBillTo = False
            _callBillToSet = False
            If My.Settings.EnergyOptionalPercent Then
                TextPercentFull.Text = My.Settings.EnergyDefaultPercent
            Else
                TextPercentFull.Text = Nothing
            End If
            priceLevelsLoaded = False
            _prevItem = ""
            _startEcountClicked = False
            a = Nothing
            TextContracts.Text = Nothing
            TextTankInfo.Text = Nothing
            invseq = 1
            PaytypesBindingSource.Filter = Nothing
            billthru = 0
            _beginPercent = 0
            headerprinted = False
            isPrepay = False
            isConsumptive = False
            _tankIsBudget = False
            _roaMode = False
            _overrideTranChange = False
            'check if item added for split invoice; if so, need to add fee to new item.
            If My.Settings.EnergyFuelSurchargeItem <> Nothing Then addSurcharge = True
            _billToSet = False
            _budgetToOverride = False
            Invoice.Tables("invoice_detail").Clear()
            Invoice.Tables("split_detail").Clear()
            Invoice.Tables("used_contracts").Clear()
            Data.tank_master.Rows.Clear()
            isDateChange = False
            _overrideCOD = False
            InvHeaderEnabled(True)
            ComboAccount.SelectedIndex = -1
            ComboBillTo.SelectedIndex = -1
            ComboAccount.Enabled = True
            TextAccount.SendToBack()
            tankContract = Nothing
            taxontax_data.Rows.Clear()

            If My.Settings.EnableMidcom Then
                If My.Settings.MidcomInterface <> "eCount" Then
                    ButtonMidcomEnd.Enabled = True
                Else
                    ButtonECountEnd.Enabled = True
                End If
            End If
            If My.Settings.EnableLC Then
                ButtonLCStop1.Enabled = True
                ButtonLCStop2.Enabled = True
            End If
            TextLastDelivery.Text = Nothing
            TextLastGallons.Text = Nothing
            TextDeliveryType.Text = Nothing
            TextPeakDays.Text = Nothing
            TextNonPeakDays.Text = Nothing
            TrancodesBindingSource.Filter = Nothing
            TextMidcomMaxGals.Text = Nothing
            TextARMemo.Text = Nothing
            CheckDeliveryDocument.Checked = False
            CheckDeliveryDocument.Enabled = True
            ' ResetItem runs after the tables are cleared and bReset is set. Several controls it
            ' sets are overwritten below: ButtonAdd and ButtonDelete are disabled, ComboUPR is
            ' cleared again, and _contractAcct is zeroed.
            ResetItem()
            ' A configured default item is selected and its data is loaded through GetItemData at
            ' once, so the new ticket starts with that item ready.
            If My.Settings.EnergyItem <> Nothing Then
                ComboItem.SelectedValue = My.Settings.EnergyItem
                GetItemData(CStr(ComboItem.SelectedValue), True)
            Else
                ComboItem.SelectedIndex = -1
            End If
            ComboTranCode.Enabled = True
            ComboTranCode.SelectedValue = 2
            ComboTranType.SelectedValue = "R"
            ComboPayType.SelectedIndex = -1
            ' Clearing the price's text above leaves Mono's combo on the price of the item the list
            ' chose while it filled; the next item would take that price as its own.
            ComboUPR.SelectedIndex = -1
            ComboTaxCode.SelectedIndex = -1
            ComboPayType.Enabled = False
            DateTimeInv.Value = DateTime.Now
            'term
            ComboTerm.SelectedValue = My.Settings.TermCode
            GetDueDate()
            CheckNoDiscounts.Checked = Not My.Settings.AllowDisc
            CheckSplit.Checked = False
            ' Cash discount can only be ticked when a CashDiscount setting exists.
            CheckCashDiscount.Enabled = (My.Settings.CashDiscount <> Nothing)
            CheckCashDiscount.Checked = False
            TextComment1.Text = My.Settings.EnergyComment1
            TextComment2.Text = My.Settings.EnergyComment2
            TextComment3.Text = My.Settings.EnergyComment3
            POReq = False
            TextPORequired.Text = ""
            PO = Nothing
            If My.Settings.hideOverrideTank Then CheckOverrideTank.Visible = False

            TextTax.Text = "$ 0.00"
            TextTotal.Text = "$ 0.00"
            TextNet.Text = "$ 0.00"
            TextQuantity.Text = "0.0"

            TextQTY.ReadOnly = False
            ButtonTankCheck.Enabled = False
            ButtonTankEdit.Enabled = False
            ButtonAdd.Enabled = False
            ButtonDelete.Enabled = False
            ButtonComplete.Enabled = False
            CheckBill2.Checked = False
            isSplitInvoice = False
            TextAIAddress.Text = Nothing
            TextAIInfo.Text = Nothing
            TextLCMax1.Text = 0
            TextLCMax2.Text = 0
            TextCOD.Text = Nothing
            TextCOD.BackColor = Color.White
            iLat = 0
            iLong = 0
            ttamt = 0
            ttqty = 0
            PanelCustInfo.Visible = False

            'clear additional tank info
            TextTankMemo.Text = ""
            TextTankMemo.BackColor = Control.DefaultBackColor
            ComboPfullAcct.SelectedIndex = -1
            ComboPfullTank.SelectedIndex = -1
            TextPfullPercent.Text = ""

            TabControl1.SelectedTab = TabPage1
            TabControl2.SelectedIndex = 0
            'data reset issue
            Contract_masterTableAdapter.ClearBeforeFill = True
            _contractAcct = 0
            ' For a pending ticket, UpdateNextInvoice is called only while the stored next number
            ' still equals _prevInv. The label is written afterwards, so it shows the number as it
            ' stands after that call.
            If pendingTicket Then
                If My.Settings.InvoiceNext = _prevInv Then UpdateNextInvoice(CInt(_prevInv), False)
            End If
            LabelInvoice.Text = String.Format("Invoice # {0}", My.Settings.InvoiceNext)
            _startEcountClicked = False
            CheckOverrideTank.Checked = My.Settings.EnergyOverrideTank
            CheckNoTax.Checked = False
            _importPending = False

            ButtoneCountStatus.Visible = False
            ' The tran code list is unfiltered earlier in this method and filtered here, at the
            ' end, to leave out codes 9 and 4.
            TrancodesBindingSource.Filter = " tc_code not in (9,4)"
            ' Discounts are unchecked here whatever _splitLoop was before the reset, because
            ' _splitLoop has already been cleared above.
            For Each row As DataGridViewRow In DiscountList.Rows
                row.Cells("dl_checked").Value = False
            Next
            ComboAccount.Focus()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' Runs even after an error, so the account combo is usable again and the handlers that
            ' skip a reset run again.
            ComboAccount.Enabled = True
            bReset = False
        End Try
    End Sub
#End Region

End Class
