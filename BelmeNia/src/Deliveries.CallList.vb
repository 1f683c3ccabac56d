' Drives the delivery-call grid of the Deliveries form: loading the open or delivered calls for a
' driver, filtering them by route and scheduled date, showing the selected call's details, and
' remembering the grid's column layout and sort between sessions. Load restores the saved
' settings, calls LoadColumns and refills the table, and it and most controls end in FilterCalls.
' FilterCalls refetches fuel_calls for the current mode, builds one BindingSource filter,
' reapplies the saved sort and calls newCalls to colour the new calls. FormClosing and the Sorted
' handler write the layout and sort back to My.Settings, which Load reads the next time.
' SelectionChanged records _prevRow, which ButtonAcceptNewCall_Click later uses.
Imports BelmeNia.GarrarexGeneral
Imports System.Net.Mail

Partial Public Class Deliveries
    Inherits Form

#Region "Delivery awaray grid stuff"
    ''' <summary>
    ''' Stores the column the user sorted on and its direction, so FilterCalls can reapply them
    ''' after each refill, then recolours the new calls to match the reordered rows.
    ''' </summary>
    Private Sub DataGridCalls_Sorted(sender As Object, e As EventArgs) Handles DataGridCalls.Sorted

        Dim columnName = DataGridCalls.SortedColumn.Name
        My.Settings.driverSortcolumns1 = columnName
        ' SortOrder is saved as its enum number (1 ascending, 2 descending), which is the value
        ' FilterCalls tests for 2.
        My.Settings.driverSortOrder = DataGridCalls.SortOrder

        My.Settings.Save()
        newCalls()

    End Sub

    ''' <summary>
    ''' Marks the grid as bound. FilterCalls reapplies the saved sort only once this flag is set.
    ''' </summary>
    Private Sub DataGridCalls_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridCalls.DataBindingComplete
        isLoaded = True
    End Sub

    ''' <summary>
    ''' Handling DataError at all stops the grid from showing its default error dialog when a cell
    ''' value cannot be shown or parsed.
    ''' </summary>
    Private Sub DataGridCalls_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridCalls.DataError
        Try
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the detail panel from the single selected call. The row is looked up in fuel_calls by
    ''' its four key cells, and the special instructions come from tank_master queries. Nothing is
    ''' filled when zero or several rows are selected.
    ''' </summary>
    Private Sub DataGridCalls_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridCalls.SelectionChanged


        Dim rowFuelCalls As data.fuel_callsRow
        Dim rowTank_Master As data.tank_masterRow
        Dim tankMasterDA As New dataTableAdapters.tank_masterTableAdapter
        Dim fuel1 As String
        Dim Gallons As String
        Dim Product As String
        Dim psName1 As String
        Dim psName2 As String
        Dim psName3 As String
        Dim psName4 As String
        Dim psQuantity1 As String
        Dim psQuantity2 As String
        Dim psQuantity3 As String
        Dim psQuantity4 As String

        Dim account As Long
        Dim tankNum As Long

        Dim dateNumber As Integer
        Dim time As Integer
        Dim item1 As String

        Dim itemMasterDA As New dataTableAdapters.item_masterTableAdapter

        Try
            If DataGridCalls.SelectedRows.Count = 1 Then
                ButtonSendNote.Enabled = True
                ' These assignments convert cell values implicitly, so a DBNull or non-numeric key
                ' cell throws and goes to the general handler.
                account = DataGridCalls.SelectedRows(0).Cells("fc_account").Value
                tankNum = DataGridCalls.SelectedRows(0).Cells("fc_tank").Value
                dateNumber = DataGridCalls.SelectedRows(0).Cells("fc_date2").Value
                time = DataGridCalls.SelectedRows(0).Cells("fc_time").Value
                item1 = DataGridCalls.SelectedRows(0).Cells("fc_item1").Value

                ' Rows.Find needs fuel_calls to have a primary key of account, tank, date2 and
                ' time, given in that order. A missing row returns Nothing and leaves the panel as
                ' it was.
                rowFuelCalls = CType(data.fuel_calls.Rows.Find(New Object() {account, tankNum, dateNumber, time}), data.fuel_callsRow)
                rowTank_Master = CType(data.tank_master.Rows.Find(New Object() {account, tankNum}), data.tank_masterRow)

                If rowFuelCalls IsNot Nothing Then

                    TextName.Text = rowFuelCalls.fc_name
                    TextAddress1.Text = rowFuelCalls.fc_address1
                    TextAddress2.Text = rowFuelCalls.fc_address2
                    ' Only the city and state are joined here. For example, "CITY" and "ST" give
                    ' "CITY ST", and Trim removes the extra space when one part is blank.
                    TextCityStateZip.Text = Trim(rowFuelCalls.fc_city & " " & rowFuelCalls.fc_state)

                    ' Null phones show as "0" rather than being passed to cPhone. The typed
                    ' properties would throw StrongTypingException on a DBNull column.
                    If Not IsDBNull(rowFuelCalls("fc_homephone")) Then
                        TextBoxHomePhone.Text = cPhone(rowFuelCalls.fc_homephone)
                    Else
                        TextBoxHomePhone.Text = "0"
                    End If


                    If Not IsDBNull(rowFuelCalls("fc_cellphone")) Then
                        TextBoxCellPhone.Text = cPhone(rowFuelCalls.fc_cellphone)
                    Else
                        TextBoxCellPhone.Text = "0"
                    End If

                    TextComments1.Text = rowFuelCalls.fc_ocomment1

                    TextComments2.Text = rowFuelCalls.fc_ocomment2
                    TextComments3.Text = rowFuelCalls.fc_ccomment1
                    TextComments4.Text = rowFuelCalls.fc_ccomment2

                    TextOpenedBy.Text = Trim(rowFuelCalls.fc_ouser)
                    TextARMemo.Text = Trim(rowFuelCalls.fc_armemo)

                    If Not IsDBNull(rowFuelCalls("fc_contact")) Then
                        TextContact.Text = rowFuelCalls.fc_contact
                    Else
                        TextContact.Text = ""
                    End If

                    ' The five instruction lines are read one query each from tank_master through
                    ' the adapter, not from the loaded rows.
                    TextSpecIns1.Text = tankMasterDA.TankIns1(account, tankNum)
                    TextSpecIns2.Text = tankMasterDA.TankIns2(account, tankNum)
                    TextSpecIns3.Text = tankMasterDA.TankIns3(account, tankNum)
                    TextSpecIns4.Text = tankMasterDA.TankIns4(account, tankNum)
                    TextSpecIns5.Text = tankMasterDA.TankIns5(account, tankNum)

                    TextBigComment.Text = rowFuelCalls.fc_bigComment


                    TextAddress1.ForeColor = color
                    TextAddress2.ForeColor = color
                    TextComments1.ForeColor = color
                    TextComments2.ForeColor = color
                    TextComments3.ForeColor = color
                    TextComments4.ForeColor = color
                    TextCityStateZip.ForeColor = color
                    TextBoxCellPhone.ForeColor = color
                    TextBoxHomePhone.ForeColor = color
                    TextOpenedBy.ForeColor = color
                    TextARMemo.ForeColor = color
                    TextName.ForeColor = color

                    ' The runout and leak fields are hidden first on every selection, so a flag
                    ' from the previous call never carries over. They are shown again below only
                    ' for a flagged call.
                    Labelrunout.Visible = False
                    TextRunout.Visible = False
                    LabelLeak.Visible = False
                    TextLeak.Visible = False

                    TextUPR.Text = rowFuelCalls.fc_upr

                    ' With an empty item code, Product stays Nothing and the product box is
                    ' cleared. Otherwise it reads as the description followed by the trimmed code
                    ' in parentheses.
                    If item1 <> "" Then Product = String.Format("{0} ({1})", itemMasterDA.ItemDescription(item1.Trim), item1.Trim)
                    TextProduct.Text = Product

                    ' A fill order shows "Fill" instead of a quantity. When the item cell is "0"
                    ' and the call is not a fill, Gallons stays Nothing and the box is cleared.
                    If DataGridCalls.SelectedRows(0).Cells("fc_fill").Value = "Y" Then
                        Gallons = "Fill"
                    ElseIf DataGridCalls.SelectedRows(0).Cells("fc_item1").Value <> "0" Then
                        Gallons = DataGridCalls.SelectedRows(0).Cells("fc_quantity").Value

                    End If

                    TextGallons.Text = Gallons


                    ' Runout and leak flags apply only under the AgVV8 or agvv81 setting, the same
                    ' condition LoadColumns uses to show those columns.
                    If My.Settings.AgVV8 = True Or My.Settings.agvv81 = True Then

                        If Not IsDBNull(rowFuelCalls("fc_runout")) Then

                            If rowFuelCalls.fc_runout = "Y" Then
                                Labelrunout.Visible = True
                                TextRunout.Visible = True
                                TextRunout.Text = "Y"
                                TextRunout.BackColor = runoutColor
                            End If
                        End If

                        If Not IsDBNull(rowFuelCalls("fc_leak")) Then
                            If rowFuelCalls.fc_leak = "Y" Then
                                LabelLeak.Visible = True
                                TextLeak.Visible = True
                                TextLeak.Text = "Y"
                                TextLeak.BackColor = runoutColor
                            End If
                        End If
                    End If

                End If
            End If

        Catch ex As StrongTypingException

        Catch ex As Exception
            ' A StrongTypingException from a null typed column is dropped above, leaving the
            ' fields filled up to that point. Every other error goes to ShowEx.
            ShowEx(ex, False, Nothing)
        Finally
            ' The selected row index is kept even when the lookup fails, because
            ' ButtonAcceptNewCall_Click resets that row's colour.
            If DataGridCalls.RowCount <> 0 Then
                If DataGridCalls.SelectedRows.Count <> 0 Then
                    _prevRow = DataGridCalls.SelectedRows(0).Index
                End If
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Refetches every call whenever the form is entered, then lets FilterCalls refill the table
    ''' again for the current driver and mode. An InvalidOperationException here is ignored.
    ''' </summary>
    Private Sub Deliveries_Enter(sender As Object, e As EventArgs) Handles Me.Enter
        Try
            data.fuel_calls.Rows.Clear()
            Me.Fuel_callsTableAdapter.Fill(Me.data.fuel_calls)
            FilterCalls()

        Catch ex As InvalidOperationException

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the route, the column widths and the column order to My.Settings when the form closes.
    ''' Any error is discarded, so closing never stops.
    ''' </summary>
    Private Sub Deliveries_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Dim columnTable As String
        Dim columnIndex As String
        Dim cRow As DataRow
        Dim cView As DataView
        Dim e1 As Exception

        Try
            Dim appSettings = My.Settings
            appSettings.DriverDefaultRoute = TextRoute.Text.Trim
            appSettings.Save()

            ' Each column adds a row to columnListing for the order string, and a "name//width"
            ' entry to the width string. For example, two columns give
            ' "fc_name//130,fc_city//110".
            For i = 0 To DataGridCalls.Columns.Count - 1
                cRow = columnListing.NewRow
                cRow.Item("columnName") = DataGridCalls.Columns(i).Name
                cRow.Item("columnListIndex") = DataGridCalls.Columns(i).DisplayIndex

                Try
                    ' A failing row add is kept in e1 and the loop goes on, so the width string is
                    ' still complete.
                    columnListing.Rows.Add(cRow)
                Catch ex As Exception
                    e1 = ex
                End Try

                If columnTable <> vbNullString Then
                    columnTable = columnTable & String.Format(",{0}//{1}", DataGridCalls.Columns(i).Name, DataGridCalls.Columns(i).Width)
                Else
                    columnTable = columnTable & String.Format("{0}//{1}", DataGridCalls.Columns(i).Name, DataGridCalls.Columns(i).Width)
                End If
            Next i

            ' Sorting by display index yields, for example, "fc_name:0,fc_city:1". LoadColumns
            ' assigns the indexes in this ascending order, so each column placed earlier keeps its
            ' position.
            cView = New DataView(columnListing)
            cView.Sort = "columnListIndex ASC"
            For Each Row As DataRowView In cView

                If columnIndex <> vbNullString Then
                    columnIndex = columnIndex & String.Format(",{0}:{1}", Row.Item("columnName"), Row.Item("columnListIndex"))
                Else

                    columnIndex = columnIndex & String.Format("{0}:{1}", Row.Item("columnName"), Row.Item("columnListIndex"))
                End If
            Next

            My.Settings.ColumnWidths = columnTable
            My.Settings.driverColumnOrder = columnIndex

            ' With no sorted column, the sort saved earlier is kept.
            If DataGridCalls.SortedColumn IsNot Nothing Then
                My.Settings.driverSortcolumns1 = DataGridCalls.SortedColumn.Name
                My.Settings.driverSortOrder = DataGridCalls.SortOrder
            End If

            My.Settings.Save()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Deliveries_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus

    End Sub

    ''' <summary>
    ''' Restores the saved route, driver, columns and date filter, then fills the calls. bIsLoading
    ''' stops the date picker's handler from saving the value put back here.
    ''' </summary>
    Private Sub Deliveries_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ButtonDelivered.Visible = Not My.Settings.hideDelivered

            bIsLoading = True
            isLoaded = False
            _callMode = "U"

            ' Setting the route and driver text fires their TextChanged handlers, so FilterCalls
            ' already runs here, before the columns are loaded.
            If My.Settings.DriverDefaultRoute <> "" Then TextRoute.Text = My.Settings.DriverDefaultRoute.Trim
            TextDriver.Text = My.Settings.EnergyDriver

            LoadColumns()

            If EnableMapping Then
                ButtonShowMap.Visible = True
            End If

            If My.Settings.GarrarexInvoice Or My.Settings.MapFilter Then
                ButtonShowAll.Visible = True
                ' CInt throws on a non-numeric driver, which ends the load in the general handler.
                ' The Finally block still runs.
                Me.Fuel_callsTableAdapter.FillMapFilter(Me.data.fuel_calls, CInt(TextDriver.Text))
                ' This filter and sort are replaced when FilterCalls runs in the Finally block.
                Me.Fuel_callsBindingSource.Filter = " fc_driver = " & TextDriver.Text
                Me.Fuel_callsBindingSource.Sort = "fc_sdate,fc_sseq"

            Else
                Me.Fuel_callsTableAdapter.Fill_OpenCalls_Driver(Me.data.fuel_calls, CInt(TextDriver.Text))
            End If

            ' A Date setting that was never set equals Nothing (Date.MinValue), so that case shows
            ' a blank picker instead of a date.
            If My.Settings.scheduledDateFilter <> Nothing Then
                DateTimeScheduledDateFilter.Value = My.Settings.scheduledDateFilter
            Else
                DateTimeScheduledDateFilter.CustomFormat = " "
            End If

        Catch ex As StrongTypingException

        Catch ex As ConstraintException

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            bIsLoading = False
            ' The list is bound by now. Mono raises no DataBindingComplete when the list is filled.
            isLoaded = True
            ' Records the row selected after binding, as SelectionChanged would, so accepting a
            ' new call has a row to reset.
            If DataGridCalls.SelectedRows.Count = 1 Then
                _prevRow = DataGridCalls.SelectedRows(0).Index
            End If

            FilterCalls()
        End Try
    End Sub

    ''' <summary>
    ''' For each grid row, looks up the tank's bill-to account and writes it to cell 3 when it
    ''' differs from cell 2, or a blank when it is the same. Cells are addressed by position here,
    ''' not by name. Any error ends the loop silently.
    ''' </summary>
    Private Sub addBillTo()
        Try

            Dim i As Integer
            Dim pAccount As Object
            Dim tankMasterDA As New dataTableAdapters.tank_masterTableAdapter

            For i = 0 To DataGridCalls.Rows.Count - 1

                pAccount = tankMasterDA.BillToAccount(DataGridCalls.Rows(i).Cells("fc_account").Value, DataGridCalls.Rows(i).Cells("fc_tank").Value)

                If pAccount <> DataGridCalls.Rows(i).Cells(2).Value Then
                    DataGridCalls.Rows(i).Cells(3).Value = pAccount
                Else
                    DataGridCalls.Rows(i).Cells(3).Value = ""
                End If

            Next i

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Refetches fuel_calls for the current mode and driver, then builds one filter expression from
    ''' the route, the driver (for delivered calls) and the scheduled date. For example, route R,
    ''' delivered mode, driver 7 and a date give "fc_route = 'R' and fc_driver = 7 and fc_sdate =
    ''' #m/d/y#". A blank result shows every fetched row.
    ''' </summary>
    Private Sub FilterCalls()
        Dim value As String = Nothing

        Try
            ' A blank or non-numeric driver leaves the grid as it is, which also protects the CInt
            ' calls below.
            If Not IsNumeric(TextDriver.Text) Then Exit Sub
            ' Route "0" or blank means any route. Single quotes are doubled so a route such as A'1
            ' becomes 'A''1' inside the expression.
            If Not TextRoute.Text = "0" And Not TextRoute.Text = Nothing Then
                If value <> vbNullString Then
                    value = value & String.Format(" and fc_route = '{0}'", TextRoute.Text.Replace("'", "''"))
                Else
                    value = String.Format("fc_route = '{0}'", TextRoute.Text.Replace("'", "''"))
                End If
            End If

            If _callMode <> "U" Then
                ' Delivered calls are the closed ones, of this driver unless the driver is 0.
                Me.Fuel_callsTableAdapter.FillClosedCalls(Me.data.fuel_calls)
                ' Closed calls are fetched for all drivers, so the driver is narrowed in the
                ' filter instead. For example, driver 7 adds "fc_driver = 7".
                If TextDriver.Text <> "0" Then value = If(value <> vbNullString, value & " and ", "") & "fc_driver = " & CInt(TextDriver.Text)
                Me.Fuel_callsBindingSource.Sort = "fc_sdate,fc_sseq"

            ElseIf My.Settings.MapFilter = True Then

                ' Driver "0" fetches the calls of every driver. _showALL picks the open-calls
                ' query for one fill only and is reset in Finally.
                If TextDriver.Text = "0" Then
                    Me.Fuel_callsTableAdapter.FillMapFilterNoDriver(Me.data.fuel_calls)
                    Me.Fuel_callsBindingSource.Filter = ""
                Else
                    If Not _showALL Then
                        Me.Fuel_callsTableAdapter.FillMapFilter(Me.data.fuel_calls, CInt(TextDriver.Text))
                    Else
                        Me.Fuel_callsTableAdapter.FillMapFilterOpenCallsDriver(Me.data.fuel_calls, CInt(TextDriver.Text))
                    End If
                End If

                Me.Fuel_callsBindingSource.Sort = "fc_sdate,fc_sseq"

            Else

                If TextDriver.Text = "0" Then
                    Me.Fuel_callsTableAdapter.FillOpenCalls(Me.data.fuel_calls)
                    Me.Fuel_callsBindingSource.Filter = ""
                Else
                    Me.Fuel_callsTableAdapter.Fill_OpenCalls_Driver(Me.data.fuel_calls, CInt(TextDriver.Text))
                End If

                Me.Fuel_callsBindingSource.Sort = "fc_sdate,fc_sseq"
            End If

            If My.Settings.scheduledDateFilter <> Nothing Then
                ' Builds a literal such as #3/5/Y# for month 3, day 5 and year Y. DataView
                ' expressions read #...# dates in month/day/year order.
                Dim dateIn As String = String.Format("#{0}/{1}/{2}#",
                                                    DateTimeScheduledDateFilter.Value.Month,
                                                    DateTimeScheduledDateFilter.Value.Day,
                                                    DateTimeScheduledDateFilter.Value.Year)
                If value <> vbNullString Then
                    value = value & String.Format(" and fc_sdate = {0}", dateIn)
                Else
                    value = String.Format("fc_sdate = {0}", dateIn)
                End If

                Me.Fuel_callsBindingSource.Sort = "fc_sdate,fc_sseq"
            End If

            ' Clears the detail panel when the grid has no rows, since SelectionChanged fills it
            ' only for a single selected row.
            If DataGridCalls.Rows.Count = 0 Then

                TextAddress1.Text = Nothing
                TextAddress2.Text = Nothing
                TextARMemo.Text = Nothing
                TextBoxCellPhone.Text = Nothing
                TextBoxHomePhone.Text = Nothing
                TextCityStateZip.Text = Nothing
                TextComments1.Text = Nothing
                TextComments2.Text = Nothing
                TextComments3.Text = Nothing
                TextComments4.Text = Nothing
                TextName.Text = Nothing
                TextOpenedBy.Text = Nothing
                TextSpecIns1.Text = Nothing
                TextSpecIns2.Text = Nothing
                TextSpecIns3.Text = Nothing
                TextSpecIns4.Text = Nothing
                TextSpecIns5.Text = Nothing

            End If


            ' Applied last, this replaces any filter set in the branches above, including the
            ' blank ones.
            Me.Fuel_callsBindingSource.Filter = value

            If isLoaded Then
                If My.Settings.driverSortcolumns1 <> "" Then
                    Dim col As String
                    col = My.Settings.driverSortcolumns1
                    ' A stored order of 2 is SortOrder.Descending. Any other stored value sorts
                    ' ascending.
                    If My.Settings.driverSortOrder = 2 Then
                        DataGridCalls.Sort(DataGridCalls.Columns(col), System.ComponentModel.ListSortDirection.Descending)
                    Else
                        DataGridCalls.Sort(DataGridCalls.Columns(col), System.ComponentModel.ListSortDirection.Ascending)
                    End If
                End If
            End If
            newCalls()

            ' The invoice number column follows the GarrarexInvoice setting every time, whatever
            ' LoadColumns set.
            DataGridCalls.Columns("fc_invoiceNumber").Visible = My.Settings.GarrarexInvoice

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            _bLoaded = True
            ' Reset after every run, so the open-calls-for-driver fetch applies to a single
            ' refresh.
            _showALL = False
        End Try
    End Sub

    ''' <summary>
    ''' Sets column visibility, widths and display order from My.Settings, after showing every
    ''' column first so that only the saved lists and fixed rules hide columns.
    ''' </summary>
    Private Sub LoadColumns()
        Dim columns As String = My.Settings.DeliveriesColumns
        Try
            For i = 0 To DataGridCalls.ColumnCount - 1
                DataGridCalls.Columns(i).Visible = True
            Next

            DataGridCalls.Columns("fc_leak").Visible = My.Settings.AgVV8 = True Or My.Settings.agvv81 = True
            DataGridCalls.Columns("fc_runout").Visible = My.Settings.AgVV8 = True Or My.Settings.agvv81 = True
            DataGridCalls.Columns("fc_lastDeliberyDate").Visible = My.Settings.AgVV8 = True Or My.Settings.agvv81 = True
            DataGridCalls.Columns("fc_billToOnFly").Visible = False

            ' DeliveriesColumns is a comma list of the names of columns to hide.
            If columns <> vbNullString Then
                Dim columnNames() = columns.Split(",")
                For Each columnName As String In columnNames
                    DataGridCalls.Columns(columnName).Visible = False
                Next
            End If

            If My.Settings.GarrarexInvoice Or My.Settings.GarrarexInvoice Then
                DataGridCalls.Columns("fc_invoiceNumber").Visible = True
            Else
                DataGridCalls.Columns("fc_invoiceNumber").Visible = False
            End If

            DataGridCalls.Columns("fc_modified").Visible = False
            DataGridCalls.Columns("fc_lastfill").Visible = False

            ' Widths are read back from FormClosing's "name//width" list. Splitting on "/" with
            ' RemoveEmptyEntries turns "fc_name//130" into "fc_name" and "130".
            If My.Settings.ColumnWidths.Contains("//") Then
                Dim columnWidth = My.Settings.ColumnWidths.Split(",")

                For Each column In columnWidth
                    Dim columnNameMaxSize = column.Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim columnName = columnNameMaxSize(0)
                    Dim maxSIze = columnNameMaxSize(1)

                    For i = 0 To DataGridCalls.Columns.Count - 1
                        ' A fixed Width only holds once auto-sizing is off, so AutoSizeMode is
                        ' cleared while the name is searched.
                        DataGridCalls.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

                        If DataGridCalls.Columns(i).Name = columnName Then
                            DataGridCalls.Columns(i).Width = maxSIze
                            Exit For
                        End If
                    Next
                Next
            Else
                ' Without saved widths, three address columns get fixed widths and every other
                ' column is sized to its content.
                For i = 0 To DataGridCalls.Columns.Count - 1
                    DataGridCalls.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet
                    Select Case DataGridCalls.Columns(i).Name
                        Case "fc_name"
                            DataGridCalls.Columns(i).Width = 130
                        Case "fc_city"
                            DataGridCalls.Columns(i).Width = 110
                        Case "fc_address1"
                            DataGridCalls.Columns(i).Width = 125
                        Case Else
                            DataGridCalls.AutoResizeColumn(i)
                    End Select
                Next
            End If

            columns = My.Settings.driverColumnOrder
            ' Each "name:index" entry sets that column's DisplayIndex. FormClosing writes the
            ' entries in ascending index order, so each later assignment leaves the columns
            ' already placed where they are.
            If columns <> vbNullString Then
                Dim columnNames = columns.Split(",")
                For Each columnInfo As String In columnNames
                    Dim columnInfo1 = columnInfo.Split(":")

                    DataGridCalls.Columns(columnInfo1(0)).DisplayIndex = CInt(columnInfo1(1))
                Next
            End If

            ' Hidden whatever the saved list says.
            DataGridCalls.Columns("fc_callID").Visible = False
            DataGridCalls.Columns("fc_discount").Visible = False

        Catch ex As NullReferenceException

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' Hidden in Finally, so this column is hidden even after an error ends the method
            ' early.
            DataGridCalls.Columns("fc_overrideCOD").Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' Each keystroke in the driver box refetches and refilters the calls.
    ''' </summary>
    Private Sub TextDriver_TextChanged(sender As Object, e As EventArgs) Handles TextDriver.TextChanged

        FilterCalls()

    End Sub

    ''' <summary>
    ''' Each keystroke in the route box refetches and refilters the calls.
    ''' </summary>
    Private Sub TextRoute_TextChanged(sender As Object, e As EventArgs) Handles TextRoute.TextChanged

        FilterCalls()

    End Sub


    ''' <summary>
    ''' Colours the leading run of rows marked fc_newCall = "Y" in salmon and stops at the first row
    ''' that is not marked. For example, marks Y, Y, N, Y colour only the first two rows.
    ''' </summary>
    Private Sub newCalls()
        Dim cnt As Integer

        Try
            If DataGridCalls.RowCount = 0 Then Exit Sub
            _bLoaded = False
            cnt = 0

            ' The current sort string is kept in _currentSort before the rows are coloured.
            _currentSort = Fuel_callsBindingSource.Sort

            For Each row As DataGridViewRow In DataGridCalls.Rows
                cnt = cnt + 1
                If row.Cells("fc_newCall").Value = "Y" Then
                    row.DefaultCellStyle.BackColor = Color.Salmon
                Else
                    Exit For
                End If
            Next

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            _bLoaded = True
        End Try

    End Sub

    ''' <summary>
    ''' Clears the new-call mark on the first grid row and saves that change through the adapter.
    ''' The row recorded in _prevRow is set back to white, and newCalls recolours whatever marked
    ''' rows lead the grid.
    ''' </summary>
    Private Sub ButtonAcceptNewCall_Click(sender As Object, e As EventArgs) Handles ButtonAcceptNewCall.Click
        Try

            ' The first row is used because new calls are coloured only while they lead the grid.
            ' With no rows this throws, and the empty handler drops the error.
            Dim account As Long = DataGridCalls.Rows(0).Cells("fc_account").Value
            Dim tankNum As Long = DataGridCalls.Rows(0).Cells("fc_tank").Value
            Dim dateNumber As Integer = DataGridCalls.Rows(0).Cells("fc_date2").Value
            Dim time As Integer = DataGridCalls.Rows(0).Cells("fc_time").Value

            Dim rDelivery As data.fuel_callsRow = CType(data.fuel_calls.Rows.Find(New Object() {account, tankNum, dateNumber, time}), data.fuel_callsRow)
            If Not IsNothing(rDelivery) Then
                If rDelivery.fc_newCall = "Y" Then
                    rDelivery.fc_newCall = ""
                    DataGridCalls.Rows(_prevRow).DefaultCellStyle.BackColor = Color.White
                    ' Update writes the cleared mark back to the database, so the call is no
                    ' longer marked on the next fill.
                    Me.Fuel_callsTableAdapter.Update(Me.data.fuel_calls)
                End If
            End If
        Catch ex As Exception

        Finally
            newCalls()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the scheduled date filter: the setting goes back to no date and the picker shows
    ''' blank until a date is picked again.
    ''' </summary>
    Private Sub ButtonClearDate_Click(sender As Object, e As EventArgs) Handles ButtonClearDate.Click
        My.Settings.scheduledDateFilter = Nothing
        My.Settings.Save()
        DateTimeScheduledDateFilter.CustomFormat = " "
        FilterCalls()
    End Sub

    ''' <summary>
    ''' A picked date filters the calls to those scheduled that day, and is kept for the next time
    ''' the list opens. The date the load puts back is not picked again.
    ''' </summary>
    Private Sub DateTimeScheduledDateFilter_ValueChanged(sender As Object, e As EventArgs) Handles DateTimeScheduledDateFilter.ValueChanged
        ' The date put back during Load must not be saved again or refilter the grid.
        If bIsLoading Then Exit Sub
        My.Settings.scheduledDateFilter = DateTimeScheduledDateFilter.Value.Date
        My.Settings.Save()
        ' Restores a visible format after ButtonClearDate_Click blanked it with a single space.
        DateTimeScheduledDateFilter.CustomFormat = "MM/dd/yyyy"
        FilterCalls()
    End Sub

    ''' <summary>
    ''' Switches the list between the open calls (mode "U") and the delivered ones, where the
    ''' Delivered button puts the selected call back among the open calls.
    ''' </summary>
    Private Sub ButtonShowDelivered_Click(sender As Object, e As EventArgs) Handles ButtonShowDelivered.Click
        ' Mode "U" selects the open-call queries in FilterCalls. Any other mode selects the
        ' closed-call query.
        If _callMode = "U" Then
            _callMode = "D"
            ButtonShowDelivered.Text = "Show Open Calls"
            ButtonDelivered.Text = "&Not Delivered"
        Else
            _callMode = "U"
            ButtonShowDelivered.Text = "Show Delivered Calls"
            ButtonDelivered.Text = "&Delivered"
        End If
        FilterCalls()
    End Sub

    ''' <summary>
    ''' Asks the driver for a note about the selected call and e-mails it to dispatch, the
    ''' program's e-mail address, with the call's account, tank and name.
    ''' </summary>
    Private Sub ButtonSendNote_Click(sender As Object, e As EventArgs) Handles ButtonSendNote.Click
        Try
            ' Only one selected call can be noted. An empty or cancelled InputBox returns "", so
            ' nothing is sent.
            If DataGridCalls.SelectedRows.Count <> 1 Then Exit Sub
            Dim note As String = InputBox("Note to dispatch:", "Send Note to Dispatch")
            If Trim(note) = "" Then Exit Sub
            Dim callRow As DataGridViewRow = DataGridCalls.SelectedRows(0)
            ' The subject names the driver, the trimmed customer name, the account and the tank.
            ' For example, driver 7, name N, account 100 and tank 2 give "Note from driver 7: N
            ' (100) tank 2".
            SendEmail(My.Settings.emailFromAddress, String.Format("Note from driver {0}: {1} ({2}) tank {3}", TextDriver.Text, Trim(callRow.Cells("fc_name").Value), callRow.Cells("fc_account").Value, callRow.Cells("fc_tank").Value), note)
            MessageBox.Show("Your note was sent to dispatch.", "Send Note to Dispatch", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
#End Region

End Class
