' Fills a settings form from stored application settings and invoice-range records, and keeps
' dependent controls enabled or visible as checkboxes and text boxes change. On load, the form
' places itself and fills the discount lines table. It then calls LoadSettings with bIsLoading
' raised, and finally shows or hides controls based on product flags. Assigning values in
' LoadSettings fires the change handlers, so the dependent enabled, visible and uppercase states
' follow the loaded values. Invoice and delivery number ranges come from the first invoice_ranges
' row of type "I" or "D", or from stored settings when no such row exists.
Partial Public Class EnergySettings
    Inherits System.Windows.Forms.Form

    Private Sub CheckEpson_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEpson.CheckedChanged
        ' The device button can be used only while its port is enabled. CheckedChanged fires only
        ' when the value actually changes, so an assignment that keeps the current state does not
        ' rerun this.
        ButtonEpson.Enabled = CheckEpson.Checked
    End Sub

    Private Sub CheckFarmPlanAutoSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckFarmPlanAutoSelect.CheckedChanged
        ' Turning this on refills the pay type from the stored setting, which discards anything
        ' typed. Turning it off keeps the text but locks the box.
        If CheckFarmPlanAutoSelect.Checked = True Then
            TextFarmPlanPayType.Enabled = True
            ' Setting Text raises TextFarmPlanPayType_TextChanged, which uppercases the stored
            ' value.
            TextFarmPlanPayType.Text = My.MySettings.Default.EnergyFarmPlanPtype
        Else
            TextFarmPlanPayType.Enabled = False
        End If
    End Sub

    Private Sub CheckGPS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckGPS.CheckedChanged
        ButtonGPS.Enabled = CheckGPS.Checked
    End Sub

    Private Sub CheckLC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckLC.CheckedChanged
        ButtonLC.Enabled = CheckLC.Checked
    End Sub

    Private Sub CheckMidcom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMidcom.CheckedChanged
        ButtonMidcom.Enabled = CheckMidcom.Checked
    End Sub

    Private Sub CheckNeptune_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckNeptune.CheckedChanged
        ButtonNeptune.Enabled = CheckNeptune.Checked
    End Sub

    Private Sub CheckNIPC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckNIPC.CheckedChanged, CheckDriverDownloadCalls.CheckedChanged, CheckDispatchManager.CheckedChanged
        ' Three checkboxes share this handler, but only CheckNIPC decides the frequency box's
        ' state. Toggling the other two just reapplies it.
        TextUpdateFrequency.Enabled = CheckNIPC.Checked
    End Sub

    Private Sub CheckOptionalPercent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckOptionalPercent.CheckedChanged
        TextDefaultPercFull.Enabled = CheckOptionalPercent.Checked
    End Sub

    Private Sub CheckReplaceTaxGL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckReplaceTaxGL.CheckedChanged
        ' The special-use tax item box, its label and its lookup button are hidden together rather
        ' than disabled.
        TextSpecialUseTax.Visible = CheckReplaceTaxGL.Checked
        labelSpecialUseTax.Visible = CheckReplaceTaxGL.Checked
        ButtonLookupItem.Visible = CheckReplaceTaxGL.Checked
    End Sub

    Private Sub CheckShowExciseTaxes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckShowExciseTaxes.CheckedChanged
        CheckReplaceTaxGL.Enabled = CheckShowExciseTaxes.Checked
        ' Clearing the replace-tax-GL box also raises CheckReplaceTaxGL_CheckedChanged, which
        ' hides the special-use tax controls.
        If Not CheckShowExciseTaxes.Checked Then
            CheckReplaceTaxGL.Checked = False
        End If
    End Sub

    Private Sub DataGridDiscounts_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridDiscounts.DataBindingComplete
        Try
            ' Runs after every bind of the discount grid and fills each row's dl_desc from its
            ' dl_item code. An error on any row stops the loop, so the rows after it keep their
            ' old descriptions.
            For Each row As DataGridViewRow In DataGridDiscounts.Rows
                row.Cells("dl_desc").Value = Helpers.ItemDescription(CType(row.Cells("dl_item").Value, String), 0)
            Next

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub EnergySettings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Ctrl+H reveals the hide-account-info checkbox, and nothing here hides it again. A
            ' form gets KeyDown for keys typed into child controls only when KeyPreview is on.
            If e.Control Then
                If e.KeyCode = Keys.H Then
                    CheckHideAccountInfo.Visible = True
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub EnergySettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            'set location
            Me.Location = New Point(parentXposition, parentYposition - 50)
            ' The delete button is enabled only when at least one discount line was loaded.
            Discount_linesTableAdapter.Fill(Data.discount_lines)
            ButtonDiscountDelete.Enabled = (Data.discount_lines.Rows.Count <> 0)
            ' The flag is raised only for the duration of LoadSettings, while every control is
            ' assigned from settings.
            bIsLoading = True
            LoadSettings()
            bIsLoading = False


            ' The bill-to-on-fly checkbox is shown for AgVV8, agvv81 or AldeRiaVersion7. Otherwise
            ' its visibility is left as designed.
            If My.MySettings.Default.AgVV8 Or My.MySettings.Default.agvv81 Then
                CheckBillToOnFly.Visible = True
            ElseIf My.MySettings.Default.AldeRiaVersion7 Then
                CheckBillToOnFly.Visible = True
            End If

            ' The beginning-percent checkbox is shown only under agvv81.
            If My.MySettings.Default.agvv81 = False Then
                CheckBeginingPercent.Visible = False
            Else
                CheckBeginingPercent.Visible = True
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub TextCashDisc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextCashDisc.TextChanged
        ' The cash rate is editable only when a cash discount item is entered. VB string
        ' comparison treats vbNullString and "" as equal.
        TextCashRate.Enabled = (TextCashDisc.Text <> vbNullString)
    End Sub

    Private Sub TextDepositItem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDepositItem.TextChanged
        TextDepositRate.Enabled = (TextDepositItem.Text <> vbNullString)
        TextDepositTerm.Enabled = (TextDepositItem.Text <> vbNullString)
    End Sub

    Private Sub TextFarmPlanPayType_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextFarmPlanPayType.TextChanged
        ' Assigning Text moves the caret to the start of the box, so the caret is saved and
        ' restored to let typing continue in place.
        Dim caret As Integer = TextFarmPlanPayType.SelectionStart
        TextFarmPlanPayType.Text = TextFarmPlanPayType.Text.ToUpper
        TextFarmPlanPayType.SelectionStart = caret
    End Sub

    Private Sub TextSurchargeItem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextSurchargeItem.TextChanged
        TextSurchargeAmt.Enabled = (TextSurchargeItem.Text <> vbNullString)
    End Sub

    Private Sub LoadSettings()
        Dim s As My.MySettings = My.MySettings.Default

        ' Cleared first and then set again from EnergyTankforBudget in the Energy section.
        CheckBoxTankforBudget.Checked = False

        'Invoicing
        TextTermCode.Text = s.TermCode
        TextFirstDay.Text = s.FirstDay
        CheckTruckInInvoiceDetail.Checked = s.truckInInvoiceDetail
        Dim DeliveryMin, DeliveryMax As Integer
        Dim InvoiceMin, InvoiceMax As Integer
        Dim dataInvoice As Integer
        Dim dataDelivery As Integer

        Dim adapter As New dataTableAdapters.invoice_rangesTableAdapter
        Dim ir As New data.invoice_rangesDataTable
        ' Loads the delivery ticket ("D") ranges.
        adapter.Fill_Type(ir, "D")

        ' row starts as Nothing, so it stays Nothing when the query returns no rows.
        Dim row As data.invoice_rangesRow

        'Get delivery ticket range
        If ir.Rows.Count > 0 Then row = ir(0)

        ' A range row wins over the stored settings, and only its first row is used.
        If IsNothing(row) = False Then
            DeliveryMin = row.ir_start
            DeliveryMax = row.ir_end
            dataDelivery = row.ir_next
        Else
            DeliveryMin = s.DeliveryMin
            DeliveryMax = s.DeliveryMax
            dataDelivery = s.DeliveryNext
        End If

        'Lookup Invoice numbers based on register 
        adapter.Fill_Type(ir, "I")
        ' The reset is needed because row still holds the delivery row. Without it, an empty
        ' invoice query would reuse the delivery numbers as invoice numbers.
        row = Nothing
        If ir.Rows.Count > 0 Then row = ir(0)

        If IsNothing(row) = False Then
            InvoiceMin = row.ir_start
            InvoiceMax = row.ir_end
            dataInvoice = row.ir_next
        Else
            InvoiceMin = s.InvoiceMin
            InvoiceMax = s.InvoiceMax
            dataInvoice = s.InvoiceNext
        End If

        ' Integers become plain digit strings, e.g. 1500 becomes "1500".
        TextInvoice.Text = CType(dataInvoice, String)
        TextMinInvoice.Text = CType(InvoiceMin, String)
        TextMaxInvoice.Text = CType(InvoiceMax, String)
        TextMinDelivery.Text = CType(DeliveryMin, String)
        TextMaxDelivery.Text = CType(DeliveryMax, String)
        TextDelivery.Text = CType(dataDelivery, String)
        TextDefaultPriceLevel.Text = CType(s.EnergyDefaultPriceLevel, String)
        CheckShowTaxRates.Checked = s.ShowTaxRates
        CheckShowExciseTaxes.Checked = s.EnergySplitTax
        ' This is assigned after the excise checkbox. If excise taxes are off, this box is
        ' disabled but can still be loaded as checked, because setting Checked in code ignores
        ' Enabled.
        CheckReplaceTaxGL.Checked = s.EnergyReplaceTaxGL
        CheckCustomerExempt.Checked = s.AllowTaxExempt
        CheckTaxOnTax.Checked = s.EnergyCalcTaxOnTax
        CheckSyncTaxCodes.Checked = s.EnergySyncTaxCodes
        ' When this changes to True, the handler overwrites the pay type text with
        ' EnergyFarmPlanPtype.
        CheckFarmPlanAutoSelect.Checked = s.FarmPlanAutoSelect
        CheckCODOverride.Checked = s.EnergyOverrideCOD
        TextROAMessage.Text = s.ROAMessage

        TextEmergencyPhone.Text = s.EnergyEmergencyPhone


        'Energy
        CheckBoxTankforBudget.Checked = s.EnergyTankforBudget
        CheckBillToOnFly.Checked = s.EnergyAllowBillToOnFly
        CheckItemFromTank.Checked = s.ItemFromTank
        CheckEODPercent.Checked = s.EnergyEODPercent
        CheckTransferItems.Checked = s.InventoryTransferItems
        TextCapacity.Text = CType(s.EnergyTruckCapacity, String)
        CheckLockTaxes.Checked = s.lockTaxes
        TextTruck.Text = CType(s.EnergyTruck, String)
        TextDriver.Text = CType(s.EnergyDriver, String)
        TextDefaultItem.Text = CType(s.EnergyItem, String)
        TextFuelTypes.Text = CType(s.EnergyFuelTypes, String)
        ' Checked only when InitialProgram is exactly "Energy".
        CheckLoadEnergy.Checked = (s.InitialProgram = "Energy")
        CheckBoxLoadInsp.Checked = s.EnergyLoadVIR
        CheckBoxCustomVI.Checked = s.EnergyLoadEVIR
        CheckAllowVIRChanges.Checked = s.EnergyAllowVIRChange
        CheckOptionalPercent.Checked = s.EnergyOptionalPercent
        TextDefaultPercFull.Text = CType(s.EnergyDefaultPercent, String)
        CheckOverrideTank.Checked = s.EnergyOverrideTank
        TextConsumptiveTerm.Text = s.EnergyConsumptiveTermCode
        TextFilterGroups.Text = s.filterGroup
        'End Energy

        CheckAllowTankCheck.Checked = s.EnergyAllowTankCheck
        CheckAllowTankEdit.Checked = s.EnergyAllowTankEdit
        CheckAllowVoid.Checked = s.EnergyAllowVoid
        CheckPrompZeroUPR.Checked = s.EnergyPromptZeroPrice

        TextEnergyCopies.Text = CType(s.EnergyPrintCopies, String)
        ' The two radios are set to opposite values, so exactly one of them is selected.
        RadioEnergyPrintPrompt.Checked = Not s.EnergyPrintDefault
        RadioEnergyPrintDefault.Checked = s.EnergyPrintDefault
        CheckExtraDOT.Checked = s.ExtraDOT
        CheckSplitsMessage.Checked = s.splitsMessage

        'Contracts
        CheckDiscounts.Checked = s.AllowDisc
        CheckBookingDiscounts.Checked = s.AllowBKDisc
        CheckPrepayDiscounts.Checked = s.AllowPPDisc
        CheckCapContracts.Checked = s.EnergyCapContracts
        CheckEnforceContractExp.Checked = s.EnforceContractExp
        CheckEnforceContractItem.Checked = s.EnforceContractItem
        CheckNoItemReplace.Checked = s.EnergyNoItemReplace
        CheckAllowTaxDiscounts.Checked = s.AllowTaxDiscounts
        CheckPriceLevelAsDiscount.Checked = s.EnergyPriceLevelIsDiscount
        CheckBoxContractOnInv.Checked = s.ContractOnInv
        CheckBoxPrintPOLine.Checked = s.PrintPOLine
        ChekcOpenPriced.Checked = s.TaxOpenPriced
        CheckMember.Checked = s.ShowMember
        CheckBoxSurchargeTax.Checked = s.FuelSurchargeTax
        CheckAllowPriceLevelChanges.Checked = s.AllowPriceLevelChanges
        CheckMoneyDownNoTerm.Checked = s.MoneyDownNoTerm
        CheckXoverDiscounts.Checked = s.DiscountXover
        CheckDiscountsInvokeTaxCode.Checked = s.DiscountsInvokingItemTax
        ' Assigning the item raises TextSurchargeItem_TextChanged, which enables the amount box
        ' only when an item is present.
        TextSurchargeItem.Text = s.EnergyFuelSurchargeItem
        ' Shown with four decimals, e.g. 1.5 becomes "1.5000".
        TextSurchargeAmt.Text = FormatNumber(s.EnergyFuelSurchargeAmount, 4)
        ' The stored value is used directly as a list position. A value outside the combo's items
        ' throws, which ends loading in the Load handler's catch.
        ComboSurchargeTax.SelectedIndex = s.EnergyFuelSurchargeTax
        ' Raises the deposit handler, so the rate and term boxes are enabled only when a deposit
        ' item is set.
        TextDepositItem.Text = s.DepositItem
        TextDepositRate.Text = CType(s.DepositRate, String)
        TextDepositTerm.Text = CType(s.DepositTerm, String)
        TextCashDisc.Text = s.CashDiscount
        TextCashRate.Text = CType(s.CashDiscountPercent, String)
        'End Contracts

        'Miscellaneous
        CheckPORequirements.Checked = s.EnforcePORequirements
        CheckHideTankOverride.Checked = s.hideOverrideTank
        CheckitemDescOnContracts.Checked = s.itemDescOnContracts
        CheckSkipTransfer.Checked = s.skipTransferAccounts
        CheckHideAccountInfo.Checked = s.HideAccountInfo
        CheckHideDelivered.Checked = s.hideDelivered
        TextSpecialUseTax.Text = s.EnergySpecialUseTaxItem

        CheckSplitTaxOnTax.Checked = s.splitTaxOnTax
        CheckSplitTankDesc.Checked = s.EnergySplitTankInfo
        CheckUseContractPrice.Checked = s.forceContractPrice
        CheckOpenTankDeliveryDoc.Checked = s.leaveTankOpenOnDeliveryDocs
        CheckOverLimit.Checked = s.showCustomerOverLimit
        CheckSniffTest.Checked = s.sniffTest
        CheckBeginingPercent.Checked = s.requireBeginPercent
        'End Miscellaneous

        'Ports
        CheckGPS.Checked = s.EnableGPS
        CheckLC.Checked = s.EnableLC
        CheckMidcom.Checked = s.EnableMidcom
        CheckEMH.Checked = s.EnableEMH
        CheckEpson.Checked = s.EnableEpson
        CheckIthaca.Checked = s.EnableIthaca
        'End Ports


        'remote
        CheckNIPC.Checked = s.OfficeNIPC
        TextUpdateFrequency.Text = CType(s.OfficeUpdateFreq, String)
        ' Both of these checkboxes also raise the shared NIPC handler.
        CheckDriverDownloadCalls.Checked = s.EnergySynchCalls
        CheckDispatchManager.Checked = s.EnergyDispatchManger
        CheckEnergyBatch.Checked = s.EnergyShowKeepFull
        CheckAutoUpdateFuelCalls.Checked = s.EnergyAutoUpdateFuelCalls
        CheckEmailDriverSetting.Checked = s.OfficeEmailDriver
        TextSMTPPassword.Text = s.EnergySMTPPassword
        TextSMTPServer.Text = s.EnergySMTPServer
        TextSMTPUsername.Text = s.EnergySMTPUsername
        ' A port of 0 is treated as unset and shown as 25, the standard SMTP port.
        If s.EnergySMTPPort <> 0 Then
            TextSMTPPort.Text = CType(s.EnergySMTPPort, String)
        Else
            TextSMTPPort.Text = CType(25, String)
        End If

        CheckSMTPUseSSL.Checked = s.EnergySMTPSSL
        TextEmailFromAddress.Text = s.emailFromAddress
        CheckEnableNucomm.Checked = s.EnableNucomm
        TextNucommFolder.Text = s.NucommFolder
        CheckVertrax.Checked = s.VertraxInUse
        CheckOver90.Checked = s.ShowOver90
        ' Any nonzero DispatchDefaultDays checks this box, but the number of days shown comes from
        ' the separate DispatchNumberofDays setting.
        CheckDispatchDays.Checked = (s.DispatchDefaultDays <> 0)
        TextDispatchDays.Text = CType(s.DispatchNumberofDays, String)
        'End remote

        'Invoicing Comments
        TextCom1.Text = s.EnergyComment1
        TextCom2.Text = s.EnergyComment2
        TextCom3.Text = s.EnergyComment3
        TextCom4.Text = s.EnergyComment4
        TextCom5.Text = s.EnergyComment5
        TextCom6.Text = s.EnergyComment6
        TextCom7.Text = s.EnergyComment7
        TextCom8.Text = s.EnergyComment8
        'End Invoicing Comments

        CheckFilterMap.Checked = s.MapFilter
        TextGasCheckTerms.Text = s.GasCheckTerms
        CheckVertraxInvoices.Checked = s.VertraxInvoice
        CheckSplits.Checked = s.UseSplits

        CheckNeptune.Checked = s.EnableNeptune


        ' The dispatch manager forces the keep-full batch box on, overriding the
        ' EnergyShowKeepFull value loaded above.
        If CheckDispatchManager.Checked Then
            CheckEnergyBatch.Checked = True
        End If
        CheckPassGallons.Checked = s.passGallonsToDriver

        CheckEmailEOD.Checked = s.EODEmailReports
        TextEODSubject.Text = s.EODEmailSubject
        TextEODEmailTo.Text = s.EODEmailTo
        TextInspectionReportsEmail.Text = s.inspectionReportEmailAddress
        CheckEmailCustomerOnUpload.Checked = s.emailCustomerCall

        CheckFastDI.Checked = s.fasterDI
        TextDeliveryFeeAmount.Text = s.DeliveryFeeAmt
        TextDeliveryFeeItem.Text = s.DeliveryFeeItem
        TextDeliveryFeeThreshold.Text = s.DeliveryFeeThreshold
        CheckDeliveryFeePrompt.Checked = s.PromptForDeliveryFee
        ' This clears only the local reference. My.MySettings.Default itself is unchanged.
        s = Nothing
        'End Loading
    End Sub
End Class
