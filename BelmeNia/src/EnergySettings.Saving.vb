' Collects the energy program's options from this form, checks the numeric boxes, and writes the
' values to My.Settings, the invoice_ranges table and the discount_lines table. Each numeric text
' box has a Validated handler that clears and then sets its ErrorProvider message. SaveSettings
' makes those handlers run by moving focus through the boxes, and it saves only when no box still
' carries an error. ExportDiscounts and ImportDiscounts move discount_lines rows to and from a
' comma-separated text file. The remaining handlers enable or disable dependent controls, or open
' helper dialogs; the printer dialog writes its choices straight into My.Settings.
Imports BelmeNia.dataTableAdapters
Partial Public Class EnergySettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These three fields hold helpers handed in by the caller through the write-only properties
    ''' below, so outside code can set them but never read them back.
    ''' </summary>
    Dim Err As Helpers.ErrorWriter
    Dim Settings As Helpers.Settings
    Dim ProcLog As Helpers.ProcessLog

    Public WriteOnly Property ErrorWriter() As Helpers.ErrorWriter
        Set(value As Helpers.ErrorWriter)
            Err = value
        End Set
    End Property

    Public WriteOnly Property MySettings() As Helpers.Settings
        Set(value As Helpers.Settings)
            Settings = value
        End Set
    End Property

    Public WriteOnly Property ProcessLog() As Helpers.ProcessLog
        Set(value As Helpers.ProcessLog)
            ProcLog = value
        End Set
    End Property

    Private Sub SaveSettings()

        Dim SaveOK As Boolean = True
        Dim s As My.MySettings

        ' All error marks are cleared first, so a message left on a box that can no longer be
        ' validated (for example one now disabled) cannot block the save.
        ErrPro.Clear()

        ' Each Focus call moves focus away from the previous control, which runs that control's
        ' Validated handler. Ending on ButtonOK is what validates TextUpdateFrequency, the last
        ' box. A box that cannot take focus (disabled or hidden) is skipped, and because of the
        ' Clear above it carries no error.
        TextCapacity.Focus()
        TextCashRate.Focus()
        TextDefaultPercFull.Focus()
        TextSurchargeAmt.Focus()
        TextDepositRate.Focus()
        TextDepositTerm.Focus()
        TextDriver.Focus()
        TextEnergyCopies.Focus()
        TextFirstDay.Focus()
        TextInvoice.Focus()
        TextMaxInvoice.Focus()
        TextMinInvoice.Focus()
        TextDelivery.Focus()
        TextMaxDelivery.Focus()
        TextMinDelivery.Focus()
        TextTermCode.Focus()
        TextTruck.Focus()
        TextUpdateFrequency.Focus()
        ButtonOK.Focus()

        With ErrPro

            ' GetError returns an empty string when a control has no error, and VB treats Nothing
            ' as equal to "", so each test is true only for a real message. One error anywhere is
            ' enough to cancel the whole save.
            If .GetError(TextCapacity) <> Nothing Or _
                .GetError(TextCashRate) <> Nothing Or _
                .GetError(TextDefaultPercFull) <> Nothing Or _
                .GetError(TextSurchargeAmt) <> Nothing Or _
                .GetError(TextDepositRate) <> Nothing Or _
                .GetError(TextDepositTerm) <> Nothing Or _
                .GetError(TextDriver) <> Nothing Or _
                .GetError(TextEnergyCopies) <> Nothing Or _
                .GetError(TextFirstDay) <> Nothing Or _
                .GetError(TextInvoice) <> Nothing Or _
                .GetError(TextMaxInvoice) <> Nothing Or _
                .GetError(TextMinInvoice) <> Nothing Or _
                .GetError(TextDelivery) <> Nothing Or _
                .GetError(TextMaxDelivery) <> Nothing Or _
                .GetError(TextMinDelivery) <> Nothing Or _
                .GetError(TextTermCode) <> Nothing Or _
                .GetError(TextTruck) <> Nothing Or _
                .GetError(TextUpdateFrequency) <> Nothing Then
                SaveOK = False

            End If
        End With

        ' Nothing is written unless every validated box passed, so My.Settings and the database
        ' are never partly updated by a rejected save.
        If SaveOK Then

            'save the settings

            s = My.Settings
            s.TermCode = TextTermCode.Text
            s.FirstDay = TextFirstDay.Text
            s.truckInInvoiceDetail = CheckTruckInInvoiceDetail.Checked
            s.InvoiceNext = TextInvoice.Text
            s.InvoiceMin = TextMinInvoice.Text
            s.InvoiceMax = TextMaxInvoice.Text
            s.DeliveryNext = TextDelivery.Text
            s.DeliveryMin = TextMinDelivery.Text
            s.DeliveryMax = TextMaxDelivery.Text

            ' invoice_ranges is kept at one row per type, "D" for delivery numbers and "I" for
            ' invoice numbers. Fill_Type loads the rows of one type. The first row is overwritten,
            ' or a new row is built when the type has none yet.
            Dim ir As New invoice_rangesTableAdapter
            Dim d As New data.invoice_rangesDataTable
            Dim r As data.invoice_rangesRow
            Dim newRow As Boolean = False

            ir.Fill_Type(d, "D")
            If d.Rows.Count > 0 Then
                r = d(0)
            Else
                r = d.Newinvoice_rangesRow
                newRow = True
            End If

            ' ir_type is assigned even on an existing row so that a freshly created row gets its
            ' type before it is stored.
            r.ir_type = "D"
            r.ir_start = TextMinDelivery.Text
            r.ir_end = TextMaxDelivery.Text
            r.ir_next = TextDelivery.Text

            ' A row made by Newinvoice_rangesRow stays detached until it is added, and Update
            ' ignores detached rows, so skipping this would lose a first-time range.
            If newRow Then d.Rows.Add(r)

            ir.Update(d)

            ' The row and flag are reset so the invoice pass decides new versus existing on its
            ' own. The delivery row has already been sent by Update, so it carries no pending
            ' change into the second Update.
            r = Nothing
            newRow = False

            ir.Fill_Type(d, "I")

            If d.Rows.Count > 0 Then
                r = d(0)
            Else
                r = d.Newinvoice_rangesRow
                newRow = True
            End If

            r.ir_type = "I"
            r.ir_start = TextMinInvoice.Text
            r.ir_end = TextMaxInvoice.Text
            r.ir_next = TextInvoice.Text

            If newRow Then d.Rows.Add(r)

            ir.Update(d)


            s.EnergyDefaultPriceLevel = TextDefaultPriceLevel.Text
            s.ShowTaxRates = CheckShowTaxRates.Checked
            s.EnergySplitTax = CheckShowExciseTaxes.Checked
            s.EnergyReplaceTaxGL = CheckReplaceTaxGL.Checked
            s.AllowTaxExempt = CheckCustomerExempt.Checked
            s.EnergyCalcTaxOnTax = CheckTaxOnTax.Checked
            s.EnergySyncTaxCodes = CheckSyncTaxCodes.Checked
            s.FarmPlanAutoSelect = CheckFarmPlanAutoSelect.Checked
            s.EnergyOverrideCOD = CheckCODOverride.Checked
            s.ROAMessage = TextROAMessage.Text
            s.EnergyEmergencyPhone = TextEmergencyPhone.Text
            s.EnergyTankforBudget = CheckBoxTankforBudget.Checked
            s.EnergyAllowBillToOnFly = CheckBillToOnFly.Checked
            s.ItemFromTank = CheckItemFromTank.Checked
            s.EnergyEODPercent = CheckEODPercent.Checked
            s.InventoryTransferItems = CheckTransferItems.Checked


            ' A disabled box is skipped, so the setting keeps its previous value. Its Validated
            ' handler sets its text to 0 so it never shows an error.
            If TextCapacity.Enabled Then
                s.EnergyTruckCapacity = TextCapacity.Text
            End If
            s.EnergyTruck = TextTruck.Text
            s.EnergyDriver = TextDriver.Text
            s.EnergyItem = TextDefaultItem.Text
            s.EnergyFuelTypes = TextFuelTypes.Text
            ' InitialProgram is either "Energy" or Nothing; there is no other value for this form
            ' to store.
            If CheckLoadEnergy.Checked Then
                s.InitialProgram = "Energy"
            Else
                s.InitialProgram = Nothing
            End If
            s.EnergyLoadVIR = CheckBoxLoadInsp.Checked
            s.EnergyLoadEVIR = CheckBoxCustomVI.Checked
            s.EnergyAllowVIRChange = CheckAllowVIRChanges.Checked
            s.EnergyOptionalPercent = CheckOptionalPercent.Checked
            If TextDefaultPercFull.Enabled Then
                s.EnergyDefaultPercent = TextDefaultPercFull.Text
            End If
            s.EnergyOverrideTank = CheckOverrideTank.Checked
            s.EnergyConsumptiveTermCode = TextConsumptiveTerm.Text
            s.filterGroup = TextFilterGroups.Text
            s.EnergyAllowTankCheck = CheckAllowTankCheck.Checked
            s.EnergyAllowTankEdit = CheckAllowTankEdit.Checked
            s.EnergyAllowVoid = CheckAllowVoid.Checked
            s.ExtraDOT = CheckExtraDOT.Checked
            s.splitsMessage = CheckSplitsMessage.Checked
            s.EnergyPromptZeroPrice = CheckPrompZeroUPR.Checked
            s.EnergyPrintCopies = TextEnergyCopies.Text
            ' These are two radio buttons. If neither is checked, EnergyPrintDefault keeps its old
            ' value.
            If RadioEnergyPrintPrompt.Checked Then s.EnergyPrintDefault = False
            If RadioEnergyPrintDefault.Checked Then s.EnergyPrintDefault = True
            s.showCustomerOverLimit = CheckOverLimit.Checked
            s.AllowDisc = CheckDiscounts.Checked
            s.AllowBKDisc = CheckBookingDiscounts.Checked
            s.AllowPPDisc = CheckPrepayDiscounts.Checked
            s.EnergyCapContracts = CheckCapContracts.Checked
            s.EnforceContractExp = CheckEnforceContractExp.Checked
            s.EnforceContractItem = CheckEnforceContractItem.Checked
            s.EnergyNoItemReplace = CheckNoItemReplace.Checked
            s.AllowTaxDiscounts = CheckAllowTaxDiscounts.Checked
            s.EnergyPriceLevelIsDiscount = CheckPriceLevelAsDiscount.Checked
            s.ContractOnInv = CheckBoxContractOnInv.Checked
            s.PrintPOLine = CheckBoxPrintPOLine.Checked
            s.TaxOpenPriced = ChekcOpenPriced.Checked
            s.ShowMember = CheckMember.Checked
            s.FuelSurchargeTax = CheckBoxSurchargeTax.Checked
            s.EnforcePORequirements = CheckPORequirements.Checked
            s.AllowPriceLevelChanges = CheckAllowPriceLevelChanges.Checked
            s.MoneyDownNoTerm = CheckMoneyDownNoTerm.Checked
            s.hideDelivered = CheckHideDelivered.Checked
            s.lockTaxes = CheckLockTaxes.Checked
            s.DiscountXover = CheckXoverDiscounts.Checked
            s.DiscountsInvokingItemTax = CheckDiscountsInvokeTaxCode.Checked
            s.EnergyFuelSurchargeItem = TextSurchargeItem.Text
            If TextSurchargeAmt.Enabled Then
                s.EnergyFuelSurchargeAmount = TextSurchargeAmt.Text
            End If
            ' The combo's position is stored, not its text, so reordering the combo items changes
            ' what saved values mean. If nothing is selected, -1 is stored.
            s.EnergyFuelSurchargeTax = ComboSurchargeTax.SelectedIndex
            s.EnergySplitTankInfo = CheckSplitTankDesc.Checked
            s.forceContractPrice = CheckUseContractPrice.Checked
            s.DepositItem = TextDepositItem.Text
            If TextDepositRate.Enabled Then
                s.DepositRate = TextDepositRate.Text
            End If
            If TextDepositTerm.Enabled Then
                s.DepositTerm = TextDepositTerm.Text
            End If
            s.CashDiscount = TextCashDisc.Text
            If TextCashRate.Enabled Then
                s.CashDiscountPercent = TextCashRate.Text
            End If
            s.hideOverrideTank = CheckHideTankOverride.Checked
            s.itemDescOnContracts = CheckitemDescOnContracts.Checked
            s.skipTransferAccounts = CheckSkipTransfer.Checked
            s.HideAccountInfo = CheckHideAccountInfo.Checked
            s.EnergySpecialUseTaxItem = TextSpecialUseTax.Text
            s.splitTaxOnTax = CheckSplitTaxOnTax.Checked
            s.leaveTankOpenOnDeliveryDocs = CheckOpenTankDeliveryDoc.Checked
            s.sniffTest = CheckSniffTest.Checked
            s.requireBeginPercent = CheckBeginingPercent.Checked
            s.EnableGPS = CheckGPS.Checked
            s.EnableLC = CheckLC.Checked
            s.EnableMidcom = CheckMidcom.Checked
            s.EnableEMH = CheckEMH.Checked
            s.EnableEpson = CheckEpson.Checked
            s.EnableIthaca = CheckIthaca.Checked
            s.VertraxInUse = CheckVertrax.Checked
            s.EnableNeptune = CheckNeptune.Checked

            ' The printer chosen through ButtonSelectPrinter is cleared whenever the Ithaca option
            ' is off, so a stale printer name does not remain set.
            If Not CheckIthaca.Checked Then s.ThermalPrinter = ""


            s.OfficeNIPC = CheckNIPC.Checked
            If TextUpdateFrequency.Enabled Then
                s.OfficeUpdateFreq = TextUpdateFrequency.Text
            End If
            s.EnergySynchCalls = CheckDriverDownloadCalls.Checked
            s.EnergyDispatchManger = CheckDispatchManager.Checked

            ' Turning on the dispatch manager also ticks the batch box on screen before its value
            ' is stored, so EnergyShowKeepFull is always True whenever EnergyDispatchManger is
            ' True.
            If CheckDispatchManager.Checked Then CheckEnergyBatch.Checked = True
            s.EnergyShowKeepFull = CheckEnergyBatch.Checked

            s.OfficeEmailDriver = CheckEmailDriverSetting.Checked
            s.EnergySMTPServer = TextSMTPServer.Text
            s.EnergySMTPPassword = TextSMTPPassword.Text
            s.EnergySMTPUsername = TextSMTPUsername.Text
            ' A blank or non-numeric port falls back to 25, the standard SMTP port, instead of
            ' failing the save.
            If IsNumeric(TextSMTPPort.Text) Then
                s.EnergySMTPPort = TextSMTPPort.Text
            Else
                s.EnergySMTPPort = 25
            End If


            s.EnergySMTPSSL = CheckSMTPUseSSL.Checked
            ' Only the from-address is trimmed; the other SMTP fields are stored exactly as typed.
            s.emailFromAddress = TextEmailFromAddress.Text.Trim
            s.EnergyAutoUpdateFuelCalls = CheckAutoUpdateFuelCalls.Checked
            s.EnableNucomm = CheckEnableNucomm.Checked
            s.NucommFolder = TextNucommFolder.Text

            s.EnergyFarmPlanPtype = TextFarmPlanPayType.Text
            s.ShowOver90 = CheckOver90.Checked

            s.EnergyComment1 = TextCom1.Text
            s.EnergyComment2 = TextCom2.Text
            s.EnergyComment3 = TextCom3.Text
            s.EnergyComment4 = TextCom4.Text
            s.EnergyComment5 = TextCom5.Text
            s.EnergyComment6 = TextCom6.Text
            s.EnergyComment7 = TextCom7.Text
            s.EnergyComment8 = TextCom8.Text

            s.DispatchNumberofDays = TextDispatchDays.Text
            s.DispatchDefaultDays = CheckDispatchDays.Checked


            s.MapFilter = CheckFilterMap.Checked
            s.GasCheckTerms = TextGasCheckTerms.Text
            s.VertraxInvoice = CheckVertraxInvoices.Checked

            s.UseSplits = CheckSplits.Checked
            s.passGallonsToDriver = CheckPassGallons.Checked

            s.EODEmailReports = CheckEmailEOD.Checked
            s.EODEmailSubject = TextEODSubject.Text
            s.EODEmailTo = TextEODEmailTo.Text

            s.inspectionReportEmailAddress = TextInspectionReportsEmail.Text
            s.emailCustomerCall = CheckEmailCustomerOnUpload.Checked

            s.fasterDI = CheckFastDI.Checked

            s.DeliveryFeeAmt = TextDeliveryFeeAmount.Text
            s.DeliveryFeeItem = TextDeliveryFeeItem.Text
            s.DeliveryFeeThreshold = TextDeliveryFeeThreshold.Text
            s.PromptForDeliveryFee = CheckDeliveryFeePrompt.Checked



            ' s only pointed at My.Settings. Save persists every value set above, and also any
            ' values the printer dialog put into My.Settings earlier.
            s = Nothing
            My.Settings.Save()
            ' Edits made to the discount lines on this form are written to the database only here,
            ' or by ExportDiscounts and ImportDiscounts.
            Discount_linesTableAdapter.Update(Data.discount_lines)

            ' Setting DialogResult closes the form when it is shown modally and tells the caller
            ' the save succeeded. It is left unset when validation fails, so the form stays open.
            DialogResult = Windows.Forms.DialogResult.OK

        End If


    End Sub

    ''' <summary>
    ''' Writes every discount line as "item,percent,rate,xover," with a trailing comma. For example,
    ''' a row with item A1, percent 2, rate 0.05 and xover 100 becomes "A1,2,0.05,100,".
    ''' </summary>
    Private Sub ExportDiscounts()

        Dim SD As New SaveFileDialog
        Dim DiscountFileName As String

        ' Pending edits are saved before the dialog opens, because ReturnAll below reloads the
        ' table from the database and the file must match what is stored. This save happens even
        ' if the user then cancels.
        Discount_linesTableAdapter.Update(Data.discount_lines)

        With SD
            .DefaultExt = "txt"
            .Filter = "TXT files|*.txt"
            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            DiscountFileName = .FileName
        End With

        ' The False argument overwrites an existing file instead of appending to it.
        Dim F As New System.IO.StreamWriter(DiscountFileName, False)
        Dim dl As data.discount_linesRow

        ' The table is reloaded from the database, so the export reflects stored rows rather than
        ' only what the form had loaded.
        Discount_linesTableAdapter.ReturnAll(Data.Tables("discount_lines"))


        With F


            For Each dl In Data.Tables("discount_lines").Rows

                F.WriteLine(String.Format("{0},{1},{2},{3},", _
                                           dl.dl_item, dl.dl_percent, dl.dl_rate, dl.dl_xover))

            Next


            ' Flush and Close release the file; the written lines are not guaranteed to be on disk
            ' until this point.
            .Flush()
            .Close()

        End With

    End Sub

    ''' <summary>
    ''' Replaces every discount line with the contents of a text file in the layout ExportDiscounts
    ''' writes: item, percent, rate and xover, comma-separated.
    ''' </summary>
    Private Sub ImportDiscounts()

        Dim SD As New OpenFileDialog
        Dim DiscountFileName As String
        Dim block As String
        Dim fields() As String
        Dim percent As Double
        Dim item As String
        Dim rate As Double
        Dim xover As Double
        Dim dl As data.discount_linesRow

        With SD
            .DefaultExt = "txt"
            .Filter = "TXT files|*.txt"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                DiscountFileName = .FileName

                ' The file is opened before anything is deleted, so a file that cannot be opened
                ' leaves the existing discounts untouched.
                Using F As New System.IO.StreamReader(DiscountFileName)

                Dim d As data.discount_linesRow

                ' Select() returns a separate array of the rows, so deleting inside the loop does
                ' not disturb the iteration. The following Update removes the rows from the
                ' database at once, before any line of the file is read.
                For Each d In Data.discount_lines.Select()
                    d.Delete()
                Next
                Discount_linesTableAdapter.Update(Data.discount_lines)


                With F

                    While .EndOfStream = False

                        block = F.ReadLine

                        ' The trailing comma from an export yields a fifth empty field, which is
                        ' ignored. A line with fewer than four fields throws when indexed, and a
                        ' non-numeric percent, rate or xover throws when converted to Double.
                        ' Either failure happens after the database rows are already gone.
                        fields = Split(block, ",")

                        item = fields(0)
                        percent = fields(1)
                        rate = fields(2)
                        xover = fields(3)

                        ' NewRow returns a plain DataRow, which is converted implicitly to the
                        ' typed row so that the dl_ columns can be set.
                        dl = Data.discount_lines.NewRow
                        dl.dl_item = item
                        dl.dl_rate = rate
                        dl.dl_percent = percent
                        dl.dl_xover = xover
                        ' Imported rows are only added in memory. They reach the database through
                        ' the next discount_lines Update, in SaveSettings or ExportDiscounts.
                        Data.discount_lines.Rows.Add(dl)

                    End While

                    .Close()

                End With
                End Using

                ' The delete button is usable only while there is at least one discount line, so
                ' an empty file leaves it disabled.
                Me.ButtonDiscountDelete.Enabled = (Data.discount_lines.Rows.Count <> 0)

                MessageBox.Show("Discounts have been imported")

            End If

        End With

    End Sub

    ''' <summary>
    ''' The pattern shared by the enabled-dependent boxes: clear the old message, then require a
    ''' number only while the box is enabled. For a disabled box, the text is set to 0 so it can
    ''' never block SaveSettings, which skips it anyway.
    ''' </summary>
    Private Sub TextCapacity_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextCapacity.Validated
        ErrPro.SetError(TextCapacity, Nothing)
        If TextCapacity.Enabled Then
            If Not IsNumeric(TextCapacity.Text) Then

                ErrPro.SetError(TextCapacity, "Capacity is required and must be numeric")
            End If
        Else
            ' Assigning the number 0 to Text stores the string "0" by implicit conversion.
            TextCapacity.Text = 0
        End If
    End Sub

    Private Sub TextCashRate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextCashRate.Validated
        ErrPro.SetError(TextCashRate, Nothing)
        If TextCashRate.Enabled Then
            If Not IsNumeric(TextCashRate.Text) Then

                ErrPro.SetError(TextCashRate, "Cash rate is required and must be numeric.")
            End If
        Else
            TextCashRate.Text = 0
        End If
    End Sub

    Private Sub TextDefaultPercFull_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextDefaultPercFull.Validated
        ErrPro.SetError(TextDefaultPercFull, Nothing)
        If TextDefaultPercFull.Enabled Then
            If Not IsNumeric(TextDefaultPercFull.Text) Then

                ErrPro.SetError(TextDefaultPercFull, "Default percent full is reqired and must be a number.")
            End If
        Else
            TextDefaultPercFull.Text = 0
        End If
    End Sub

    Private Sub TextDepositRate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextDepositRate.Validated
        ErrPro.SetError(TextDepositRate, Nothing)
        If TextDepositRate.Enabled Then
            If Not IsNumeric(TextDepositRate.Text) Then

                ErrPro.SetError(TextDepositRate, "Deposit rate is required and must be numeric.")
            End If
        Else
            TextDepositRate.Text = 0
        End If
    End Sub

    Private Sub TextDepositTerm_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextDepositTerm.Validated
        ErrPro.SetError(TextDepositTerm, Nothing)
        If TextDepositTerm.Enabled Then
            If Not IsNumeric(TextDepositTerm.Text) Then

                ErrPro.SetError(TextDepositTerm, "Deposit term is required and must be numeric.")
            End If
        Else
            TextDepositTerm.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' The driver box has no enabled check, so it must always hold a number for the save to go
    ''' ahead.
    ''' </summary>
    Private Sub TextDriver_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextDriver.Validated
        ErrPro.SetError(TextDriver, Nothing)
        If Not IsNumeric(TextDriver.Text) Then

            ErrPro.SetError(TextDriver, "Driver is required and must be numeric.")
        End If
    End Sub

    ''' <summary>
    ''' Bad input here is corrected to 1 copy instead of being flagged, so this box never blocks a
    ''' save.
    ''' </summary>
    Private Sub TextEnergyCopies_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextEnergyCopies.Validated
        ErrPro.SetError(TextEnergyCopies, Nothing)
        If Not IsNumeric(TextEnergyCopies.Text) Then
            TextEnergyCopies.Text = 1

        End If
    End Sub

    ''' <summary>
    ''' Like the other numbering boxes below, this one is always required and is rejected only by
    ''' IsNumeric. No range or ordering between minimum, next and maximum is checked.
    ''' </summary>
    Private Sub TextFirstDay_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextFirstDay.Validated
        ErrPro.SetError(TextFirstDay, Nothing)
        If Not IsNumeric(TextFirstDay.Text) Then

            ErrPro.SetError(TextFirstDay, "Statement start day is required and must be numeric.")
        End If
    End Sub

    Private Sub TextInvoice_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextInvoice.Validated
        ErrPro.SetError(TextInvoice, Nothing)
        If Not IsNumeric(TextInvoice.Text) Then

            ErrPro.SetError(TextInvoice, "Next invoice number is required and must be numeric.")
        End If
    End Sub

    Private Sub TextMaxInvoice_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextMaxInvoice.Validated
        ErrPro.SetError(TextMaxInvoice, Nothing)
        If Not IsNumeric(TextMaxInvoice.Text) Then

            ErrPro.SetError(TextMaxInvoice, "Maximum invoice number is required and must be numeric.")
        End If
    End Sub

    Private Sub TextMinInvoice_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextMinInvoice.Validated
        ErrPro.SetError(TextMinInvoice, Nothing)
        If Not IsNumeric(TextMinInvoice.Text) Then

            ErrPro.SetError(TextMinInvoice, "Minimum invoice number is required and must be numeric.")
        End If
    End Sub

    Private Sub TextDelivery_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextDelivery.Validated
        ErrPro.SetError(TextDelivery, Nothing)
        If Not IsNumeric(TextDelivery.Text) Then

            ErrPro.SetError(TextDelivery, "Next delivery number is required and must be numeric.")
        End If
    End Sub

    Private Sub TextMaxDelivery_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextMaxDelivery.Validated
        ErrPro.SetError(TextMaxDelivery, Nothing)
        If Not IsNumeric(TextMaxDelivery.Text) Then

            ErrPro.SetError(TextMaxDelivery, "Maximum delivery number is required and must be numeric.")
        End If
    End Sub

    Private Sub TextMinDelivery_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextMinDelivery.Validated
        ErrPro.SetError(TextMinDelivery, Nothing)
        If Not IsNumeric(TextMinDelivery.Text) Then

            ErrPro.SetError(TextMinDelivery, "Minimum delivery number is required and must be numeric.")
        End If
    End Sub

    Private Sub TextSurchargeAmt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextSurchargeAmt.Validated
        ErrPro.SetError(TextSurchargeAmt, Nothing)
        If TextSurchargeAmt.Enabled Then
            If Not IsNumeric(TextSurchargeAmt.Text) Then

                ErrPro.SetError(TextSurchargeAmt, "Surcharge amount is required and must be numeric.")
            End If
        Else
            TextSurchargeAmt.Text = 0
        End If
    End Sub

    Private Sub TextTermCode_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextTermCode.Validated
        ErrPro.SetError(TextTermCode, Nothing)
        If Not IsNumeric(TextTermCode.Text) Then

            ErrPro.SetError(TextTermCode, "Term code is required and must be numeric.")
        End If
    End Sub


    Private Sub TextTruck_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextTruck.Validated
        ErrPro.SetError(TextTruck, Nothing)
        If Not IsNumeric(TextTruck.Text) Then

            ErrPro.SetError(TextTruck, "Truck is required and must be a number.")
        End If
    End Sub

    ''' <summary>
    ''' A non-numeric update frequency is quietly replaced with 300 rather than reported, so this
    ''' box never blocks a save.
    ''' </summary>
    Private Sub TextUpdateFrequency_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextUpdateFrequency.Validated
        ErrPro.SetError(TextUpdateFrequency, Nothing)
        If Not IsNumeric(TextUpdateFrequency.Text) Then
            TextUpdateFrequency.Text = 300
        End If
    End Sub

    ''' <summary>
    ''' The days box is editable only while the default-days option is ticked, but its text is saved
    ''' in either case.
    ''' </summary>
    Private Sub CheckDispatchDays_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckDispatchDays.CheckedChanged
        If CheckDispatchDays.Checked Then
            TextDispatchDays.Enabled = True
        Else
            TextDispatchDays.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The printer can be chosen only while the Ithaca option is ticked, which matches SaveSettings
    ''' clearing ThermalPrinter when it is not.
    ''' </summary>
    Private Sub CheckIthaca_CheckedChanged(sender As Object, e As EventArgs) Handles CheckIthaca.CheckedChanged
        Me.ButtonSelectPrinter.Enabled = Me.CheckIthaca.Checked
    End Sub

    ''' <summary>
    ''' The browser is preloaded with the current values. Printer and EOD are passed in only when a
    ''' thermal printer is already set, since an empty name compares equal to Nothing. On OK, the
    ''' choices go into My.Settings at once, whether or not this form is later saved.
    ''' </summary>
    Private Sub ButtonSelectPrinter_Click(sender As Object, e As EventArgs) Handles ButtonSelectPrinter.Click
        Dim f As New PrinterBrowser

        With f
            .MeterBlockLength = My.Settings.meterBlockLength
            If My.Settings.ThermalPrinter <> Nothing Then
                .Printer = My.Settings.ThermalPrinter
                .EOD = My.Settings.noEodToThermal
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                My.Settings.ThermalPrinter = .Printer
                My.Settings.meterBlockLength = .MeterBlockLength
                My.Settings.blaster = .Blaster
                My.Settings.noEodToThermal = .EOD
                My.Settings.omitPO = .OmitPOonThermal
            End If
        End With

    End Sub

    ''' <summary>
    ''' A modal dialog whose result is not read here; anything it changes is handled inside
    ''' EODReportSelection.
    ''' </summary>
    Private Sub ButtonEODReporting_Click(sender As Object, e As EventArgs) Handles ButtonEODReporting.Click
        Dim f As New EODReportSelection
        With f
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' The split option is usable only while tax-on-tax is ticked. SaveSettings still stores its
    ''' checked state either way.
    ''' </summary>
    Private Sub CheckTaxOnTax_CheckedChanged(sender As Object, e As EventArgs) Handles CheckTaxOnTax.CheckedChanged
        CheckSplitTaxOnTax.Enabled = CheckTaxOnTax.Checked
    End Sub

    Private Sub ButtonFavorite_Click(sender As Object, e As EventArgs) Handles ButtonFavorite.Click
        Dim f As New FavoriteItems
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' The invoicing button is enabled only while the Vertrax invoice option is ticked, so
    ''' VertraxInvoicing can be opened only in that state.
    ''' </summary>
    Private Sub CheckVertraxInvoices_CheckedChanged(sender As Object, e As EventArgs) Handles CheckVertraxInvoices.CheckedChanged
        ButtonVertraxInvoicing.Enabled = CheckVertraxInvoices.Checked
    End Sub

    Private Sub ButtonVertraxInvoicing_Click(sender As Object, e As EventArgs) Handles ButtonVertraxInvoicing.Click
        Dim f As New VertraxInvoicing
        f.ShowDialog()
    End Sub
End Class
