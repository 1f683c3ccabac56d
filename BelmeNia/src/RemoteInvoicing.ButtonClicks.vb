' Button handlers for a remote invoicing form: completing or deleting a ticket, and pulling a
' dispensed quantity from several meter types (ECount, L&C, Midcom, Neptune serial, EMH timer)
' into TextQTY. Most handlers hand off to shared members of the partial class (IntE, IntL, IntL2,
' IntM, SaveInvoice, AddItem, GPS_Start/GPS_End) and route exceptions to ShowEx. Several pieces of
' form state span handlers: PO and POReq for the purchase order, lastLCMeter for the last L&C
' meter used, gpsOpen so GPS tracking starts only once, and headerprinted for the Midcom header.
' Meter start handlers start GPS tracking when it is enabled, and stop handlers end it.
Imports BelmeNia.dataTableAdapters
Imports System.Threading

Partial Public Class RemoteInvoicing
    Inherits Form

    ''' <summary>
    ''' Checks a ticket and saves it. The PO prompt, location check, date default, split total and
    ''' cash discount must all run before SaveInvoice, and any check that fails exits before the
    ''' button is disabled.
    ''' </summary>
    Private Sub ButtonComplete_Click(sender As Object, e As EventArgs) Handles ButtonComplete.Click
        Try
            If POReq = True Then
                ' My.Forms returns the shared default PONumber instance, so it is shown modally
                ' and its PONum is read after it closes.
                Dim frm As PONumber = My.Forms.PONumber
                frm.ShowDialog()
                PO = frm.PONum
                frm = Nothing
            End If
            ' Moving focus into TextLocation and back out lets any validation on that box run, so
            ' ErrPro holds its current error before it is read.
            TextLocation.Focus()
            ButtonComplete.Focus()
            If ErrPro.GetError(TextLocation) <> Nothing Then
                InvalidInput()
                Exit Sub
            End If

            'If the date was not changed then change it to the current date.
            If isDateChange = False Then
                ' Dates are compared as short date strings, so only the day matters. Assigning the
                ' string back sets Value to today at midnight.
                If DateTimeInv.Value.ToShortDateString <> Date.Now.ToShortDateString Then
                    DateTimeInv.Value = Date.Now.ToShortDateString
                End If
            End If

            If CheckSplit.Checked = True Then
                ' Split percentages must add up to exactly 100. CDbl throws on a non-numeric
                ' total, and that lands in the Catch.
                If CDbl(TextSplitTotal.Text) <> 100 Then
                    MessageBox.Show("The total split percentage must be equal to 100.  Please fix this and try again", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            End If

            'Check on cash discount checkbox
            If CheckCashDiscount.Checked = True Then
                ' The box is cleared before the line is added, so a second Complete click cannot
                ' add the discount twice.
                CheckCashDiscount.Checked = False
                ' The discount is TextTotal × CashDiscountPercent / 100, passed once as is and
                ' once negated. For example, a total of 500 at 2 percent passes 10 and -10.
                AddItem(My.Settings.CashDiscount, ItemDescription(My.Settings.CashDiscount, ItemDescriptionType.InternalOnly), _
                            -1, TextTotal.Text * My.Settings.CashDiscountPercent / 100, _
                            TextTotal.Text * My.Settings.CashDiscountPercent / 100 * -1, 0, _
                            "", "", "", 0, _
                            ComboTranCode.SelectedValue, ComboTranType.SelectedValue, "", DateTimeInv.Value.ToShortDateString, _
                            DateTimeDue.Value.ToShortDateString, ComboTerm.SelectedValue, TextLocation.Text, _
                            0, 0, 0, 0, False, 0, 0, 0, GLNumber(My.Settings.CashDiscount), _
                            "", "", 0)
            End If
            ' The button is disabled before saving to block a second click during the save. Only
            ' the Catch turns it back on.
            ButtonComplete.Enabled = False
            _invoiceTimestamp = Now
            If CheckDeliveryDocument.Checked = True Then
                ' Delivery documents draw their number from the DeliveryNext setting, and invoices
                ' draw theirs from InvoiceNext. The checkbox state is passed on as well.
                SaveInvoice(My.Settings.DeliveryNext, ComboAccount.SelectedValue, _
                            DateTimeInv.Value.ToShortDateString, CheckDeliveryDocument.Checked)
            Else
                SaveInvoice(My.Settings.InvoiceNext, ComboAccount.SelectedValue, _
                            DateTimeInv.Value.ToShortDateString, CheckDeliveryDocument.Checked)
            End If
            ' PO state is cleared only after a successful save, so a failed save keeps the PO for
            ' the next attempt.
            POReq = False
            TextPORequired.Text = ""
            PO = ""
        Catch ex As Exception
            ShowEx(ex)
            ButtonComplete.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' On a split invoice, confirming voids the whole ticket by invoice, account and date, not the
    ''' selected row. Otherwise only the selected line is removed, by the id in its first cell.
    ''' </summary>
    Private Sub ButtonDelete_Click(sender As Object, e As EventArgs) Handles ButtonDelete.Click
        Try
            If DataGridViewInvoice.SelectedRows.Count = 0 Then Exit Sub
            If isSplitInvoice Then
                If MessageBox.Show("This is a split transaction. If you proceede any completed tickets will be voided. Do you wish to continue voiding this split tansaction?", "Split Transaction", MessageBoxButtons.YesNo, MessageBoxIcon.Error) = DialogResult.Yes Then
                    Dim ihta As New invoice_headerTableAdapter
                    ihta.VoidTicket_Inv_Acct_Date(LabelInvoice.Text, ComboAccount.SelectedValue, DateTimeInv.Value.ToShortDateString)
                End If
            Else
                DeleteItem(CInt(DataGridViewInvoice.SelectedRows(0).Cells(0).Value))
            End If
        Catch ex As Exception
            ShowEx(ex)
        Finally
            ' This runs even after an error. Once the grid is empty, _ItemAdd is reset whatever
            ' happened above.
            If DataGridViewInvoice.RowCount = 0 Then
                _ItemAdd = False
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The account is set before the tank. If the chosen delivery is flagged for a leak test,
    ''' TankCheck opens with that account and tank and with ForceLeakTest set.
    ''' </summary>
    Private Sub ButtonDeliveriesLookup_Click(sender As Object, e As EventArgs) Handles ButtonDeliveriesLookup.Click
        Dim frm As New Deliveries
        With frm
            .ShowDialog()
            If .DialogResult = Windows.Forms.DialogResult.OK Then
                ComboAccount.SelectedValue = .AcctNumber
                ComboTank.SelectedValue = .TankNumber
                If .LeakTest Then
                    Dim frm2 As New TankCheck
                    With frm2
                        .AccountNumber = ComboAccount.SelectedValue
                        .AccountName = ComboAccount.Text
                        .TankNumber = ComboTank.SelectedValue
                        .TankDescription = ComboTank.Text
                        .ForceLeakTest = True
                        .ShowDialog()
                    End With
                End If
            End If
        End With
    End Sub

#Region "Energy Meters Controls"

    Private Sub ButtonECountConnect_Click(sender As Object, e As EventArgs) Handles ButtonECountConnect.Click
        Try
            ' EnableECountInterface shows its own errors.
            EnableECountInterface()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The gross or net figure is chosen by the MidcomQtyType setting even for the ECount meter.
    ''' Any value other than "Gross" gives net.
    ''' </summary>
    Private Sub ButtonECountQuantity_Click(sender As Object, e As EventArgs) Handles ButtonECountQuantity.Click
        Try
            IntE.GetInfo(False)
            If My.Settings.MidcomQtyType = "Gross" Then
                TextQTY.Text = IntE.QuantityGross
            Else
                TextQTY.Text = IntE.QuantityNet
            End If
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    Private Sub ButtonECountStart_Click(sender As Object, e As EventArgs) Handles ButtonECountStart.Click
        ' The meter and number follow the checked radio button. If neither button is checked, both
        ' stay 0.
        Dim meter, number As Integer
        Try
            If RadioMeter01.Checked = True Then
                meter = 1
                number = 1
            End If
            If RadioMeter02.Checked = True Then
                meter = 2
                number = 2
            End If

            ' A non-numeric or empty maximum is passed as 0.
            If IsNumeric(TextECountMax.Text) Then
                IntE.StartTicket(number, meter, CDbl(TextECountMax.Text))
            Else
                IntE.StartTicket(number, meter, 0)
            End If
            ButtonECountStart.Enabled = False
            ButtonECountEnd.Enabled = True
            ' GPS starts only when it is enabled and not already open, so a second meter start
            ' does not restart tracking.
            If My.Settings.EnableGPS = True And gpsOpen = False Then
                GPS_Start()
            End If
        Catch ex As Exception
            ' Unlike the other handlers, this one shows the full exception text in MsgBox instead
            ' of using ShowEx.
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub ButtonECountEnd_Click(sender As Object, e As EventArgs) Handles ButtonECountEnd.Click
        Try
            IntE.StopTicket()
            ' The maximum is cleared so the next ticket starts without a preset.
            TextECountMax.Text = Nothing
            ButtonECountStart.Enabled = True
            ButtonECountEnd.Enabled = False
            If My.Settings.EnableGPS = True Then
                GPS_End()
            End If
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    Private Sub ButtonEMH_Click(sender As Object, e As EventArgs) Handles ButtonEMH.Click
        ' Copies whatever TextEMHGallons holds at the moment of the click.
        TextQTY.Text = TextEMHGallons.Text
    End Sub

    Private Sub ButtonEMHStart_Click(sender As Object, e As EventArgs) Handles ButtonEMHStart.Click
        ' Gallons are zeroed and the start button disabled before the timer runs, so each EMH
        ' reading begins from 0.
        TextEMHGallons.Text = 0
        ButtonEMHStart.Enabled = False
        EMHTimer.Start()
    End Sub

#End Region

    Private Sub ButtonEvenSplit_Click(sender As Object, e As EventArgs) Handles ButtonEvenSplit.Click
        Dim percent As Double
        Dim dr As DataRow

        Try
            For Each dr In Invoice.Tables("split_detail").Rows
                ' Each row gets 100 divided by the row count, rounded to 4 decimals. FormatNumber
                ' yields a string that the column converts.
                dr("sd_percent") = FormatNumber(100 / Invoice.Tables("split_detail").Rows.Count, 4)
                percent += (dr("sd_percent"))
            Next
            ' Any rounding remainder goes to the first row. For example, 3 rows get 33.3333 each
            ' for a total of 99.9999, so row 0 becomes 33.3334. An empty table skips the loop and
            ' then fails here on Rows.Item(0), which the Catch reports.
            If percent <> 100 Then
                dr = Invoice.Tables("split_detail").Rows.Item(0)
                dr("sd_percent") += (100 - percent)
            End If
            TotalSplits()
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    Private Sub ButtonLastAccount_Click(sender As Object, e As EventArgs) Handles ButtonLastAccount.Click
        ' A lastCustomer of 0 means there is no previous account, so the selection is left alone.
        If lastCustomer <> 0 Then
            ComboAccount.SelectedValue = lastCustomer
        End If
    End Sub

#Region "Energy L&C Meter"

    Private Sub ButtonLCConnect_Click(sender As Object, e As EventArgs) Handles ButtonLCConnect.Click
        Try
            ' Closing first makes a repeated click reconnect to meter 1 instead of opening a
            ' second time.
            IntL.CloseConnection()
            IntL.OpenConnection(1, My.Settings.LCMeters)
            EnableLCInterface()
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    Private Sub ButtonLCStart1_Click(sender As Object, e As EventArgs) Handles ButtonLCStart1.Click
        Try
            ButtonLCStart1.Enabled = False
            ButtonLCStop1.Enabled = True
            ' Older L&C setups preset the limit through IntL.MagGal. Newer ones close the IntL
            ' connection, preset through IntL2 and then reopen. With a non-numeric maximum no
            ' preset is sent, but the pump still starts.
            If My.Settings.EnergyNewLC = False Then
                If IsNumeric(TextLCMax1.Text) Then
                    IntL.MagGal(1, TextLCMax1.Text, LCQtyType)
                End If
            Else
                IntL.CloseConnection()
                If IsNumeric(TextLCMax1.Text) Then
                    ' CInt rounds the preset to whole gallons. For example, "150.7" becomes 151.
                    IntL2.PresetGallons(1, CInt(TextLCMax1.Text), LCQtyType)
                End If
                IntL.OpenConnection(1, My.Settings.LCMeters)
            End If
            IntL.StartPump(1, 0)
            ' The meter used last is recorded for code elsewhere in the class that reads
            ' lastLCMeter.
            lastLCMeter = 1
            If My.Settings.EnableGPS = True And gpsOpen = False Then
                GPS_Start()
            End If
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    Private Sub ButtonLCStart2_Click(sender As Object, e As EventArgs) Handles ButtonLCStart2.Click
        Try
            ButtonLCStart2.Enabled = False
            ButtonLCStop2.Enabled = True
            If My.Settings.EnergyNewLC = False Then
                If IsNumeric(TextLCMax2.Text) Then
                    ' The text is passed through CDbl here, while meter 1 passes the text itself.
                    IntL.MagGal(2, CDbl(TextLCMax2.Text), LCQtyType)
                End If
            Else
                IntL.CloseConnection()
                If IsNumeric(TextLCMax2.Text) Then
                    IntL2.PresetGallons(2, CInt(TextLCMax2.Text), LCQtyType)
                End If
                ' The connection is reopened on meter 2 here, whereas meter 1 reopens with 1.
                IntL.OpenConnection(2, My.Settings.LCMeters)
            End If
            IntL.StartPump(2, 0)
            lastLCMeter = 2
            If My.Settings.EnableGPS = True And gpsOpen = False Then
                GPS_Start()
            End If
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    Private Sub ButtonLCStop1_Click(sender As Object, e As EventArgs) Handles ButtonLCStop1.Click
        Try
            ButtonLCStart1.Enabled = True
            ButtonLCStop1.Enabled = False
            ' The pump is stopped before the ticket is finished.
            IntL.StopPump(1)
            IntL.FinishTicket(1)
            ButtonLCStart1.Enabled = True
            lastLCMeter = 1
            If My.Settings.EnergyNewLC = True Then
                ' With the newer L&C setup, an LCRedo form set to "Get Gallons" is shown and then
                ' hidden at once, so it is created and loaded without staying on screen.
                Dim frm As New LCRedo
                With frm
                    .Activity = "Get Gallons"
                    .NorG = LCQtyType
                    .Show()
                    .Hide()
                End With
            End If
            If My.Settings.EnableGPS = True Then
                GPS_End()
            End If
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    Private Sub ButtonLCStop2_Click(sender As Object, e As EventArgs) Handles ButtonLCStop2.Click
        Try
            ButtonLCStart2.Enabled = True
            ButtonLCStop2.Enabled = False
            If My.Settings.EnergyNewLC = True Then
                ' With the newer L&C setup, the connection is reopened on meter 1 before pump 2 is
                ' stopped.
                IntL.OpenConnection(1, My.Settings.LCMeters)
            End If
            IntL.StopPump(2)
            IntL.FinishTicket(2)
            ButtonLCStart2.Enabled = True
            lastLCMeter = 2
            If My.Settings.EnergyNewLC = True Then
                Dim frm As New LCRedo
                With frm
                    .Activity = "Get Gallons"
                    .NorG = LCQtyType
                    .Show()
                    .Hide()
                End With
            End If
            If My.Settings.EnableGPS = True Then
                GPS_End()
            End If
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stops pump 1 through the interface that matches EnergyNewLC, then copies the quantity
    ''' displayed for meter 1 into the invoice quantity.
    ''' </summary>
    Private Sub ButtonLCUse1_Click(sender As Object, e As EventArgs) Handles ButtonLCUse1.Click
        Try
            If My.Settings.EnergyNewLC = False Then
                IntL.StopPump(1)
            Else
                Call IntL2.StopPump(1)
            End If
            TextQTY.Text = TextLCQty1.Text
            ButtonLCStart1.Enabled = True
            lastLCMeter = 1
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Stops pump 2 through the interface that matches EnergyNewLC, then copies the quantity
    ''' displayed for meter 2 into the invoice quantity.
    ''' </summary>
    Private Sub ButtonLCUse2_Click(sender As Object, e As EventArgs) Handles ButtonLCUse2.Click
        Try
            If My.Settings.EnergyNewLC = False Then
                IntL.StopPump(2)
            Else
                Call IntL2.StopPump(2)
            End If
            TextQTY.Text = TextLCQty2.Text
            ButtonLCStart2.Enabled = True
            lastLCMeter = 2
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

#End Region

    Private Sub ButtonLookupAccount_Click(sender As Object, e As EventArgs) Handles ButtonLookupAccount.Click
        Dim frm As New LookupAccount
        With frm
            .ShowDialog()
            ' The account changes only when the lookup closes with OK.
            If .DialogResult = Windows.Forms.DialogResult.OK Then ComboAccount.SelectedValue = .AcctNumber
        End With
    End Sub

    Private Sub ButtonLookupItem_Click(sender As Object, e As EventArgs) Handles ButtonLookupItem.Click
        Dim frm As New LookupItem
        With frm
            .ShowDialog()
            If .DialogResult = Windows.Forms.DialogResult.OK Then
                ComboItem.SelectedValue = .ItemNumber
            End If
        End With
    End Sub

#Region "MidCom Controls"

    ''' <summary>
    ''' Exceptions are swallowed here, as on the ECount connect button.
    ''' </summary>
    Private Sub ButtonMidcomConnect_Click(sender As Object, e As EventArgs) Handles ButtonMidcomConnect.Click
        Try
            EnableMidcomInterface()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonMidcomGetQty_Click(sender As Object, e As EventArgs) Handles ButtonMidcomGetQty1.Click
        Try
            IntM.GetInfo(1)
            ' A ticket number of 0 is taken as no reply from the device. The quantity box is left
            ' unchanged and the user is told to enter it by hand.
            If IntM.TicketNumber = 0 Then
                MessageBox.Show("The Midcom device did not respond in a timely manner." & vbCrLf & _
                                "Please try your request again or enter the quantity manually.", _
                                My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If My.Settings.MidcomQtyType = "Gross" Then
                TextQTY.Text = IntM.QuantityGross
            Else
                TextQTY.Text = IntM.QuantityNet
            End If
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the meter 1 handler, but for meter 2.
    ''' </summary>
    Private Sub ButtonMidcomGetQty2_Click(sender As Object, e As EventArgs) Handles ButtonMidcomGetQty2.Click
        Try
            IntM.GetInfo(2)
            If IntM.TicketNumber = 0 Then
                MessageBox.Show("The Midcom device did not respond in a timely manner." & vbCrLf & _
                                "Please try your request again or enter the quantity manually.", _
                                My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If My.Settings.MidcomQtyType = "Gross" Then
                TextQTY.Text = IntM.QuantityGross
            Else
                TextQTY.Text = IntM.QuantityNet
            End If
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    Private Sub ButtonMidcomPrintLine_Click(sender As Object, e As EventArgs) Handles ButtonMidcomPrintLine.Click
        Try
            IntM.PrintLine(TextMidcomLine.Text)
            ' Clears the line and returns focus so the next line can be typed straight away.
            TextMidcomLine.Text = Nothing
            TextMidcomLine.Focus()
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    Private Sub ButtonPrintInvHeader_Click(sender As Object, e As EventArgs) Handles ButtonPrintInvHeader.Click
        Try
            ' Nothing is printed without a selected account. If the Midcom is not connected,
            ' nothing prints and headerprinted keeps its value.
            If ComboAccount.SelectedIndex < 0 Then
                MessageBox.Show("Please select a customer first!", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If IntM.Connected = True Then
                'Print the Company information for the header
                If My.Settings.MidcomPrintCompany = True Then
                    Dim company As CompanyHeader = New CompanyHeader(billthru)
                    With company
                        If .Name <> Nothing Then
                            IntM.PrintLine(.Name)
                        End If
                        ' Each block waits 2 seconds on the UI thread even when its field is
                        ' empty, so the form is frozen while printing. With both settings on there
                        ' are 11 waits, or 22 seconds. With both off there are 2 waits, or 4
                        ' seconds.
                        Thread.Sleep(2000)
                        If .Location <> Nothing Then
                            IntM.PrintLine(.Location)
                        End If
                        Thread.Sleep(2000)
                        If .Address1 <> Nothing Then
                            IntM.PrintLine(.Address1)
                        End If
                        Thread.Sleep(2000)
                        If .Address2 <> Nothing Then
                            IntM.PrintLine(.Address2)
                        End If
                        Thread.Sleep(2000)
                        If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then
                            ' The parts are joined with single spaces and trimmed, so an empty
                            ' city gives "ST 12345", while an empty state leaves a double space in
                            ' the middle.
                            IntM.PrintLine(Trim(.City & " " & .State & " " & .Zip))
                        End If
                        Thread.Sleep(2000)
                        If .Phone <> Nothing Then
                            IntM.PrintLine(.Phone)
                        End If
                        Thread.Sleep(2000)
                    End With
                    IntM.PrintLine("     ")
                    Thread.Sleep(2000)
                End If
                'Print the Delivery Account Number
                IntM.PrintLine("ACCOUNT #: " & ComboAccount.SelectedValue)
                Thread.Sleep(2000)
                If My.Settings.MidcomPrintAddress = True Then
                    With acctBa
                        If .CompanyName <> "" Then
                            IntM.PrintLine(.CompanyName)
                        End If
                        Thread.Sleep(2000)
                        If .FirstName <> "" Or .LastName <> "" Then
                            ' Each name is trimmed before joining, so a missing first or last name
                            ' leaves no stray space.
                            IntM.PrintLine(Trim(.FirstName.Trim & " " & .LastName.Trim))
                        End If
                        Thread.Sleep(2000)
                    End With
                End If
                IntM.PrintLine("     ")
                Thread.Sleep(2000)
                ' The flag is set only after every line has been sent.
                headerprinted = True
            End If
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    Private Sub ButtonMidcomStart_Click(sender As Object, e As EventArgs) Handles ButtonMidcomStart.Click
        Try
            ' The combo's SelectedIndex is passed as the meter, so the list order decides which
            ' meter is started.
            IntM.StartTicket(ComboMidComMeter.SelectedIndex, 0)
            If My.Settings.EnableGPS = True And gpsOpen = False Then
                GPS_Start()
            End If
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    Private Sub ButtonMidcomEnd_Click(sender As Object, e As EventArgs) Handles ButtonMidcomEnd.Click
        Try
            IntM.StopTicket()
            If My.Settings.EnableGPS = True Then
                GPS_End()
            End If
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

#End Region

    Private Sub ButtonNeptuneUseGallons_Click(sender As Object, e As EventArgs) Handles ButtonNeptuneUseGallons.Click
        ' Closes the serial port and stops polling, then copies the Neptune reading into the
        ' invoice quantity.
        SerialPort.Close()
        TextQTY.Text = TextNeptuneGallons.Text
        TextNeptuneGallons.Text = TextQTY.Text
        NeptuneTimer.Stop()
        ButtonStartNeptune.Enabled = True
    End Sub

    Private Sub ButtonReset_Click(sender As Object, e As EventArgs) Handles ButtonReset.Click
        Try
            ' The ticket is reset only after the user confirms.
            If MessageBox.Show("Are you sure you want to reset this ticket?", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then ResetTicket()
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    Private Sub ButtonReload_Click(sender As Object, e As EventArgs) Handles ButtonReload.Click
        Dim acctno As String = ComboAccount.SelectedValue
        Dim frm As New CustomerInfo
        ' The button works only while TabPage6 is selected. With an account, CustomerInfo opens on
        ' tab 1 for that account. With none (value 0), it opens on tab 0.
        If TabControl1.SelectedTab Is TabPage6 Then
            If acctno <> 0 Then
                frm.acct = acctno
                frm.TabControl1.SelectTab(1)
                frm.ShowDialog()
            Else
                frm.TabControl1.SelectTab(0)
                frm.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A manual GPS start. Unlike the meter handlers, it does not check gpsOpen first.
    ''' </summary>
    Private Sub ButtonStart_Click(sender As Object, e As EventArgs) Handles ButtonStart.Click
        GPS_Start()
    End Sub

    Private Sub ButtonStartNeptune_Click(sender As Object, e As EventArgs) Handles ButtonStartNeptune.Click
        ' The port is opened only if it is not already open, so a repeated start does not throw.
        ' The button stays disabled until the reading is used.
        If SerialPort.IsOpen = False Then SerialPort.Open()
        NeptuneTimer.Start()
        ButtonStartNeptune.Enabled = False
    End Sub

    ''' <summary>
    ''' A manual GPS stop, independent of any meter ticket.
    ''' </summary>
    Private Sub ButtonStop_Click(sender As Object, e As EventArgs) Handles ButtonStop.Click
        GPS_End()
    End Sub

End Class
