' Handles the fuel dispatch form's toolbar buttons, grid context menu, grid events and timer for
' the list of fuel calls. Most handlers are thin wrappers that call form-level routines such as
' LoadCalls, SendCalls, SyncFuelCalls and EditCall, and pass any exception to ShowEx. Edits to
' calls follow one pattern: each selected grid row is mapped back to its row in the shared
' dataset's U7LPCALLS table by the key CNO, SEQ, DATEPK, fields are changed, MODIFIED is set to
' True, and SendCalls is called. Reloads pass the current ComboFilter value and ComboCreated index
' to LoadCalls, while filtering either rebuilds the load with a filter group or sets
' BindingSourceLP.Filter on rows already loaded.
Imports BelmeNia.Helpers

Partial Public Class FuelDispatch
    Inherits System.Windows.Forms.Form

#Region "Context Menu Events"
    ''' <summary>
    ''' Wraps UnscheduleLPCall so that a failure goes to ShowEx instead of leaving the menu click
    ''' handler.
    ''' </summary>
    Private Sub ContextLPUnschedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextLPUnschedule.Click
        Try
            UnscheduleLPCall()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The dialog is created before the Try so the Finally can dispose it on every path;
    ''' ScheduleLPCall runs only on OK, with the date the dialog exposes.
    ''' </summary>
    Private Sub ContextScheduleLPDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextScheduleLPDate.Click
        Dim form As New ScheduleCall
        Try
            If form.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ScheduleLPCall(form.ScheduleDate)
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            form.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Both Map Route menu items call the same CreateMap, so the two menus behave the same.
    ''' </summary>
    Private Sub MapRouteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MapRouteToolStripMenuItem.Click
        CreateMap()
    End Sub

    Private Sub MapRouteToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MapRouteToolStripMenuItem1.Click
        CreateMap()
    End Sub

    ''' <summary>
    ''' AddDriver here is a form type created with New, not the AddDriver method further down; the
    ''' driver is picked first, and DriverDeliveryMaps opens only when that pick ends with OK.
    ''' </summary>
    Private Sub UploadMapsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UploadMapsToolStripMenuItem.Click
        Dim DriverNum As Integer
        With New AddDriver
            .Text = "Select Driver"
            If .ShowDialog = DialogResult.OK Then
                DriverNum = .driver
                With New DriverDeliveryMaps
                    .DriverNum = DriverNum
                    .ShowDialog()
                End With
            End If
        End With
    End Sub
#End Region

#Region "Toolbar Events"
    ''' <summary>
    ''' AddCall does the work and has its own handler; this outer Try covers anything that still
    ''' escapes it.
    ''' </summary>
    Private Sub ButtonAddLPCall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddLPCall.Click
        Try
            AddCall()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' BatchDelivery gets the same dataset the grid uses, so rows it adds land in the shared
    ''' tables; on OK the total is refreshed and SendCalls runs.
    ''' </summary>
    Private Sub ButtonBatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBatch.Click
        Dim form As New BatchDelivery
        Try
            With form
                .FuelDataSet = dataset
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    TextTotalCalls.Text = DataGridLPCalls.RowCount
                    SendCalls()
                End If
            End With
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' Runs even after an error, so the Edit button is enabled only when the grid still has
            ' at least one row.
            ButtonEditLPCall.Enabled = (DataGridLPCalls.Rows.Count <> 0)
            form.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is deleted unless the user answers Yes; both call tables are purged in turn over a
    ''' local oConn that is separate from the form-level conn.
    ''' </summary>
    Private Sub ButtonDeleteCalls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteCalls.Click
        If MessageBox.Show("Are you sure you want to delete all of the closed calls?" & vbCrLf &
                           "This operation cannot be undone.", My.Application.Info.Title,
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim command As New OleDb.OleDbCommand
            Dim conn As New oConn
            Try
                conn.Open()
                command.Connection = conn.Connection
                ' The picker date is written as an eight-digit year-month-day number, so later
                ' days give larger numbers and <= removes calls on that day and every earlier day;
                ' status 7 and above counts as closed here.
                command.CommandText = "DELETE FROM U7LPCALLS WHERE LPSTATUS >= 7" & " AND LPDATE <= " & DateDeleteCalls.Value.ToString("yyyyMMdd")
                command.ExecuteNonQuery()
                ' The second table, U7RFCALLS, is purged with the same status and date rule on its
                ' own RF columns.
                command.CommandText = "DELETE FROM U7RFCALLS WHERE RFSTATUS >= 7" & " AND RFDATE <= " & DateDeleteCalls.Value.ToString("yyyyMMdd")
                command.ExecuteNonQuery()
                conn.Close()
            Catch ex As Exception
                ShowEx(ex, False, Nothing)
            Finally
                command.Dispose()
                conn.Dispose()
            End Try
        End If
    End Sub

    Private Sub DriverStartsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DriverStartsToolStripMenuItem.Click
        With New DriverStarts
            .ShowDialog()
        End With
    End Sub

    Private Sub ButtonEditLPCall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEditLPCall.Click
        Try
            EditCall()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the filter choices from U7FILTER, shows FilterGroup, and reloads the calls with the
    ''' chosen group and a tank version of it.
    ''' </summary>
    Private Sub ButtonFilterGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFilterGroup.Click
        Dim command As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader = Nothing
        Dim filterList As String
        Try
            DataGridLPCalls.ScrollBars = System.Windows.Forms.ScrollBars.Both

            ' Uses the form-level conn, opening it only when needed; it is left open afterwards
            ' because other routines share it.
            If Not conn.IsOpen Then conn.Open()
            command.Connection = conn.Connection
            command.CommandText = "SELECT * FROM U7FILTER"
            command.Prepare()
            reader = command.ExecuteReader
            While reader.Read
                ' filterList starts as Nothing, so the first row adds no leading comma; rows (A,
                ' North) and (B, South) give "A:North,B:South". An empty table leaves it Nothing,
                ' and Nothing is passed to the dialog.
                If Not IsNothing(filterList) Then
                    filterList &= String.Format(",{0}:{1}",
                                                reader.Item("FLSTRCD"),
                                                reader.Item("FLDESC"))
                Else
                    filterList = String.Format("{0}:{1}",
                                               reader.Item("FLSTRCD"),
                                               reader.Item("FLDESC"))
                End If
            End While
            reader.Close()

            With New FilterGroup
                .filterList = filterList
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    filterGroup = .filterString

                    If Not IsNothing(filterGroup) Then

                        'Tank filter
                        tankFilterGroup = filterGroup.Replace("CTDSC5", " (lpcno, lpseq) in (select ctcno, ctseq from u7cstnk where CTDSC5 ")
                        tankFilterGroup &= ")"
                    End If

                    ' Passes -1 where the other reloads pass ComboFilter.SelectedValue; when
                    ' filterGroup is Nothing, tankFilterGroup is not rebuilt and keeps its earlier
                    ' value.
                    LoadCalls(-1, ComboCreated.SelectedIndex, .filterString, tankFilterGroup)
                End If


            End With


        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' Closes the reader only if an exception left it open; the command is disposed, but
            ' the shared connection is not closed.
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
            command.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' LoadColumns runs after the dialog closes, whatever its result, so column layout reflects any
    ''' change made there.
    ''' </summary>
    Private Sub ButtonHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHide.Click
        HideDeliveries.ShowDialog()
        LoadColumns()
    End Sub

    ''' <summary>
    ''' Clearing the binding source filter only widens the in-memory view; nothing is reloaded from
    ''' the database.
    ''' </summary>
    Private Sub ButtonLPClearFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearFilter.Click
        BindingSourceLP.Filter = Nothing
        TextTotalCalls.Text = DataGridLPCalls.RowCount
    End Sub

    ''' <summary>
    ''' The five ComboBoxes are never placed on a form; they only carry distinct values to the
    ''' FilterCalls dialog.
    ''' </summary>
    Private Sub ButtonLPFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFilter.Click
        Dim ComboDR As New ComboBox 'DRIVER
        Dim ComboRT As New ComboBox 'ROUTE
        Dim ComboFT As New ComboBox 'FUELTYPE
        Dim ComboDT As New ComboBox 'DELIVERY TYPE
        Dim ComboST As New ComboBox 'STRUCK
        Dim flgTest As Boolean
        Dim form As FilterCalls
        Dim comboitem1 As Object
        Dim row As DataRow
        Try
            'LOOP THROUGH TABLE TO FILL COMBOS WITH UNIQUE ENTRIES
            For Each row In dataset.Tables("U7LPCALLS").Rows
                'COMBO DRIVER
                flgTest = True
                ' Each value is compared by its string form with every item already added, so DRVR
                ' values 5, 3, 5 yield the items 5 and 3; the same check repeats for each column.
                For Each comboitem1 In ComboDR.Items
                    If comboitem1.ToString = row("DRVR") Then flgTest = False
                Next
                If flgTest Then ComboDR.Items.Add(row("DRVR"))
                'COMBO ROUTE
                flgTest = True
                For Each comboitem1 In ComboRT.Items
                    If comboitem1.ToString = row("ROUTE") Then flgTest = False
                Next
                If flgTest Then ComboRT.Items.Add(row("ROUTE"))
                'COMBO FUEL TYPE
                flgTest = True
                For Each comboitem1 In ComboFT.Items
                    If comboitem1.ToString = row("FUEL") Then flgTest = False
                Next
                If flgTest Then ComboFT.Items.Add(row("FUEL"))
                'COMBO DELIVERY TYPE
                flgTest = True
                For Each comboitem1 In ComboDT.Items
                    If comboitem1.ToString = row("DELV") Then flgTest = False
                Next
                If flgTest Then ComboDT.Items.Add(row("DELV"))
                'COMBO DELIVERY STRUCK
                flgTest = True
                For Each comboitem1 In ComboST.Items
                    If comboitem1.ToString = row("STRUCK") Then flgTest = False
                Next
                If flgTest Then ComboST.Items.Add(row("STRUCK"))
            Next

            ' The lists are ordered by SortComboBox before the dialog sees them.
            SortComboBox(ComboDR)
            SortComboBox(ComboRT)
            SortComboBox(ComboFT)
            SortComboBox(ComboDT)
            SortComboBox(ComboST)

            form = New FilterCalls
            With form
                .ComboDR = ComboDR
                .ComboRT = ComboRT
                .ComboST = ComboST
                .ComboDT = ComboDT
                .ComboFT = ComboFT
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' FilterLP only narrows rows already loaded; Cancel leaves the current filter
                    ' as it was, and the count below is refreshed either way.
                    BindingSourceLP.Filter = .FilterLP
                End If
            End With
            TextTotalCalls.Text = DataGridLPCalls.RowCount

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonLPPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLPPrint.Click
        PrintLPCalls()
    End Sub

    Private Sub ButtonMapping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMapping.Click
        ' The mapping menu opens at the button, five pixels above its top edge.
        ContextMapping.Show(ButtonMapping, New Point(0, -5))
    End Sub

    Private Sub ButtonPrintSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrintSummary.Click
        PrintSummary()
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        Try
            ' Empty strings for the filter group and tank filter mean a refresh drops any group
            ' filter applied through ButtonFilterGroup.
            LoadCalls(ComboFilter.SelectedValue, ComboCreated.SelectedIndex, "", "")
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: fuel calls are saved, then the Nucomm changes, then the list is reloaded;
    ''' there is no Try, so an error here is not routed to ShowEx.
    ''' </summary>
    Private Sub ButtonSaveNucommChanges_Click(sender As Object, e As EventArgs) Handles ButtonSaveNucommChanges.Click
        saveFuelCalls()
        SaveNucommChanges()
        LoadCalls(ComboFilter.SelectedValue, ComboCreated.SelectedIndex, "", "")
    End Sub

    Private Sub ButtonSequenceCalls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSequenceCalls.Click
        Try
            ' Syncing first means the reload reads the calls after SyncFuelCalls has run.
            SyncFuelCalls()
            LoadCalls(ComboFilter.SelectedValue, ComboCreated.SelectedIndex, "", "")
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonSDExportAccounts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSDExportAccounts.Click
        If FolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The success message follows whenever SDExportAccounts returns; both optional
            ' arguments are passed as Nothing.
            SDExportAccounts(FolderBrowserDialog.SelectedPath, Nothing, Nothing)

            MessageBox.Show("The data has been exported sucessfully.", My.Application.Info.Title, MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub ButtonSDExportSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSDExportSchedule.Click
        ' The reload happens before the folder prompt, so it runs even when the user then cancels
        ' the export.
        LoadCalls(ComboFilter.SelectedValue, ComboCreated.SelectedIndex, "", "")

        If FolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SDExportOrders(FolderBrowserDialog.SelectedPath)
            MessageBox.Show("The data has been exported sucessfully.", My.Application.Info.Title, MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub ButtonSDImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSDImport.Click
        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The import runs only when a file was chosen.
            SDImportOrders(OpenFileDialog.FileName)
        End If
    End Sub


#End Region

#Region "Control Events"
    Private Sub ComboLPCreated_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCreated.SelectedIndexChanged
        Try

            ' LoadCalls runs only once IsLoaded is True; changes made while it is False just
            ' change the selection.
            If IsLoaded Then
                LoadCalls(ComboFilter.SelectedValue, ComboCreated.SelectedIndex, "", "")
                ' Focus goes back to the grid so keyboard work can continue on the reloaded list.
                DataGridLPCalls.Focus()
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ComboLPFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFilter.SelectedIndexChanged
        Try

            ' Same guard and reload as the Created combo, with both combos read each time so
            ' either change keeps the other's setting.
            If IsLoaded Then
                LoadCalls(ComboFilter.SelectedValue, ComboCreated.SelectedIndex, "", "")
                DataGridLPCalls.Focus()
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)

        End Try
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridLPCalls.CellDoubleClick
        Try
            ' EditCall works on the current selection rather than the clicked cell, and
            ' SyncFuelCalls follows so the edit is carried through.
            EditCall()
            SyncFuelCalls()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridLPCalls.CellEndEdit
        Dim row As DataRow
        Try
            ' Finds the data row behind the edited grid row by CNO, SEQ and DATEPK; if no row
            ' matches, Find returns Nothing and the next line raises an error that goes to ShowEx.
            row = dataset.Tables("U7LPCALLS").Rows.Find(New Object() {DataGridLPCalls.Item("CNO", e.RowIndex).Value,
                                                                     DataGridLPCalls.Item("SEQ", e.RowIndex).Value,
                                                                     DataGridLPCalls.Item("DATEPK", e.RowIndex).Value})
            row.Item("MODIFIED") = True

            SyncFuelCalls()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridLPCalls.CellMouseDown
        Try

            ' Header clicks have a negative row index and are ignored.
            If e.RowIndex < 0 Then
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                ' With Ctrl or Shift held, a right-click adds the row to the selection.
                If My.Computer.Keyboard.CtrlKeyDown Or My.Computer.Keyboard.ShiftKeyDown Then
                    DataGridLPCalls.Rows(e.RowIndex).Selected = True
                Else

                    ' Without modifiers the selection is replaced only when at most one row is
                    ' selected, so right-clicking a fourth row while three are selected keeps
                    ' those three and does not add the fourth.
                    If DataGridLPCalls.SelectedRows.Count <= 1 Then
                        DataGridLPCalls.ClearSelection()
                        DataGridLPCalls.Rows(e.RowIndex).Selected = True
                    End If

                End If
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridLPCalls.ColumnHeaderMouseClick
        Dim direction As System.ComponentModel.ListSortDirection
        Try
            ' The new direction flips the grid's current order: Ascending becomes Descending,
            ' while Descending or None becomes Ascending.
            Select Case DataGridLPCalls.SortOrder
                Case SortOrder.Ascending
                    direction = System.ComponentModel.ListSortDirection.Descending
                Case SortOrder.Descending
                    direction = System.ComponentModel.ListSortDirection.Ascending
                Case SortOrder.None
                    direction = System.ComponentModel.ListSortDirection.Ascending
            End Select

            ' The display columns sort by their underlying DATE, TIME, STATUS, SDATE, CDATE and
            ' RDATE columns; headers not listed get no Sort call here.
            Select Case DataGridLPCalls.Columns(e.ColumnIndex).Name
                Case "LP_CallDate"
                    DataGridLPCalls.Sort(DataGridLPCalls.Columns("DATE"), direction)
                Case "LP_CallTime"
                    DataGridLPCalls.Sort(DataGridLPCalls.Columns("TIME"), direction)
                Case "LP_Status"
                    DataGridLPCalls.Sort(DataGridLPCalls.Columns("STATUS"), direction)
                Case "LP_SchedDate"
                    DataGridLPCalls.Sort(DataGridLPCalls.Columns("SDATE"), direction)
                Case "LP_CompFillDate"
                    DataGridLPCalls.Sort(DataGridLPCalls.Columns("CDATE"), direction)
                Case "LP_ReqFill"
                    DataGridLPCalls.Sort(DataGridLPCalls.Columns("RDATE"), direction)
            End Select
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' SetWebStatus runs after every header click, whether or not a sort happened.
            SetWebStatus()
        End Try
    End Sub

    Private Sub DataGridLPCalls_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridLPCalls.DataBindingComplete
        Dim row As DataRow
        Try
            ' Replaces each STATUS code with the sm_desc found in dtSM by primary key; the first
            ' failure, such as a code missing from dtSM, stops the loop silently and later rows
            ' keep their previous text.
            For Each dgr As DataGridViewRow In DataGridLPCalls.Rows
                row = dtSM.Rows.Find(dgr.Cells("STATUS").Value)
                dgr.Cells("LP_Status").Value = row.Item("sm_desc")
            Next
        Catch ex As Exception

        Finally
            row = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Having a handler attached means the grid does not show its default data-error dialog; errors
    ''' are dropped.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridLPCalls.DataError
    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        Try
            ' Each tick calls SendCalls, and a failure is passed to ShowEx on that tick.
            SendCalls()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
#End Region
#Region "Call Handling"
    Private Sub AddCall()
        ' FuelCall is given the shared dataset, and SendCalls runs only when the dialog returns
        ' OK.
        Dim form As New FuelCall
        Try
            With form
                .FuelDataSet = dataset
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    SendCalls()
                End If
            End With
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' RowCount converts to Boolean here, so any nonzero count enables the button and zero
            ' disables it.
            ButtonEditLPCall.Enabled = DataGridLPCalls.RowCount
            TextTotalCalls.Text = DataGridLPCalls.RowCount
            form.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Sets the driver on each selected call whose status is 7 or below and then calls SendCalls.
    ''' </summary>
    Private Sub AddDriver(ByVal driver As String)
        Dim gridRow As System.Windows.Forms.DataGridViewRow
        Dim RowUpdate As DataRow

        Try
            For Each gridRow In DataGridLPCalls.SelectedRows
                RowUpdate = dataset.Tables("U7LPCALLS").Rows.Find(New Object() {gridRow.Cells("CNO").Value,
                                                                                gridRow.Cells("SEQ").Value,
                                                                                gridRow.Cells("DATEPK").Value})
                If RowUpdate.Item("STATUS") <= 7 Then
                    RowUpdate.Item("DRVR") = driver
                End If
                ' MODIFIED is set on every selected row, including rows above status 7 whose
                ' driver was left unchanged, such as a call cancelled with status 9.
                RowUpdate.Item("MODIFIED") = True

            Next gridRow

            SendCalls()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)

        End Try
    End Sub

    Private Sub CancelLPCall()
        Dim gridRow As System.Windows.Forms.DataGridViewRow
        Dim row As DataRow
        Dim message As String

        Try


            ' The prompt wording depends only on the count; with nothing selected the plural text
            ' is shown, the loop changes nothing, and SendCalls still runs.
            If DataGridLPCalls.SelectedRows.Count = 1 Then
                message = "Are you sure you want to cancel this fuel call?"
            Else
                message = "Are you sure you want to cancel these fuel calls?"
            End If

            If MessageBox.Show(message, My.Application.Info.Title,
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            For Each gridRow In DataGridLPCalls.SelectedRows
                row = dataset.Tables("U7LPCALLS").Rows.Find(New Object() {gridRow.Cells("CNO").Value,
                                                                          gridRow.Cells("SEQ").Value,
                                                                          gridRow.Cells("DATEPK").Value})

                ' Every selected call gets status 9 and is flagged MODIFIED.
                row.Item("STATUS") = 9 'Cancelled
                row.Item("MODIFIED") = True
            Next gridRow

            SendCalls()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)

        End Try
    End Sub
    ''' <summary>
    ''' Closes every selected call with the status, user and two comments entered in CloseCall.
    ''' </summary>
    Private Sub CloseLPCall()
        Dim gridRow As System.Windows.Forms.DataGridViewRow
        Dim form As New CloseCall
        Dim row As DataRow
        Dim user, Comment1, Comment2 As String
        Dim STATUS As Integer
        Try
            ' Only Cancel aborts; any other dialog result goes on to update the rows, and the
            ' Finally still disposes the dialog after the early exit.
            If form.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                user = form.ClosingUser
                Comment1 = form.Comment1
                Comment2 = form.Comment2
                STATUS = form.Status
            End If

            For Each gridRow In DataGridLPCalls.SelectedRows
                row = dataset.Tables("U7LPCALLS").Rows.Find(New Object() {gridRow.Cells("CNO").Value,
                                                                          gridRow.Cells("SEQ").Value,
                                                                          gridRow.Cells("DATEPK").Value})
                ' The same status, user and comments go to every selected row, with Comment1
                ' stored in CCMT3 and Comment2 in CCMT4.
                row.Item("STATUS") = STATUS
                row.Item("CUSR") = user
                row.Item("CCMT3") = Comment1
                row.Item("CCMT4") = Comment2
                row.Item("MODIFIED") = True
            Next gridRow
            SendCalls()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            form.Dispose()
        End Try
    End Sub
#End Region

End Class
