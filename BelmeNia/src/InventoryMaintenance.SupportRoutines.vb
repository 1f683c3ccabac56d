' Drives an inventory maintenance form: items can be edited, received or unloaded quantities are
' recorded per date and transaction number, and an end-of-day actual balance is recorded per date
' and item. Each table lives in the shared Data dataset and is loaded and saved through its table
' adapter and binding source. Load fills the tables, builds the transaction list and then calls
' FilterIR and FilterEOD, which refill the receive and end-of-day rows for the picked date and
' refresh the computed totals. Rows are added, overwritten or deleted in memory and are written
' back when the form closes and the user chooses Yes.
Imports LineControls
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Printing
Imports MTGCComboBox

Partial Public Class InventoryMaintenance
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handling the grid's DataError event, even with an empty body, keeps the grid from showing
    ''' its default error dialog for a bad cell value.
    ''' </summary>
    Private Sub Inventory_receivedDataGridView_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Inventory_receivedDataGridView.DataError

    End Sub
    Private Sub Item_masterDataGridView_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Item_masterDataGridView.DataError

    End Sub

    ''' <summary>
    ''' Asks whether to save only when the dataset holds pending changes, and keeps the form open on
    ''' Cancel or when saving throws.
    ''' </summary>
    Private Sub InventoryMaintenance_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim msg As New MsgBoxResult
        Try
            If Data.HasChanges() Then
                msg = MessageBox.Show("Do you want to save the changes?", My.Application.Info.Title, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                If msg = DialogResult.Cancel Then
                    e.Cancel = True
                ElseIf msg = DialogResult.Yes Then
                    ' Each binding source is ended before its adapter writes, so a row still being
                    ' edited is included. CalcIRBalance runs before inventory_received is saved so
                    ' that the rows it adds go out in the same update.
                    inventory_balanceBindingSource.EndEdit()
                    Inventory_balanceTableAdapter.Update(Data.inventory_balance)
                    Item_balanceBindingSource.EndEdit()
                    Item_balanceTableAdapter.Update(Data.item_balance)
                    CalcIRBalance()
                    inventory_receivedBindingSource.EndEdit()
                    Inventory_receivedTableAdapter.Update(Data.inventory_received)
                ElseIf msg = DialogResult.No Then
                    ' On No, closing goes ahead and nothing is written.
                    e.Cancel = False
                End If
            End If
        Catch ex As Exception
            ' Any failure while saving keeps the form open, so unsaved data is not lost.
            e.Cancel = True
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Set-up order matters: the item list and balance tables are filled before the transaction
    ''' list is built and FilterIR and FilterEOD compute their totals from them.
    ''' </summary>
    Private Sub InventoryMaintenance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim filter As String

        Try
            TextBOLComment1.Text = My.Settings.EnergyBOLComment1
            TextBOLComment2.Text = My.Settings.EnergyBOLComment2
            'not service items
            Item_masterTableAdapter.Fill_NonService(Data.item_master)
            ' Builds the row filter for the tracked-item list. With transfer items enabled and a
            ' list returned, a trailing comma is trimmed and the list is closed, so "A,B," gives
            ' "im_track=1  or  im_item in(A,B)".
            filter = "im_track=1 "
            If My.Settings.InventoryTransferItems Then
                If InventoryTransferItems <> Nothing Then
                    If filter = "im_track=1 " Then filter += " or "
                    filter += " im_item in(" & InventoryTransferItems()
                    If filter.EndsWith(",") Then
                        filter = filter.Substring(0, filter.Length - 1)
                    End If
                    If filter <> "im_track=1" Then
                        filter += ")"
                    End If
                End If
            End If
            Item_masterBindingSource.Sort = "im_desc"

            Inventory_itemBindingSource.Sort = "im_desc"
            Inventory_itemBindingSource.Filter = filter
            Item_balanceTableAdapter.Fill(Data.item_balance)
            Inventory_balanceTableAdapter.Fill(Data.inventory_balance)
            SetupTranNumbers()
            ' Selects the last transaction number, which SetupTranNumbers makes the newest one.
            ComboTran.SelectedIndex = ComboTran.Items.Count - 1
            FilterIR()
            FilterEOD()
            CheckEnergy.Checked = True
            ' In percent mode the receive panel takes a start and an end percent in two boxes;
            ' otherwise one box takes a plain quantity.
            If My.Settings.EnergyEODPercent Then
                Label8.Text = "Start / End Percent:"
                Label7.Text = "Percent Full:"
                TextQtyIR2.Visible = True
            Else
                Label8.Text = "Quantity Received:"
                Label7.Text = "Quantity Remaining:"
                TextQtyIR2.Visible = False
            End If

            ' When LC is enabled, the print checkbox follows the saved LCPrint setting, and
            ' EnableLC then enables it only if IntL reports a connection.
            If (My.Settings.EnableLC) Then
                CheckPrintNS.Text = "Print report to LC printer"
                CheckPrintNS.Enabled = True
                CheckPrintNS.Checked = My.Settings.LCPrint
                EnableLC()
            End If
            If (My.Settings.EnableEpson) Or My.Settings.EnableNeptune Then
                CheckPrintNS.Text = "Print report to Epson printer"
                CheckPrintNS.Enabled = True
                CheckPrintNS.Checked = True
            End If
            ' With neither LC nor the other printer setting on, the connect button and the print
            ' checkbox are hidden.
            If Not My.Settings.EnableLC And Not My.Settings.EnableEpson Then
                ButtonLCConnect.Visible = False
                CheckPrintNS.Visible = False
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub Item_masterDataGridView_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles Item_masterDataGridView.CellValidated, Item_masterDataGridView.CellValueChanged
        Try
            ' Each validated cell is saved at once; Mono validates a cell before it commits the
            ' value, so a changed value is saved too. The receive and end-of-day lists are then
            ' refreshed because item fields such as the tracking flag may have changed; a list
            ' holding unsaved entries is left as it is, as its refill would drop them.
            Item_masterBindingSource.EndEdit()
            Item_masterTableAdapter.Update(Data.item_master)
            If Data.inventory_received.GetChanges() Is Nothing Then FilterIR()
            If Data.inventory_balance.GetChanges() Is Nothing Then FilterEOD()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub LinkClearFilter_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkClearFilter.LinkClicked
        ClearFilter()
        TextFilter.Focus()
    End Sub

    ''' <summary>
    ''' In VB an empty string equals Nothing, so erasing the text leaves the previous filter in
    ''' place; ClearFilter is what removes it.
    ''' </summary>
    Private Sub TextFilter_TextChanged(sender As Object, e As EventArgs) Handles TextFilter.TextChanged
        If Not TextFilter.Text = Nothing Then
            ApplyFilter(TextFilter.Text)
        End If
    End Sub

    ''' <summary>
    ''' Allows printing only while IntL is connected; otherwise the connect button stays available
    ''' and LCError is called.
    ''' </summary>
    Private Sub EnableLC()
        Try
            If IntL.Connected Then
                CheckPrintNS.Enabled = True
                ButtonLCConnect.Enabled = False
            Else
                CheckPrintNS.Enabled = False
                ButtonLCConnect.Enabled = True
                LCError()
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Records the counted end-of-day balance for the selected item and date. It overwrites the
    ''' existing row found by date and item rather than adding a duplicate, then copies the same
    ''' amount into the item's balance row for the LocInv location.
    ''' </summary>
    Private Sub AddEODItem()
        Dim row As data.item_balanceRow
        Dim erow As data.inventory_balanceRow
        Dim add As Boolean

        add = False
        Try
            erow = Data.inventory_balance.Rows.Find(New Object() {DateTimeEOD.Value.ToShortDateString, ComboItemEOD.SelectedValue})
            If erow Is Nothing Then
                add = True
                erow = Data.inventory_balance.NewRow
            End If
            With erow
                .ie_date = DateTimeEOD.Value.ToShortDateString
                .ie_item = ComboItemEOD.SelectedValue
                .ie_desc = ComboItemEOD.Text
                .ie_previous = TextRecentEOD.Text
                .ie_loaded = TextReceivedEOD.Text
                .ie_unloaded = TextUnloadedEOD.Text
                .ie_delivered = TextDeliveriesEOD.Text
                .ie_computed = TextBalanceEOD.Text
                ' In percent mode the entered figure is a percentage of truck capacity: 40 with a
                ' capacity of 3000 gives 40 / 100 * 3000 = 1200.
                If Not My.Settings.EnergyEODPercent Then
                    .ie_actual = TextQtyEOD.Text
                Else
                    .ie_actual = CDbl(TextQtyEOD.Text) / 100 * My.Settings.EnergyTruckCapacity
                End If
            End With
            If add Then
                Data.inventory_balance.Rows.Add(erow)
            End If
            ' item_balance is found by item and the LocInv setting, so the stored current balance
            ' follows the latest count.
            row = Data.item_balance.Rows.Find(New Object() {ComboItemEOD.SelectedValue, My.Settings.LocInv})
            With row
                .ib_date = DateTimeEOD.Value.ToShortDateString
                If Not My.Settings.EnergyEODPercent Then
                    .ib_balance = CDbl(TextQtyEOD.Text)
                Else
                    .ib_balance = CDbl(TextQtyEOD.Text) / 100 * My.Settings.EnergyTruckCapacity
                End If
            End With
            TextQtyEOD.Text = Nothing
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            erow = Nothing
            row = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Records a receipt, or an unload when unload is True, for the selected date, transaction and
    ''' item.
    ''' </summary>
    Private Sub AddIRItem(ByVal unload As Boolean)
        Dim irow As data.inventory_receivedRow
        Dim Qty As Double
        Dim iQty As Double
        Dim Delv As Double
        Dim Rec As Double
        Dim iseq As Long
        Dim add As Boolean

        Try
            Qty = TextReceivedIR.Text
            iQty = TextUnloadedIR.Text
            Delv = TextDeliveriesIR.Text
            Rec = TextRecentIR.Text
            ' The sequence comes from the same maximum-transaction query as SetupTranNumbers, plus
            ' one.
            iseq = getNextSeq()
            ' With transfer items on, the key and the row use the mapped transfer item, or the item
            ' itself when it has none. An existing row for date, transaction and item is overwritten
            ' rather than duplicated.
            Dim irItem As Object = ComboItemIR.SelectedValue
            If My.Settings.InventoryTransferItems Then
                Dim transfer As String = taIM.TransferItem(irItem)
                If transfer <> "" Then irItem = transfer
            End If
            irow = Data.inventory_received.Rows.Find(New Object() {DateTimeIR.Value.ToShortDateString, ComboTran.Text, irItem})
            If irow Is Nothing Then
                irow = Data.inventory_received.NewRow
                add = True
            End If
            With irow
                .ir_date = DateTimeIR.Value.ToShortDateString
                .ir_transaction = ComboTran.Text
                .ir_item = irItem
                .ir_desc = ComboItemIR.Text
                .ir_invoice = TextInvoice.Text
                .ir_vendor = TextVendor.Text
                ' Unloads are stored as negative quantities: 50 becomes -50.
                If unload Then
                    .ir_qty = CDbl(TextQtyIR1.Text) * -1
                Else
                    If Not My.Settings.EnergyEODPercent Then
                        .ir_qty = CDbl(TextQtyIR1.Text)
                    Else
                        ' In percent mode the quantity is the rise in fill level times capacity:
                        ' start 20, end 80 and capacity 3000 give (80 - 20) / 100 * 3000 = 1800.
                        .ir_qty = CDbl(TextQtyIR2.Text - TextQtyIR1.Text) / 100 * My.Settings.EnergyTruckCapacity
                    End If
                End If
                ' The new balance adds this entry to the totals shown on screen: 100 + 50 - 10 -
                ' 30 + 1800 = 1910.
                .ir_balance = Rec + Qty - iQty - Delv + .ir_qty
                .ir_seq = iseq
            End With
            If add Then
                Data.inventory_received.Rows.Add(irow)
            End If
            TextQtyIR1.Text = Nothing
            TextQtyIR2.Text = Nothing
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            irow = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Restricts the item grid to descriptions that start with the typed text, and to energy items
    ''' when the checkbox is ticked.
    ''' </summary>
    Private Sub ApplyFilter(ByVal sFilter As String)
        Dim safeFilter As String

        Try
            ' Doubling single quotes keeps the text inside the filter literal: O'Neil becomes
            ' 'O''Neil%'.
            safeFilter = Replace(sFilter, "'", "''")
            If CheckEnergy.Checked Then
                Item_masterBindingSource.Filter = "im_desc LIKE '" & safeFilter & "%' AND im_energy = 1"
            Else
                Item_masterBindingSource.Filter = "im_desc LIKE '" & safeFilter & "%'"
            End If
            Item_masterBindingSource.Sort = "im_desc"
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Before saving, adds a zero-quantity row to the current transaction for each tracked item
    ''' that has a non-zero computed balance on the receive date but no row yet. This way the saved
    ''' transaction carries a balance line for every such item.
    ''' </summary>
    Private Sub CalcIRBalance()
        Dim irow As data.inventory_receivedRow
        Dim erowx As EnergyItemInv
        Dim Balance As Double

        Try

            For Each row2 As data.item_masterRow In Data.item_master.Rows()
                If Not row2.Isim_trackNull() Then
                    If row2.im_track = 1 Then
                        erowx = New EnergyItemInv(row2.im_item, DateTimeIR.Value.ToShortDateString)
                        ' Balance is prior balance plus received minus deliveries minus unloaded:
                        ' 100 + 0 - 40 - 0 = 60 gives a row with quantity 0 and balance 60.
                        Balance = erowx.InvBalance + erowx.InvReceived - erowx.InvDeliveries - erowx.InvUnloaded
                        If Not Balance = 0 Then
                            irow = Data.inventory_received.Rows.Find(New Object() {DateTimeIR.Value.ToShortDateString, ComboTran.Text, row2.im_item})
                            If irow Is Nothing Then
                                erowx = New EnergyItemInv(row2.im_item, DateTimeIR.Value.ToShortDateString)
                                irow = Data.inventory_received.NewRow
                                irow.ir_balance = Balance
                                irow.ir_date = DateTimeIR.Value.ToShortDateString
                                irow.ir_desc = row2.im_desc
                                irow.ir_invoice = TextInvoice.Text
                                irow.ir_item = row2.im_item
                                irow.ir_qty = 0.0
                                irow.ir_transaction = ComboTran.Text
                                irow.ir_vendor = TextVendor.Text
                                Data.inventory_received.Rows.Add(irow)
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            irow = Nothing
            erowx = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Unticking the energy box and blanking the text do not reapply a filter, because TextChanged
    ''' ignores empty text. The filter is then removed directly.
    ''' </summary>
    Private Sub ClearFilter()
        Try
            CheckEnergy.Checked = False
            TextFilter.Text = Nothing
            Item_masterBindingSource.Filter = Nothing
            Item_masterBindingSource.Sort = "im_desc"
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the receive row picked in the grid, found by the item code in its second cell
    ''' together with the current date and transaction.
    ''' </summary>
    Private Sub DeleteIRItem()
        Dim iItem As String
        Dim a As DataRow

        Try
            iItem = Trim(Inventory_receivedDataGridView.SelectedRows(0).Cells(1).Value.ToString)
            a = Data.inventory_received.Rows.Find(New Object() {DateTimeIR.Value.ToShortDateString, ComboTran.Text, iItem})
            ' Delete only marks the row; the database row goes when inventory_received is next
            ' saved.
            a.Delete()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            a = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Reloads end-of-day rows for the chosen date. The delete, print and save buttons are usable
    ''' only when rows exist, and the totals and add button are then refreshed.
    ''' </summary>
    Private Sub FilterEOD()
        Try
            Inventory_balanceTableAdapter.Fill_Date(Data.inventory_balance, DateTimeEOD.Value.ToShortDateString)
            ButtonDeleteEOD.Enabled = Inventory_balanceDataGridView.Rows.Count <> 0
            ButtonPrintEOD.Enabled = Inventory_balanceDataGridView.Rows.Count <> 0
            ButtonSaveEOD.Enabled = Inventory_balanceDataGridView.Rows.Count <> 0
            GetEodData()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Lists transaction numbers for the receive date. Today, or a date with no transactions, also
    ''' gets the next new number; past dates list only existing ones. With a maximum of 3, today
    ''' lists 1 to 4 and a past date lists 1 to 3.
    ''' </summary>
    Private Sub SetupTranNumbers()
        Dim ltran As Integer
        Dim count As Integer

        Try
            ltran = 1
            Try
                ' If the query throws, for instance when no value comes back, the date is treated
                ' as having no transactions and only 1 is listed.
                ltran = Inventory_receivedTableAdapter.MaxTransaction(DateTimeIR.Value.ToShortDateString) + 1
            Catch ex As Exception
            End Try
            ComboTran.Items.Clear()
            If DateTimeIR.Value.ToShortDateString = Date.Now.ToShortDateString Or ltran = 1 Then
                For count = 1 To ltran
                    ComboTran.Items.Add(count)
                Next
            Else
                For count = 1 To ltran - 1
                    ComboTran.Items.Add(count)
                Next
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads receive rows for the date and transaction. Adding, saving and deleting are allowed
    ''' only for today's newest transaction; other choices switch the print button to reprint.
    ''' </summary>
    Private Sub FilterIR()
        Try
            If ComboItemIR.Items.Count <> 0 Then
                Inventory_receivedTableAdapter.Fill_Date_Tran(Data.inventory_received, DateTimeIR.Value.ToShortDateString, ComboTran.Text)
                ButtonPrintIR.Enabled = Inventory_receivedDataGridView.Rows.Count <> 0
                If DateTimeIR.Value.ToShortDateString = Date.Now.ToShortDateString And ComboTran.SelectedIndex = ComboTran.Items.Count - 1 Then
                    ButtonPrintIR.Text = "&Print"
                    ButtonSaveIR.Enabled = True
                    ButtonAddIR.Enabled = True
                    ButtonDeleteIR.Enabled = Inventory_receivedDataGridView.Rows.Count <> 0
                Else
                    ButtonPrintIR.Text = "&Reprint"
                    ButtonSaveIR.Enabled = False
                    ButtonAddIR.Enabled = False
                    ButtonDeleteIR.Enabled = False
                End If
                GetRecData()
            Else
                ButtonSaveIR.Enabled = False
                ButtonAddIR.Enabled = False
                ButtonDeleteIR.Enabled = False
                ButtonPrintIR.Enabled = False
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the selected item's prior balance, deliveries, received and unloaded totals for the
    ''' receive date, plus the computed balance, formatted to two decimals. With transfer items on,
    ''' the totals belong to the mapped transfer item.
    ''' </summary>
    Private Sub GetRecData()
        Dim row As EnergyItemInv

        Try
            If ComboItemIR.SelectedIndex >= 0 Then
                If My.Settings.InventoryTransferItems Then
                    row = New EnergyItemInv(taIM.TransferItem(ComboItemIR.SelectedValue), DateTimeIR.Value.ToShortDateString)
                Else
                    row = New EnergyItemInv(ComboItemIR.SelectedValue, DateTimeIR.Value.ToShortDateString)
                End If
                TextRecentIR.Text = FormatNumber(row.InvBalance, 2)
                TextDeliveriesIR.Text = FormatNumber(row.InvDeliveries, 2)
                TextReceivedIR.Text = FormatNumber(row.InvReceived, 2)
                TextUnloadedIR.Text = FormatNumber(row.InvUnloaded, 2)
                TextBalanceIR.Text = FormatNumber(row.InvBalance + row.InvReceived - row.InvDeliveries - row.InvUnloaded, 2)
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            row = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Fills the end-of-day totals the same way as GetRecData, but for the end-of-day date and
    ''' item.
    ''' </summary>
    Private Sub GetEodData()
        Dim row As EnergyItemInv
        Dim add As Boolean

        add = True
        Try
            If ComboItemEOD.SelectedIndex >= 0 Then
                If My.Settings.InventoryTransferItems Then
                    row = New EnergyItemInv(taIM.TransferItem(ComboItemEOD.SelectedValue), DateTimeEOD.Value.ToShortDateString)
                Else
                    row = New EnergyItemInv(ComboItemEOD.SelectedValue, DateTimeEOD.Value.ToShortDateString)
                End If
                TextRecentEOD.Text = FormatNumber(row.InvBalance, 2)
                TextDeliveriesEOD.Text = FormatNumber(row.InvDeliveries, 2)
                TextReceivedEOD.Text = FormatNumber(row.InvReceived, 2)
                TextUnloadedEOD.Text = FormatNumber(row.InvUnloaded, 2)
                TextBalanceEOD.Text = FormatNumber(row.InvBalance + row.InvReceived - row.InvDeliveries - row.InvUnloaded, 2)
            End If
            ' Adding stays enabled only while no loaded end-of-day row already matches the
            ' selected item, or its transfer item when that setting is on.
            ButtonAddEOD.Enabled = True
            If Not IsNothing(ComboItemEOD.SelectedValue) Then
                If My.Settings.InventoryTransferItems Then
                    For Each row2 As data.inventory_balanceRow In Data.inventory_balance
                        If taIM.TransferItem(ComboItemEOD.SelectedValue) = row2.ie_item Then
                            add = False
                        End If
                    Next
                Else
                    For Each row2 As data.inventory_balanceRow In Data.inventory_balance
                        If ComboItemEOD.SelectedValue = row2.ie_item Then
                            add = False
                        End If
                    Next
                End If
                ButtonAddEOD.Enabled = add
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            row = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Returns one more than the highest transaction number for the receive date, or 1 when the
    ''' query throws.
    ''' </summary>
    Private Function getNextSeq()
        Dim newSeq As Long
        newSeq = 1
        Try
            newSeq = Inventory_receivedTableAdapter.MaxTransaction(DateTimeIR.Value.ToShortDateString) + 1
        Catch ex As Exception
        End Try
        Return newSeq
    End Function

    ''' <summary>
    ''' Only shows or clears an error marker and never cancels, so focus can still leave the box.
    ''' The wording names the starting percent when the second box is enabled.
    ''' </summary>
    Private Sub TextQtyIR1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextQtyIR1.Validating
        If TextQtyIR1.Enabled And Not IsNumeric(TextQtyIR1.Text) Then
            If TextQtyIR2.Enabled Then
                ErrPro.SetError(TextQtyIR1, "Starting percent is required and must be a number.")
            Else
                ErrPro.SetError(TextQtyIR1, "Quantity is required and must be a number.")
            End If
        Else
            ErrPro.SetError(TextQtyIR1, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Marks the ending-percent box when it is enabled and its text is not numeric, and clears the
    ''' mark otherwise.
    ''' </summary>
    Private Sub TextQtyIR2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextQtyIR2.Validating
        If TextQtyIR2.Enabled And Not IsNumeric(TextQtyIR2.Text) Then
            ErrPro.SetError(TextQtyIR2, "Ending percent is required and must be a number.")
        Else
            ErrPro.SetError(TextQtyIR2, Nothing)
        End If
    End Sub


End Class
