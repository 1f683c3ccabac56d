' Handlers for the remote invoicing form's buttons. They finish and number invoices, delete lines
' or void split tickets, and load a dispatched delivery or a looked-up account or item into the
' ticket. They also start, stop and read the eCount, LC and EMH meters and copy the metered amount
' into TextQTY. The handlers share the form's fields: the import flags (_importPending,
' _callImporting, _driverPulled), _meterBlock, lastLCMeter and the PO values. The meter buttons
' swap their own Start/Stop/End enabled states so that a meter is started before it is stopped or
' read.
#Region "Imports"

Imports EnergyHelpers
#End Region

Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form


#Region "Button Click"

    '####################################
    Private Sub ButtonComplete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonComplete.Click
        ' Checks run in a fixed order: PO prompt, location error, invoice date, split total, cash
        ' discount. Only after all of them pass is the invoice numbered and saved, so an early
        ' Exit Sub leaves nothing saved.
        Try
            ' The tank PO counts as valid only when it is not Nothing, is not blank after
            ' trimming, and trimming did not throw.
            Dim tankPOValid As Boolean = True
            If IsNothing(_tankPONumber) Then tankPOValid = False
            Try
                If Trim(_tankPONumber) = "" Then tankPOValid = False
            Catch ex As Exception
                tankPOValid = False
            End Try
            ' VB's And binds tighter than Or, so this reads (POReq And IsNothing(PO)) Or
            ' tankPOValid. A tank-supplied PO always opens the PO dialog, prefilled with the tank
            ' PO.
            If POReq And IsNothing(PO) Or tankPOValid Then
                With PONumber
                    If Trim(_tankPONumber) <> "" Then
                        .PONum = _tankPONumber
                    Else
                        .PONum = ""
                    End If

                    .SetFromTank = _tankPOSet

                    ' The dialog is modal, so PO is read back, trimmed, only after the user closes
                    ' it.
                    .ShowDialog()
                    PO = Trim(.PONum)
                End With
            End If

            ' Moving focus into TextLocation and back out lets any validation handlers on it run.
            ' The ErrPro error read below then matches the current text.
            TextLocation.Focus()
            ButtonComplete.Focus()

            With ErrPro
                If .GetError(TextLocation) <> Nothing Then
                    InvalidInput()
                    Exit Sub
                End If
            End With


            ' Unless the user changed the date, an invoice date left over from an earlier day is
            ' reset to today before saving.
            If Not isDateChange Then
                If DateTimeInv.Value.ToShortDateString <> DateTime.Now.ToShortDateString Then
                    DateTimeInv.Value = DateTime.Now.ToShortDateString
                End If
            End If

            ' VB compares the text with the number 100 numerically. For example, a total of
            ' "99.99" fails and stops the save with a message.
            If CheckSplit.Checked = True Then
                If TextSplitTotal.Text <> 100 Then
                    MessageBox.Show("The total split percentage must be equal to 100.  Please fix this and try again", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    Exit Sub
                End If
            End If

            If CheckCashDiscount.Checked = True Then
                ' The box is cleared before the line is added. If the save below fails and
                ' Complete is clicked again, the discount line is not added a second time.
                CheckCashDiscount.Checked = False
                Dim BTAccount As Int64
                BTAccount = ComboAccount.SelectedValue
                ' When a bill-to account is chosen and differs from the account, the discount
                ' line is billed to the bill-to account.
                If ComboBillTo.SelectedValue <> Nothing And ComboAccount.SelectedValue <> ComboBillTo.SelectedValue Then
                    BTAccount = ComboBillTo.SelectedValue
                End If
                ' With a total of 200 and a CashDiscountPercent of 2, the two amount arguments are
                ' 4 and -4, with -1 passed before them. The line uses the invoice's current
                ' transaction, dates, term and location.
                AddItem(My.Settings.CashDiscount, Helpers.ItemDescription(My.Settings.CashDiscount, ItemDescriptionType.InternalOnly), -1, CDbl(TextTotal.Text) * My.Settings.CashDiscountPercent / 100, CDbl(TextTotal.Text) * My.Settings.CashDiscountPercent / 100 * -1, 0, "", "", "", 0, ComboTranCode.SelectedValue, ComboTranType.SelectedValue, "", DateTimeInv.Value.ToShortDateString, DateTimeDue.Value.ToShortDateString, ComboTerm.SelectedValue, TextLocation.Text, 0, 0, 0, 0, False, 0, 0, 0, _
                    Helpers.GLNumber(My.Settings.CashDiscount), "", "", 0, BTAccount, "")


            End If

            ' Disabled before numbering so a second click cannot save a second invoice. The Catch
            ' turns it back on when anything fails.
            ButtonComplete.Enabled = False

            ' The completion time is captured once here, before SaveInvoice runs.
            _invoiceTimestamp = Now

            Dim rangeTable As New dataTableAdapters.invoice_rangesTableAdapter
            Dim rangeDT As New data.invoice_rangesDataTable

            ' Delivery documents draw their number from the "D" range and invoices from the "I"
            ' range. Each number comes from NextInvoiceNumber just before the save.
            If CheckDeliveryDocument.Checked Then
                SaveInvoice(rangeTable.NextInvoiceNumber("D").Value, ComboAccount.SelectedValue, DateTimeInv.Value.ToShortDateString, CheckDeliveryDocument.Checked)
            Else
                SaveInvoice(rangeTable.NextInvoiceNumber("I").Value, ComboAccount.SelectedValue, DateTimeInv.Value.ToShortDateString, CheckDeliveryDocument.Checked)
            End If

        Catch ex As Exception
            ' Re-enabling the button after the error lets the user correct the problem and
            ' complete again.
            Helpers.ShowEx(ex, False, Nothing)
            ButtonComplete.Enabled = True
        End Try

    End Sub


    '####################################
    Private Sub ButtonDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDelete.Click

        Try
            ' Acts only when exactly one grid row is selected; with none or several, nothing
            ' happens.
            If DataGridViewInvoice.SelectedRows.Count = 1 Then
                ' With more than one split row on a split invoice, the line is not deleted alone.
                ' After a Yes, the whole ticket is voided by invoice number, account and invoice
                ' date. Answering No changes nothing.
                If split_detail.Rows.Count > 1 Then
                    If isSplitInvoice Then
                        If MessageBox.Show("This is a split transaction. If you proceede any completed tickets will be voided. Do you wish to continue voiding this split tansaction?", "Split Transaction", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = Windows.Forms.DialogResult.Yes Then
                            Dim VoidITA As New dataTableAdapters.invoice_headerTableAdapter
                            ' The label reads "Invoice # " and the number.
                            VoidITA.VoidTicket_Inv_Acct_Date(LabelInvoice.Text.Replace("Invoice # ", ""), ComboAccount.SelectedValue, DateTimeInv.Value.ToShortDateString)
                        End If
                    Else
                        ' The first cell of the selected row is the key passed to DeleteItem.
                        DeleteItem(DataGridViewInvoice.SelectedRows(0).Cells(0).Value)
                    End If
                Else
                    DeleteItem(DataGridViewInvoice.SelectedRows(0).Cells(0).Value)
                End If
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' This runs even after an exception. Once the grid is empty, _ItemAdd goes back to
            ' False.
            If DataGridViewInvoice.RowCount = 0 Then
                _ItemAdd = False

            End If
        End Try


    End Sub


    '####################################
    Private Sub ButtonDeliveriesLookup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonDeliveriesLookup.Click

        Dim BillToNumber As Long

        ' The current ticket is cleared before the delivery dialog opens, so nothing from the last
        ' customer carries over into the imported call.
        ResetTicket(False)

        Dim deliveriesForm As New Deliveries
        With deliveriesForm

            .ShowDialog()

            If .DialogResult = Windows.Forms.DialogResult.OK Then
                ' _callImporting stays True while the call's values are copied into the form and
                ' is cleared near the end of the OK branch. _importPending and _driverPulled stay
                ' set after the import.
                _callImporting = True
                _importPending = True

                ' Tank, run-out and item flags are set only when the delivery names a tank. An
                ' item flag also needs a non-blank item number.
                If .TankNumber <> Nothing Then
                    _tankAutoSet = True
                    _callTankSeq = .TankNumber
                    _isRunOut = .RunOut

                    If Not IsNothing(.ItemNumber) Then
                        If .ItemNumber.Trim <> "" Then
                            _itemAutoSet = True
                        End If
                    End If
                End If

                _callUPR = .UnitPrice
                _overrideCOD = .CODOverride

                _callDate = .CallDate
                _callTime = .CallTime
                _callID = .CallId

                _callDiscount = .CallDiscount
                _callBillTo = .CallBillTo
                BillToNumber = .BillToAccount

                ' A blank PO from the call sets PO to Nothing. The Complete button tests for
                ' Nothing before prompting for a PO.
                If Trim(.poNumber) <> "" Then
                    PO = .poNumber
                Else
                    PO = Nothing
                End If

                ' The call's numbers are Long, the lists' Integer; Mono's lists select a value
                ' of their own type only.
                ComboAccount.SelectedValue = CInt(.AcctNumber)
                ' Customer details are loaded after the account is selected and before the tank
                ' is. The tank list is then set for that customer.
                GetCustomerinfo(.AcctNumber, False)
                ComboTank.SelectedValue = CInt(.TankNumber)

                If Not IsNothing(.ItemNumber) Then
                    If .ItemNumber.Trim <> "" Then
                        ComboItem.SelectedValue = .ItemNumber
                        'UNIT PRICE
                        If _callUPR <> 0 And ComboUPR.SelectedValue <> _callUPR Then
                            ComboUPR.SelectedValue = _callUPR
                        End If

                        _ItemAdd = False
                    End If
                End If

                'METER QTY
                If .MaxGallons = Nothing Then
                Else
                    If My.Settings.EnableLC = True Then
                        TextLCMax1.Text = .MaxGallons
                        TextLCMax2.Text = .MaxGallons
                    End If

                    If My.Settings.EnableMidcom Then
                        Select Case My.Settings.MidcomInterface
                            Case "MID:COM 8000", "Smartlink"
                                TextMidcomMaxGals.Text = .MaxGallons
                            Case "eCount"
                                TextECountMax.Text = .MaxGallons
                        End Select
                    End If
                End If

                _leakTestRequired = .LeakTest

                _callImporting = False
                _driverPulled = True
            End If

            TranCodes(a)

            ' A pay type on the call makes the ticket a receipt with tran code 1. If the list has
            ' no such pay type, SelectedValue stays Nothing, so the user is told and an error is
            ' put on the combo.
            If Trim(.Paytype) <> "" Then
                ComboTranType.SelectedValue = "R"
                ComboTranCode.SelectedValue = 1
                ComboPayType.SelectedValue = .Paytype

                If IsNothing(ComboPayType.SelectedValue) Then
                    MessageBox.Show(String.Format("The specified pay type: {0}, is not in your download, please select another pay type to continue", .Paytype), "Missing Pay Type", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ErrPro.SetError(ComboPayType, "The pay type you entered could not be found.")
                End If

                _payTypeSet = True
            End If

            ' A discount from the call is selected and locked so it cannot be changed on this
            ' ticket.
            If _callDiscount <> 0 Then
                ComboDiscounts.SelectedValue = _callDiscount
                ComboDiscounts.Enabled = False
                _callDiscountSet = True
            End If

            If _callBillTo = True Then
                CheckBill2.Checked = True
                ' The bill-to box is checked first, then the bill-to account is set as an Integer
                ' for the list.
                ComboBillTo.SelectedValue = CInt(BillToNumber)
            End If

        End With

    End Sub


    '####################################
    Private Sub ButtonECountConnect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonECountConnect.Click

        ' Any exception from enabling the interface is caught and nothing is shown.
        Try
            EnableECountInterface()

        Catch ex As Exception

        End Try

    End Sub


    '####################################
    Private Sub ButtonECountQuantity_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonECountQuantity.Click

        Try
            ' newComms chooses between the IntE and IntMS interfaces. In both, MidcomQtyType
            ' "Gross" copies the gross quantity, and any other value copies the net quantity.
            If Not newComms Then
                IntE.GetInfo(False)


                If My.Settings.MidcomQtyType = "Gross" Then
                    TextQTY.Text = IntE.QuantityGross
                Else
                    TextQTY.Text = IntE.QuantityNet
                End If

                'to avoid all the other stuff from the midcoms or really anything in the old function
                If My.Settings.eCountDeliveryValidation Then
                    ' With validation on, Add stays disabled unless the driver confirms the shown
                    ' quantity. For example, answering No to "Delivery QTY: 250" leaves Add off.
                    ButtonAdd.Enabled = False
                    If MessageBox.Show("Delivery QTY: " & TextQTY.Text.Trim, "Does Delivery QTY Match?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ButtonAdd.Enabled = True
                    End If
                Else
                    ButtonAdd.Enabled = True
                End If

            Else
                ' This path only fills TextQTY and leaves ButtonAdd's state as it was.
                IntMS.GetInfo(False)

                If My.Settings.MidcomQtyType = "Gross" Then
                    TextQTY.Text = IntMS.QuantityGross
                Else
                    TextQTY.Text = IntMS.QuantityNet
                End If
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub


    '####################################
    Private Sub ButtonECountStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonECountStart.Click

        Dim Ecountmeter As Integer
        Dim PumpSelected As Integer

        Try

            If Not newComms Then
                'Deal with opening port or using currently open port
                If My.Settings.MidcomInterface = "eCount" Then
                    EcountTimer.Start()
                End If

                ' Meter and pump numbers are the same, taken from the checked radio button. If
                ' neither is checked, both stay 0.
                If RadioMeter01.Checked = True Then
                    Ecountmeter = 1
                    PumpSelected = 1
                End If

                If RadioMeter02.Checked = True Then
                    Ecountmeter = 2
                    PumpSelected = 2
                End If

                ' A numeric max such as "300" is passed as 300 to preset the delivery. Blank or
                ' non-numeric text passes 0.
                If IsNumeric(TextECountMax.Text) Then
                    IntE.StartTicket(PumpSelected, Ecountmeter, Val(TextECountMax.Text))
                Else
                    IntE.StartTicket(PumpSelected, Ecountmeter, 0) 'don't set max
                End If


            Else
                'Deal with opening port or using currently open port
                If My.Settings.MidcomInterface = "eCount" Then
                    EcountTimer.Start()
                End If

                If RadioMeter01.Checked = True Then
                    Ecountmeter = 1
                    PumpSelected = 1
                End If

                If RadioMeter02.Checked = True Then
                    Ecountmeter = 2
                    PumpSelected = 2
                End If

                If IsNumeric(TextECountMax.Text) Then
                    IntMS.StartTicket(PumpSelected, Ecountmeter, Val(TextECountMax.Text))
                Else
                    IntMS.StartTicket(PumpSelected, Ecountmeter, 0) 'don't set max
                End If


            End If

            ' Start is disabled and End enabled so the ticket must be ended before another start.
            ButtonECountStart.Enabled = False
            ButtonECountEnd.Enabled = True

            'start gps monitoring
            If My.Settings.EnableGPS And Not gpsOpen Then
                GPS_Start()
            End If


        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' In Finally, so the flag is set even when starting the ticket threw.
            _startEcountClicked = True
        End Try


    End Sub


    '####################################
    Private Sub ButtonECountEnd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonECountEnd.Click

        Dim Ecountmeter As Integer
        Dim PumpSelected As Integer
        Try
            If Not newComms Then
                IntE.StopTicket()

                If My.Settings.MidcomInterface = "eCount" Then
                    EcountTimer.Stop()
                End If

                ' The meter number again comes from the checked radio button and stays 0 if
                ' neither is checked.
                If RadioMeter01.Checked = True Then
                    Ecountmeter = 1
                End If

                If RadioMeter02.Checked = True Then
                    Ecountmeter = 2
                End If

                ' GetMeterBlock is called only when sendEcountMeterBlockToiSeries is set.
                If My.Settings.sendEcountMeterBlockToiSeries Then
                    IntE.GetMeterBlock(Ecountmeter)
                End If

                'this presently presumes with this interface they don't have the ability to make split load tickets, so it just gets the meter block right now

                IntE.CurrentMeterBlock = _meterBlock
                ' The current _meterBlock is given to the interface before the interface's
                ' MeterBlock replaces it. Swapping these two lines would hand over the new block
                ' instead of the previous one.
                _meterBlock = IntE.MeterBlock
            Else
                IntMS.StopTicket()

                If My.Settings.MidcomInterface = "eCount" Then
                    EcountTimer.Stop()
                End If

                If RadioMeter01.Checked = True Then
                    PumpSelected = 1
                End If

                If RadioMeter02.Checked = True Then
                    PumpSelected = 2
                End If

                If My.Settings.sendEcountMeterBlockToiSeries Then
                    IntE.GetMeterBlock(PumpSelected)
                End If

                'this presently presumes with this interface they don't have the ability to make split load tickets, so it just gets the meter block right now

                IntMS.CurrentMeterBlock = _meterBlock
                _meterBlock = IntMS.MeterBlock


            End If

            ' The max is cleared so the next start does not reuse this delivery's preset.
            TextECountMax.Text = Nothing

            ButtonECountStart.Enabled = True
            ButtonECountEnd.Enabled = False
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' In Finally, so the beginning percent is requested even after a failed stop.
            If My.Settings.requireBeginPercent Then
                getBegPercentFull()
            End If
        End Try
    End Sub


    '####################################
    Private Sub ButtonEMH_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonEMH.Click

        ' Copies the EMH running gallons into the invoice quantity.
        TextQTY.Text = TextEMHGallons.Text

    End Sub


    '####################################
    Private Sub ButtonEMHStart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonEMHStart.Click

        ' Gallons restart at zero and Start stays disabled while EMHTimer runs.
        TextEMHGallons.Text = 0.0
        ButtonEMHStart.Enabled = False
        EMHTimer.Start()

    End Sub


    '####################################
    Private Sub ButtonEvenSplit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonEvenSplit.Click

        Try

            Dim total As Double
            ' Each split row gets 100 divided by the row count, rounded to 4 decimals. For three
            ' rows each gets 33.3333, a total of 99.9999.
            For Each row As DataRow In Invoice.Tables("split_detail").Rows
                row("sd_percent") = FormatNumber((100 / (Invoice.Tables("split_detail").Rows.Count)), 4)

                total += row("sd_percent")
            Next

            ' The rounding remainder goes to the first row. With three rows, 0.0001 is added
            ' there, giving 33.3334, so the splits add to 100.
            If total <> 100 Then
                Dim row1 As DataRow = Invoice.Tables("split_detail").Rows(0)
                row1("sd_percent") += 100 - total
            End If

            TotalSplits()


        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub


    '####################################
    Private Sub ButtonLastAccount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLastAccount.Click

        ' A lastCustomer of 0 means there is no earlier account to return to.
        If lastCustomer = 0 Then Exit Sub

        ResetTicket(False)
        ' Set as an Integer so the account list's values match, then the customer's details are
        ' loaded.
        ComboAccount.SelectedValue = CInt(lastCustomer)

        GetCustomerinfo(lastCustomer, False)

    End Sub

    '####################################
    Private Sub ButtonLCConnect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLCConnect.Click

        Try
            ' The connection is closed before reopening on meter 1, so a connect click always
            ' starts a fresh LC session.
            IntL.CloseConnection()

            IntL.OpenConnection(1, My.Settings.LCMeters)

            EnableLCInterface()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub


    '####################################
    Private Sub ButtonLCStart1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLCStart1.Click

        Try
            ButtonLCStart1.Enabled = False
            ButtonLCStop1.Enabled = True

            ' The older LC path presets the maximum through IntL.MagGal on the open connection.
            ' The newer path closes IntL while IntL2 presets, then reopens IntL.
            If Not My.Settings.EnergyNewLC Then
                If IsNumeric(TextLCMax1.Text) Then
                    IntL.MagGal(1, CDbl(TextLCMax1.Text), LCQtyType)
                End If
            Else
                IntL.CloseConnection()

                If IsNumeric(TextLCMax1.Text) Then
                    ' CInt rounds the preset to a whole number. For example, 150.6 becomes 151.
                    IntL2.PresetGallons(1, CInt(TextLCMax1.Text), LCQtyType)
                End If

                IntL.OpenConnection(1, My.Settings.LCMeters)
            End If

            ' The pump starts whether or not a max was set. lastLCMeter then records meter 1 as
            ' the last meter used.
            IntL.StartPump(1, 0)


            lastLCMeter = 1

            'start gps monitoring
            If My.Settings.EnableGPS And Not gpsOpen Then
                GPS_Start()
            End If

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try


    End Sub


    '####################################
    Private Sub ButtonLCStart2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLCStart2.Click

        Try

            ButtonLCStart2.Enabled = False
            ButtonLCStop2.Enabled = True

            ' Same preset order as meter 1. Under the newer LC setting, the connection reopens on
            ' meter 2 after IntL2 presets.
            If Not My.Settings.EnergyNewLC Then
                If IsNumeric(TextLCMax2.Text) Then
                    IntL.MagGal(2, CDbl(TextLCMax2.Text), LCQtyType)
                End If
            Else
                IntL.CloseConnection()

                If IsNumeric(TextLCMax2.Text) Then
                    IntL2.PresetGallons(2, CInt(TextLCMax2.Text), LCQtyType)
                End If

                IntL.OpenConnection(2, My.Settings.LCMeters)
            End If

            IntL.StartPump(2, 0)

            lastLCMeter = 2

            'start gps monitoring
            If My.Settings.EnableGPS And Not gpsOpen Then
                GPS_Start()
            End If

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub


    '####################################
    Private Sub ButtonLCStop1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLCStop1.Click

        Try


            ButtonLCStart1.Enabled = True
            ButtonLCStop1.Enabled = False

            ' The pump is stopped before the ticket is finished on meter 1.
            IntL.StopPump(1)

            IntL.FinishTicket(1)

            ButtonLCStart1.Enabled = True

            lastLCMeter = 1

            ' For the newer LC, LCRedo is given its activity and quantity type before Show.
            ' Showing it runs its load with those values, and it is then hidden at once.
            If My.Settings.EnergyNewLC Then
                Dim w As New LCRedo
                With w
                    .Activity = "Get Gallons"
                    .NorG = LCQtyType
                    .Show()
                    .Hide()
                End With
            End If

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' Runs in Finally, so the beginning percent is asked for whether the stop worked or
            ' failed.
            If My.Settings.requireBeginPercent Then
                getBegPercentFull()
            End If
        End Try

    End Sub


    '####################################
    Private Sub ButtonLCStop2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLCStop2.Click

        Try

            ButtonLCStart2.Enabled = True
            ButtonLCStop2.Enabled = False


            ' Under the newer LC, meter 1 is opened first. Any open connection is then closed, and
            ' the connection ends up on meter 2 before stopping and finishing.
            If My.Settings.EnergyNewLC Then
                IntL.OpenConnection(1, My.Settings.LCMeters)
            End If

            If IntL.Connected() Then
                IntL.CloseConnection()
            End If

            IntL.OpenConnection(2, My.Settings.LCMeters)

            IntL.StopPump(2)

            IntL.FinishTicket(2)

            ButtonLCStart2.Enabled = True

            lastLCMeter = 2

            ' Same LCRedo "Get Gallons" step as meter 1, here after meter 2 finishes.
            If My.Settings.EnergyNewLC Then
                Dim w As New LCRedo
                With w
                    .Activity = "Get Gallons"
                    .NorG = LCQtyType
                    .Show()
                    .Hide()
                End With
            End If


        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            If My.Settings.requireBeginPercent Then
                getBegPercentFull()
            End If
        End Try

    End Sub


    '####################################
    Private Sub ButtonLCUse1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLCUse1.Click

        Try
            ' The pump is stopped through IntL for the older LC and through IntL2 for the newer
            ' one, before the meter's quantity is copied.
            If Not My.Settings.EnergyNewLC Then
                IntL.StopPump(1)
            Else
                IntL2.StopPump(1)
            End If

            ' The meter's displayed quantity becomes the invoice quantity, and Start is enabled
            ' again for the next delivery.
            TextQTY.Text = TextLCQty1.Text

            ButtonLCStart1.Enabled = True

            lastLCMeter = 1

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub


    '####################################
    Private Sub ButtonLCUse2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLCUse2.Click

        Try

            ' Same as meter 1: stop through the interface the EnergyNewLC setting selects, then
            ' copy meter 2's quantity.
            If Not My.Settings.EnergyNewLC Then
                IntL.StopPump(2)
            Else
                IntL2.StopPump(2)
            End If


            TextQTY.Text = TextLCQty2.Text

            ButtonLCStart2.Enabled = True

            lastLCMeter = 2

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub


    '####################################
    Private Sub ButtonLookupAccount_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLookupAccount.Click

        ' The ticket is reset before the lookup opens. A cancelled lookup therefore still leaves a
        ' cleared ticket.
        ResetTicket(False)
        Dim accountForm As New LookupAccount
        With accountForm
            .ShowDialog()

            If .DialogResult = Windows.Forms.DialogResult.OK Then
                ' Only an OK result marks an import as pending and loads the chosen account and
                ' its details.
                _importPending = True
                ComboAccount.SelectedValue = .AcctNumber
                GetCustomerinfo(.AcctNumber, False)
            End If

        End With
        ' The lookup form is disposed after its values have been read.
        accountForm.Dispose()

    End Sub


    '####################################
    Private Sub ButtonLookupItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonLookupItem.Click

        Dim itemForm As New LookupItem
        With itemForm

            .ShowDialog()

            If .DialogResult = Windows.Forms.DialogResult.OK Then

                ' Only an OK result changes the item. Cancelling leaves the current selection.
                ComboItem.SelectedValue = .ItemNumber

            End If

        End With
        itemForm.Dispose()
    End Sub


    '####################################
    Private Sub ButtonMidcomConnect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonMidcomConnect.Click
        ' As with the eCount connect button, an exception here is caught and nothing is shown.
        Try

            EnableMidcomInterface()

        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
