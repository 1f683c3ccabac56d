' Event handlers for the invoicing form: reading delivered quantities from the IntM meter object,
' printing header lines to it, and starting or stopping its tickets. They also read gallons over
' the serial port, print end-of-day inventory reports, open tank dialogs, and keep dependent
' controls enabled to match the checkboxes. Account, bill-to and item combos are validated when
' they lose focus. The bIsLoaded and bReset flags gate most of this work, so handlers fired while
' the form is loading or a ticket is being reset do little or nothing. The thisAccount field is
' replaced by several handlers, and later code reads it, for example when printing the header.
Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles meter 1 only; the GetQty2 handler below is the same code for meter 2.
    ''' </summary>
    Private Sub ButtonMidcomGetQty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMidcomGetQty1.Click
        Try
            ' For every MidcomInterface setting except the one compared here, the meter ticket
            ' must already be printed. If it is not, the user is warned and the handler leaves
            ' before querying the device.
            If My.Settings.MidcomInterface <> "MID:COM 8000" Then   '**Print IntM ticket first
                If Not IntM.MeterTicketPrinted Then MessageBox.Show("The Midcom delivery ticket needs to be printed." & vbCrLf & _
                    "Please print your ticket and try again.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
            End If
            IntM.GetInfo(1)
            ' After GetInfo, a TicketNumber of zero is taken to mean the device gave no answer, so
            ' TextQTY is left untouched for manual entry.
            If IntM.TicketNumber = 0 Then
                MessageBox.Show("The Midcom device did not respond in a timely manner." & vbCrLf & _
                        "Please try your request again or enter the quantity manually.", My.Application.Info.Title, _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else    '**We are IntM
                ' Any MidcomQtyType other than exactly "Gross" falls through to the net quantity.
                If My.Settings.MidcomQtyType = "Gross" Then
                    TextQTY.Text = IntM.QuantityGross
                Else    '**Net
                    TextQTY.Text = IntM.QuantityNet
                End If
            End If
        Catch ex As Exception : ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub ButtonMidcomGetQty2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMidcomGetQty2.Click
        Try
            If My.Settings.MidcomInterface <> "MID:COM 8000" Then   '**Print IntM ticket first
                If Not IntM.MeterTicketPrinted Then MessageBox.Show("The Midcom delivery ticket needs to be printed." & vbCrLf & _
                        "Please print your ticket and try again.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning) : Exit Sub
            End If
            IntM.GetInfo(2)
            If IntM.TicketNumber = 0 Then
                MessageBox.Show("The Midcom device did not respond in a timely manner." & vbCrLf & _
                        "Please try your request again or enter the quantity manually.", My.Application.Info.Title, _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else    '**We are IntM
                If My.Settings.MidcomQtyType = "Gross" Then
                    TextQTY.Text = IntM.QuantityGross
                Else    '**Net
                    TextQTY.Text = IntM.QuantityNet
                End If
            End If
        Catch ex As Exception : ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the box and refocuses it after each send, so the user can type and send lines one
    ''' after another.
    ''' </summary>
    Private Sub ButtonMidcomPrintLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMidcomPrintLine.Click
        Try
            IntM.PrintLine(TextMidcomLine.Text)
            TextMidcomLine.Text = Nothing
            TextMidcomLine.Focus()
        Catch ex As Exception : ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the invoice header to IntM line by line, with a 2-second Sleep after each step. The
    ''' Sleep runs even when a line is skipped as empty, and it blocks the UI thread. With both
    ''' print settings on, that is 11 sleeps, about 22 seconds. With both off, only the account line
    ''' and the trailing blank remain, about 4 seconds.
    ''' </summary>
    Private Sub ButtonPrintInvHeader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintInvHeader.Click
        Try
            If ComboAccount.SelectedIndex >= 0 Then
                ' When IntM is not connected nothing is printed, no message is shown, and
                ' headerprinted stays unchanged.
                If IntM.Connected Then
                    If My.Settings.MidcomPrintCompany Then
                        With New CompanyHeader(billthru)
                            If .Name <> Nothing Then IntM.PrintLine(.Name)
                            System.Threading.Thread.Sleep(2000)
                            If .Location <> Nothing Then IntM.PrintLine(.Location)
                            System.Threading.Thread.Sleep(2000)
                            If .Address1 <> Nothing Then IntM.PrintLine(.Address1)
                            System.Threading.Thread.Sleep(2000)
                            If .Address2 <> Nothing Then IntM.PrintLine(.Address2)
                            System.Threading.Thread.Sleep(2000)
                            ' The parts are joined with spaces and trimmed as a whole. An empty
                            ' City, State "TX" and Zip "75001" gives " TX 75001", which prints as
                            ' "TX 75001".
                            If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then IntM.PrintLine(Trim(.City & " " & .State & " " & .Zip))
                            System.Threading.Thread.Sleep(2000)
                            If .Phone <> Nothing Then IntM.PrintLine(.Phone)
                            System.Threading.Thread.Sleep(2000)
                        End With
                        IntM.PrintLine("     ")
                        System.Threading.Thread.Sleep(2000)
                    End If
                    IntM.PrintLine("ACCOUNT #: " & ComboAccount.SelectedValue)
                    System.Threading.Thread.Sleep(2000)
                    If My.Settings.MidcomPrintAddress Then
                        If thisAccount.CompanyName <> "" Then IntM.PrintLine(thisAccount.CompanyName)
                        System.Threading.Thread.Sleep(2000)
                        ' Each name part is trimmed before joining, and the result is trimmed
                        ' again so a missing first or last name leaves no stray space.
                        If thisAccount.FirstName <> "" Or thisAccount.LastName <> "" Then IntM.PrintLine(Trim(thisAccount.FirstName.Trim & " " & thisAccount.LastName.Trim))
                        System.Threading.Thread.Sleep(2000)
                    End If
                    IntM.PrintLine("     ")
                    System.Threading.Thread.Sleep(2000)
                    ' headerprinted is set only after every header line has been sent.
                    headerprinted = True
                End If
            Else : MessageBox.Show("Please select a customer first!", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception : ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub ButtonMidcomStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMidcomStart.Click
        Try
            ' The box must be non-empty and numeric. Val converts the text, e.g. "150.5" becomes
            ' 150.5, which is kept as the string "150.5". Anything else passes 0 as the maximum.
            If TextMidcomMaxGals.Text <> Nothing And IsNumeric(TextMidcomMaxGals.Text) Then
                Dim maxGals As String = Val(TextMidcomMaxGals.Text)
                IntM.StartTicket(ComboMidComMeter.SelectedIndex, maxGals)
            Else : IntM.StartTicket(ComboMidComMeter.SelectedIndex, 0)
            End If
            ' A metered product on a connected device makes TextQTY read-only, so the quantity has
            ' to come from the meter rather than the keyboard.
            If _meteredProduct And IntM.Connected Then
                TextQTY.ReadOnly = True
            End If
            ' GPS tracking starts with the ticket when enabled, unless it is already open.
            If My.Settings.EnableGPS And Not gpsOpen Then GPS_Start()
        Catch ex As Exception : ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub ButtonMidcomEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMidcomEnd.Click
        Try
            IntM.StopTicket()
        Catch ex As Exception : ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the port and stops the timer before copying the gallons into TextQTY. It re-enables
    ''' the start button so another reading can be taken.
    ''' </summary>
    Private Sub ButtonNeptuneUseGallons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNeptuneUseGallons.Click
        SerialPort.Close()
        TextQTY.Text = TextNeptuneGallons.Text
        TextNeptuneGallons.Text = TextQTY.Text
        NeptuneTimer.Stop()
        ButtonStartNeptune.Enabled = True
    End Sub
    Private Sub ButtonPrintInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintInventory.Click
        Dim reportPrinted As Boolean
        Try
            ' Each enabled printer prints its own end-of-day report, so several can print in one
            ' click. Only the thermal call passes True.
            If My.Settings.EnableLC And My.Settings.LCPrint Then PrintLEOD(Date.Now, False) : reportPrinted = True
            If My.Settings.EnableEpson Then PrintEEOD(Date.Now, False) : reportPrinted = True
            If My.Settings.ThermalPrinter <> "" And Not My.Settings.noEodToThermal Then
                PrintTEOD(Date.Now, True)
                reportPrinted = True
            End If
            ' PrintSEOD is the fallback, used only when none of the printer-specific reports ran.
            If Not reportPrinted Then PrintSEOD(Date.Now, False)
        Catch ex As Exception : ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub ButtonRefreshInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefreshInventory.Click
        getInventoryBalances()
    End Sub

    Private Sub ButtonReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReset.Click
        Try
            ' ResetTicket runs only after the user confirms with Yes.
            If MessageBox.Show("Are you sure you want to reset this ticket?", My.Application.Info.Title, _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ResetTicket(True)
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub ButtonReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReload.Click
        Dim tempAcct As String = ComboAccount.SelectedValue
        Dim c As New CustomerInfo
        ' Works only while TabPage6 is showing. A nonzero selected account opens CustomerInfo on
        ' its second tab with acct preset. Otherwise the dialog opens on its first tab.
        If TabControl1.SelectedTab Is TabPage6 Then
            If tempAcct <> 0 Then
                c.acct = tempAcct
                c.TabControl1.SelectTab(1)
                c.ShowDialog()
            Else
                c.TabControl1.SelectTab(0)
                c.ShowDialog()
            End If
        End If
    End Sub

    Private Sub ButtonStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStart.Click
        GPS_Start()
    End Sub
    Private Sub ButtonStartNeptune_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStartNeptune.Click
        ' Opening a SerialPort that is already open throws, hence the check. The start button is
        ' disabled until the use-gallons handler turns it back on.
        If Not SerialPort.IsOpen Then SerialPort.Open()
        NeptuneTimer.Start()
        ButtonStartNeptune.Enabled = False
    End Sub
    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click
        GPS_End()
    End Sub
    Private Sub ButtonTankCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTankCheck.Click

        ' ComboTank is disabled while CheckOverrideTank is checked, so tank checks and edits are
        ' unavailable then.
        If ComboTank.Enabled And ComboTank.SelectedIndex >= 0 Then
            Dim tankForm As New TankCheck
            With tankForm
                .AccountNumber = ComboAccount.SelectedValue
                .AccountName = ComboAccount.Text
                .TankNumber = ComboTank.SelectedValue
                .TankDescription = ComboTank.Text
                .ShowDialog()
            End With
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly.
            tankForm.Dispose()
        End If
    End Sub
    Private Sub ButtonTankEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTankEdit.Click

        If ComboTank.Enabled And ComboTank.SelectedIndex >= 0 Then
            Dim editorForm As New TankEditor
            With editorForm
                .AccountNumber = ComboAccount.SelectedValue
                .AccountName = ComboAccount.Text
                .TankNumber = ComboTank.SelectedValue
                .TankDescription = ComboTank.Text
                .ShowDialog()
            End With
            editorForm.Dispose()
        End If
    End Sub

    Private Sub CheckBill2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBill2.CheckedChanged
        ComboBillTo.Enabled = CheckBill2.Checked
        ' During a reset only the bill-to enable state is synced. Otherwise unchecking reloads
        ' thisAccount from the main account and shows its AR memo.
        If bReset Then Exit Sub

        If Not CheckBill2.Checked Then
            If ComboAccount.SelectedIndex = -1 Then Exit Sub
            thisAccount = New AccountInfo(ComboAccount.SelectedValue)
            TextARMemo.Text = thisAccount.ArMemo.Trim
        End If

    End Sub
    Private Sub CheckCashDiscount_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckCashDiscount.CheckedChanged
        CalcInvAmounts()
    End Sub
    Private Sub CheckNoDiscounts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckNoDiscounts.CheckedChanged

        Try
            With CheckNoDiscounts
                If .Checked Then
                    ComboDiscounts.Enabled = False
                    ComboDiscounts.SelectedIndex = -1
                Else
                    ComboDiscounts.Enabled = True
                End If
            End With
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' This also runs when CheckDeliveryDocument changes, but it reads only CheckNoTax.
    ''' </summary>
    Private Sub CheckNoTax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckNoTax.CheckedChanged, CheckDeliveryDocument.CheckedChanged
        Try
            ComboTaxCode.Enabled = Not CheckNoTax.Checked
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' A note line carries no quantity, price, amount or discount. Those fields are zeroed and
    ''' locked, and unchecking restores them through ResetItem.
    ''' </summary>
    Private Sub CheckNoteLine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckNoteLine.CheckedChanged
        Try
            If CheckNoteLine.Checked Then
                TextQTY.Text = 0
                ComboUPR.Text = 0
                TextAMT.Text = "$ 0.00"
                ComboDiscounts.SelectedIndex = -1
            Else : ResetItem()
            End If
            TextQTY.Enabled = Not CheckNoteLine.Checked
            ComboUPR.Enabled = Not CheckNoteLine.Checked
            TextAMT.Enabled = Not CheckNoteLine.Checked
            ComboDiscounts.Enabled = Not CheckNoteLine.Checked
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The pay type selected on entry is saved here and written back in Finally. It is restored
    ''' whatever the calls in between did to ComboPayType, and even if one of them throws.
    ''' </summary>
    Private Sub CheckOverrideTank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckOverrideTank.CheckedChanged
        '**We are NOT making an IF because we wish to go through all of the code, not just change one bit
        Dim ptValue As String = ComboPayType.SelectedValue

        Try
            ' Checking the override disables the tank, driver and percent-full fields and clears
            ' any error shown on them.
            ComboTank.Enabled = Not CheckOverrideTank.Checked
            ErrPro.SetError(ComboTank, Nothing)
            TextDriver.Enabled = Not CheckOverrideTank.Checked
            ErrPro.SetError(TextDriver, Nothing)
            TextPercentFull.Enabled = Not CheckOverrideTank.Checked
            ErrPro.SetError(TextPercentFull, Nothing)
            If ComboItem.SelectedIndex <> -1 Then GetItemData(ComboItem.SelectedValue, False)
            ' With the override checked and EnergyTankforBudget on, customer info comes from the
            ' bill-to account (flag True) when it differs from the account and is set. Every other
            ' case loads the main account with flag False.
            If CheckOverrideTank.Checked And My.Settings.EnergyTankforBudget Then
                If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue Then
                    If Not IsNothing(ComboBillTo.SelectedValue) Then GetCustomerinfo(ComboBillTo.SelectedValue, True) _
                    Else GetCustomerinfo(ComboAccount.SelectedValue, False)
                Else : GetCustomerinfo(ComboAccount.SelectedValue, False)
                End If
            Else : GetCustomerinfo(ComboAccount.SelectedValue, False)
            End If
            ' With the override checked, no second bill-to and the form loaded, the bill-to is
            ' forced to the main account. The Exit Sub still runs the Finally.
            If CheckOverrideTank.Checked And Not CheckBill2.Checked And bIsLoaded Then
                If ComboAccount.SelectedIndex = -1 Then Exit Sub
                ComboBillTo.SelectedValue = ComboAccount.SelectedValue
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally : If Not IsNothing(ptValue) Then ComboPayType.SelectedValue = ptValue
        End Try
    End Sub
    Private Sub CheckSplit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSplit.CheckedChanged
        Try
            ComboSplitGroups.Enabled = CheckSplit.Checked
            DataGridViewSplit.Enabled = CheckSplit.Checked
            ButtonEvenSplit.Enabled = CheckSplit.Checked
            ButtonAddSplit.Enabled = CheckSplit.Checked
            ButtonClearSplit.Enabled = CheckSplit.Checked
            DataGridViewInvoice.Columns("split").Visible = CheckSplit.Checked

        Catch ex As Exception : ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub ComboAccount_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboAccount.LostFocus
        If Not bIsLoaded Then Exit Sub
        Dim _accts As New data.account_masterDataTable
        Try
            ' sAcctAction acts as a one-shot guard: a second LostFocus while it is already "Focus"
            ' returns at once. Otherwise it is set to "Focus" before the work begins.
            If sAcctAction = "Focus" Then Exit Sub Else : sAcctAction = "Focus"
            ErrPro.SetError(ComboAccount, "")
            ' Typed numeric text is looked up as an account number. A hit (nonzero row count)
            ' selects it. A miss shows an error and disables ButtonAdd.
            If IsNumeric(ComboAccount.Text) Then
                Account_masterTableAdapter.Fill_Account(_accts, ComboAccount.Text)
                If _accts.Rows.Count Then
                    ComboAccount.SelectedValue = ComboAccount.Text
                Else
                    ErrPro.SetError(ComboAccount, "The account number you entered could not be found.")
                    ButtonAdd.Enabled = False
                End If
            Else : Account_masterTableAdapter.Fill_Account(_accts, ComboAccount.SelectedValue)
            End If
            ' With no selection the handler leaves. The Finally still disposes the table, and its
            ' SelectedIndex check skips the rest.
            If ComboAccount.SelectedIndex = -1 Then Exit Sub Else : GetCustomerinfo(ComboAccount.SelectedValue, False)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' Once an account is chosen, the customer panel is hidden. Unless sAcctAction is
            ' "Index", focus moves to the item and ComboPfullAcct is synced to the account.
            If bIsLoaded And Not bReset And ComboAccount.SelectedIndex <> -1 Then
                PanelCustInfo.Visible = False
                If sAcctAction <> "Index" Then
                    ComboItem.Focus()
                    ComboPfullAcct.SelectedValue = ComboAccount.SelectedValue
                End If
            End If
            _accts.Dispose()
        End Try
    End Sub
    Private Sub ComboAccount_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboAccount.SelectedIndexChanged

    End Sub
    Private Sub ComboBillTo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBillTo.LostFocus
        Try
            ErrPro.SetError(ComboBillTo, "")
            ' Only a numeric bill-to that differs from the main account is checked, by filtering
            ' the binding source on am_account. A zero count flags the number as not found.
            If IsNumeric(ComboBillTo.Text) And ComboBillTo.SelectedValue <> ComboAccount.SelectedValue Then
                Account_masterBindingSource1.Filter = String.Format(" am_account = {0}", ComboBillTo.Text)
                If Account_masterBindingSource1.Count Then
                    If IsNumeric(ComboBillTo.Text) Then ComboBillTo.SelectedValue = ComboBillTo.Text
                Else
                    ErrPro.SetError(ComboBillTo, "The account number you entered could not be found.")
                End If
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' thisAccount is rebuilt from the bill-to selection even when the lookup failed or
            ' threw. A Nothing ArMemo shows as an empty memo.
            thisAccount = New AccountInfo(ComboBillTo.SelectedValue)
            If Not IsNothing(thisAccount) And ErrPro.GetError(ComboBillTo) = "" Then
                If IsNumeric(ComboBillTo.Text) Then ComboBillTo.SelectedValue = ComboBillTo.Text
            End If
            Dim artext As String = "" : If Not IsNothing(thisAccount.ArMemo) Then artext = thisAccount.ArMemo.Trim
            TextARMemo.Text = artext
        End Try
    End Sub
    Private Sub ComboBillTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBillTo.SelectedIndexChanged
        ' setBillTo is skipped while loading or resetting.
        If bIsLoaded And Not bReset Then setBillTo()
    End Sub

    Private Sub ComboItem_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboItem.LostFocus
        Dim _itemDr As New data.item_masterDataTable
        Try
            If bIsLoaded And Not bReset Then
                ' _itemChange is set on every LostFocus that passes the load and reset guard,
                ' before validation.
                _itemChange = True
                ErrPro.SetError(ComboItem, "")
                If ComboItem.Text <> Nothing Or ComboItem.SelectedValue <> Nothing Then
                    ' ItemExists is queried with the typed text. A positive result loads that item
                    ' and selects it by its text.
                    Dim iExists As Integer = Item_balanceTableAdapter.ItemExists(ComboItem.Text)

                    ' Note lines skip item validation entirely.
                    If Not CheckNoteLine.Checked Then
                        '**item exists in inventory and has balance
                        If iExists > 0 Then
                            Item_masterTableAdapter.Fill_item(_itemDr, ComboItem.Text)
                            ComboItem.SelectedValue = ComboItem.Text
                            ButtonAdd.Enabled = True
                        Else
                            ' Otherwise the item is looked up by the combo's selected value. Its
                            ' data is loaded and ButtonAdd enabled only if a row comes back. Any
                            ' other case shows the not-found error and disables ButtonAdd.
                            If ComboItem.SelectedValue <> Nothing Then
                                Item_masterTableAdapter.Fill_item(_itemDr, ComboItem.SelectedValue)
                                If _itemDr.Rows.Count Then GetItemData(ComboItem.SelectedValue, True) : ButtonAdd.Enabled = True _
                                Else ErrPro.SetError(ComboItem, "The item number you entered could not be found.") : ButtonAdd.Enabled = False
                            Else : ErrPro.SetError(ComboItem, "The item number you entered could not be found.") : ButtonAdd.Enabled = False
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            _itemDr.Dispose()
            ' These run even after an error or early skip: a pending _callUPR is applied to
            ' ComboUPR, and a transfer always forces CheckNoTax on.
            If Not _callUPR = Nothing Then
                ComboUPR.SelectedValue = _callUPR
            End If
            If _isTransfer Then CheckNoTax.Checked = True
        End Try
    End Sub
    Private Sub ComboItem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboItem.SelectedIndexChanged
        Try
            ' Item data is not loaded in _roaMode or for note lines.
            If Not _roaMode Then If Not CheckNoteLine.Checked Then GetItemData(ComboItem.SelectedValue, True)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub ComboSplitGroups_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSplitGroups.SelectedIndexChanged
        Dim _splitsA As New dataTableAdapters.splits_detailTableAdapter
        Dim _splitsTbl As New data.splits_detailDataTable
        Try
            ' Selecting a group replaces split_detail with that group's members and their
            ' percentages. Each row gets the selected tank's value as sd_seq (0 when the tank
            ' combo is disabled or empty) and the main account as sd_ddcno.
            If ComboSplitGroups.SelectedIndex >= 0 Then
                Invoice.Tables("split_detail").Clear()
                _splitsA.Fill_Group(_splitsTbl, ComboSplitGroups.SelectedValue)
                For Each ln As data.splits_detailRow In _splitsTbl.Rows
                    Dim splitDtlRow As DataRow = Invoice.Tables("split_detail").NewRow
                    splitDtlRow("sd_account") = ln.sd_account
                    splitDtlRow("sd_name") = ln.sd_name
                    splitDtlRow("sd_percent") = ln.sd_percent
                    If ComboTank.Enabled And ComboTank.SelectedIndex <> -1 Then splitDtlRow("sd_seq") = ComboTank.SelectedValue _
                    Else splitDtlRow("sd_seq") = 0
                    splitDtlRow("sd_ddcno") = ComboAccount.SelectedValue
                    Invoice.Tables("split_detail").Rows.Add(splitDtlRow)
                Next
            ElseIf ComboSplitGroups.SelectedIndex <> -1 Then : Invoice.Tables("split_detail").Clear()
            End If
            ' TotalSplits runs whichever branch was taken, including when nothing was changed.
            TotalSplits()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            _splitsTbl.Dispose()
            _splitsA.Dispose()
        End Try
    End Sub
    Private Sub ComboTank_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTank.DropDown
        ' The drop-down is widened to 512 pixels each time the tank list opens.
        ComboTank.DropDownWidth = 512
    End Sub

End Class
