' Code for the fuel dispatch form's events and helpers: building a route map from the selected
' deliveries, saving grid column widths on close, setting up filters and visibility on load, the
' first load of calls when the form is shown, filling the driver table, and editing one call. The
' OleDb connection `conn`, the shared `dataset` and the `filterGroup`/`tankFilterGroup` strings
' are state shared across these methods. Load builds the group filters that Shown then passes to
' LoadCalls, and the refresh `Timer` is only started once Shown has tried that first load.
Imports System.Data.OleDb
Imports System.Deployment.Application
Imports MySql.Data.MySqlClient

Partial Public Class FuelDispatch
    Inherits System.Windows.Forms.Form

    Private Sub CreateMap()
        Try
            ' Fewer than three selected rows stops here before any dialog or query runs.
            If DataGridLPCalls.SelectedRows.Count < 3 Then
                MessageBox.Show("You need to select 3 or more deliveries to map a route.", "Please choose more deliveries", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If

            ' Map points are collected as rows of (label, latitude, longitude), with the starting
            ' points first and then the deliveries.
            Dim MapArray As DataTable
            MapArray = New DataTable()
            MapArray.Columns.Add("CNO")
            MapArray.Columns.Add("LAT")
            MapArray.Columns.Add("LONG")

            Dim driver As String
            ' The driver is taken from the first selected row only, and the same value is later
            ' passed to CreateDriverMap.
            driver = DataGridLPCalls.SelectedRows(0).Cells("DRVR").Value

            Dim sp As New StartingPoint
            With sp
                ' The same StartingPoint dialog is shown twice, with DriverInfo set to 0 and then
                ' 1; cancelling either one abandons the whole map.
                For i = 0 To 1
                    .driver = driver
                    .DriverInfo = i
                    .ShowDialog()
                    If .DialogResult = DialogResult.OK Then
                        ' A point is added with label 0 only when both coordinates are nonzero, so
                        ' a dialog that returns a zero coordinate adds no row.
                        If (Not .lat = 0) And (Not .lng = 0) Then
                            MapArray.Rows.Add(0, .lat, .lng)
                        End If
                    Else
                        Return
                    End If
                Next
            End With

            My.MySettings.Default.MapCaller = "Dispatch"

            Dim latValue As String
            Dim lng As String
            Dim cslsnm As String
            Dim scheduleDate As Integer
            Dim cst As String
            cst = Nothing

            For Each row As DataGridViewRow In DataGridLPCalls.SelectedRows

                ' scheduleDate is overwritten on every row, so the query below matches only the
                ' schedule date of the last selected row.
                scheduleDate = xDate(row.Cells("SDATE").Value)

                ' Builds a comma list of customer numbers: for the selected CNOs 101 and 205,
                ' `cst` becomes "101,205" and is placed inside `in(...)`.
                If Not cst = Nothing Then
                    cst &= String.Format(",{0}", CLng(row.Cells("CNO").Value))
                Else
                    cst = CStr(CLng(row.Cells("CNO").Value))
                End If

            Next


            Dim Commandstring As String
            ' Joins customers to their calls and leaves out calls with a zero latitude or
            ' longitude.
            Commandstring = String.Format("Select cslsnm,cslknm,lpcno,lpsseq,lplat,lplong from u4cstmr, u7lpcalls where cscno = lpcno and lpcno in({0}) and lplat <> 0 and lplong <> 0 and lpsdate = {1}", cst, scheduleDate)
            Dim cmd As New OleDbCommand(Commandstring, conn.Connection)

            If Not conn.IsOpen Then
                conn.Open()
            End If

            cmd.Prepare()
            Dim da As OleDbDataReader = cmd.ExecuteReader
            Try
            If da.HasRows Then
                Do While da.Read

                    Dim SalesManName As String = da.Item("CSLSNM")
                    ' In VB, comparing a String to Nothing with = also matches an empty string, so
                    ' a blank salesman name falls through to the other name field.
                    If Not SalesManName = Nothing Then
                        ' Labels take the form "customer-salesman", for example "101-Smith".
                        cslsnm = String.Format("{0}-{1}", da.Item("LPCNO"), da.Item("CSLSNM"))
                    Else
                        Dim k As String = da.Item("CSLKNM")
                        ' The other name is cut to its first six characters, so a value of
                        ' "Riverside" gives "101-Rivers".
                        cslsnm = String.Format("{0}-{1}", da.Item("LPCNO"), k.Substring(0, 6))
                    End If


                    latValue = da.Item("LPLAT")
                    lng = da.Item("LPLONG")

                    MapArray.Rows.Add(cslsnm, latValue, lng)
                Loop
            End If
            Finally
            cmd.Dispose()
            da.Close()
            End Try

            ' The helper receives the starting points followed by one row per delivery read above.
            Dim mapLink As String = OfficeHelpers.CreateDriverMap(driver, MapArray)

            ' The string "FALSE" marks failure; any other value is the map's address, shown in Map.
            If Not mapLink = "FALSE" Then
                ' The link is passed through the MapLink setting rather than to the Map form
                ' directly, and MapCaller was set to "Dispatch" before this.
                My.MySettings.Default.MapLink = mapLink
                With New Map
                    .MdiParent = Me.MdiParent
                    .Show()
                End With
            Else
                MessageBox.Show("An Error Occurred Creating the Map", "Map Creation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub FuelDispatch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Pending calls are sent before the column layout is saved.
            SendCalls()
            Dim columnWidths As String
            ' Produces "Name:Width" pairs joined by commas, for example "CNO:80,SEQ:40".
            For iter As Integer = 0 To DataGridLPCalls.Columns.Count - 1
                If Not columnWidths = Nothing Then
                    columnWidths &= String.Format(",{0}:{1}", DataGridLPCalls.Columns(iter).Name, DataGridLPCalls.Columns(iter).Width)
                Else
                    columnWidths &= String.Format("{0}:{1}", DataGridLPCalls.Columns(iter).Name, DataGridLPCalls.Columns(iter).Width)
                End If
            Next

            My.MySettings.Default.DispatchColumnWidths = columnWidths

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub FuelDispatch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            EOLCode("dispatch")
            ' The setting is in seconds, so a value of 30 sets a 30000 ms interval.
            Timer.Interval = My.MySettings.Default.OfficeUpdateFreq * 1000
            If Not conn.IsOpen Then
                conn.Open()
            End If

            ' If the connection still could not be opened, the rest of setup is skipped and the
            ' controls stay unbound.
            If Not conn.IsOpen Then
                Return
            End If

            SetupStatus()
            ' The filter combo shows `sm_desc` and returns `sm_status` from the `dtSM` table.
            ComboFilter.DataSource = dtSM
            ComboFilter.DisplayMember = "sm_desc"
            ComboFilter.ValueMember = "sm_status"
            ComboFilter.SelectedIndex = 0

            ComboCreated.SelectedIndex = 1
            DataGridLPCalls.AutoGenerateColumns = False
            ' Columns are not generated automatically, so the grid only shows the columns it
            ' already defines.
            DataGridLPCalls.DataSource = BindingSourceLP

            CheckForIllegalCrossThreadCalls = False

            CheckForIllegalCrossThreadCalls = False
            CheckForIllegalCrossThreadCalls = False
            CheckForIllegalCrossThreadCalls = False
            CheckForIllegalCrossThreadCalls = False

            ButtonBatch.Visible = My.MySettings.Default.EnergyShowKeepFull
            ButtonSequenceCalls.Visible = My.MySettings.Default.EnergyDispatchManger
            ' The dispatch manager setting controls both the sequencing button and the
            ' delete-calls date, button and label.
            If My.MySettings.Default.EnergyDispatchManger = True Then
                DateDeleteCalls.Visible = True
                ButtonDeleteCalls.Visible = True
                Label6.Visible = True
            Else
                DateDeleteCalls.Visible = False
                ButtonDeleteCalls.Visible = False
                Label6.Visible = False
            End If

            If Not My.MySettings.Default.DispatchDefaultDays = 0 Then
                ComboCreated.Items.Add(String.Format("in the last {0} days", My.MySettings.Default.DispatchNumberofDays))
                ComboCreated.SelectedIndex = 7
            End If
            LoadDefaultData()
            LoadColumns()

            ' The setting holds comma-separated items, and only the text before each item's first
            ' colon is used as a group code.
            If Not My.MySettings.Default.filterGroup = "" Then
                Dim groups() As String = My.MySettings.Default.filterGroup.Split(",")

                For Each itm In groups
                    Dim gper() As String = itm.Split(":")

                    If Not IsNothing(filterGroup) Then
                        ' Quotes are doubled so that a code containing an apostrophe stays inside
                        ' its SQL string literal.
                        filterGroup &= String.Format(",'{0}'", gper(0).Replace("'", "''"))
                    Else
                        filterGroup = String.Format(" AND CTDSC5 in ('{0}'", gper(0).Replace("'", "''"))
                    End If
                Next
                If Not IsNothing(filterGroup) Then
                    filterGroup &= ")"
                    ' Rewrites the customer filter to go through tanks: for codes A and B, " AND
                    ' CTDSC5 in ('A','B')" becomes " AND  (lpcno, lpseq) in (select ctcno, ctseq
                    ' from u7cstnk where CTDSC5  in ('A','B'))" once the closing parenthesis below
                    ' is appended.
                    tankFilterGroup = filterGroup.Replace("CTDSC5", " (lpcno, lpseq) in (select ctcno, ctseq from u7cstnk where CTDSC5 ")
                    tankFilterGroup &= ")"

                End If

            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub FuelDispatch_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Pending window messages are processed so the form can paint before the calls load.
        Application.DoEvents()
        Try
            Try
                ' The group filters that Load built are passed on to the call query here.
                LoadCalls(-1, ComboCreated.SelectedIndex, filterGroup, tankFilterGroup)
            Catch ex As Exception
                ShowEx(ex, False, Nothing)
            End Try
        Finally
            ' The timer starts and IsLoaded is set even if loading the calls failed.
            Timer.Start()
            IsLoaded = True
        End Try



    End Sub


    Private Sub GetDrivers()
        Try
            Dim cmd As New OleDbCommand

            If Not conn.IsOpen Then
                conn.Open()
            End If

            cmd.Connection = conn.Connection
            Try
                ' Any error from creating the view is discarded, and the driver query below runs
                ' in either case.
                cmd.CommandText = "CREATE VIEW U7DRIVER AS (SELECT U7DRIVS.DRDRVR, U7DRIVS.DRNAM, U7DRIVS.DRSORD, U7DRIVS.DRACT, U7DRVEN.DEMAIL FROM U7DRIVR U7DRIVS,U7DRVEM U7DRVEN WHERE U7DRIVS.DRDRVR =U7DRVEN.DEDRV UNION SELECT U7DRIVR.DRDRVR, U7DRIVR.DRNAM, U7DRIVR.DRSORD, U7DRIVR.DRACT, ' ' AS DEMAIL FROM U7DRIVR U7DRIVR WHERE DRDRVR NOT IN (SELECT DEDRV FROM U7DRVEM))"
                cmd.Prepare()
                cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            cmd = New OleDbCommand
            cmd.Connection = conn.Connection
            cmd.CommandText = " SELECT DRDRVR, DRNAM FROM u7driver order by DRNAM"
            cmd.Prepare()
            Dim da As OleDbDataReader = cmd.ExecuteReader
            If da.HasRows Then
                Do While da.Read
                    ' The lookup key is the driver number together with the display text "Name -
                    ' Number", so calling this again adds no duplicate rows for drivers already in
                    ' the table.
                    Dim nRow As DataRow = dataset.Tables("EnergyDrivers").Rows.Find(New Object() {da.Item("DRDRVR"), String.Format("{0} - {1}", da.Item("DRNAM"), da.Item("DRDRVR"))})
                    If IsNothing(nRow) Then
                        nRow = dataset.Tables("EnergyDrivers").NewRow
                        nRow("DriverNumber") = da.Item("DRDRVR")
                        ' For example, driver 12 named Smith is shown as "Smith - 12".
                        nRow("DriverName") = String.Format("{0} - {1}", da.Item("DRNAM"), da.Item("DRDRVR"))
                        dataset.Tables("EnergyDrivers").Rows.Add(nRow)
                    End If
                Loop
            End If
            da.Close()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub EditCall()
        Dim EditingFuelCall As New FuelCall
        Try
            ' The refresh timer is paused while the edit dialog is open and restarted in the outer
            ' Finally, whether the dialog succeeds or throws.
            Timer.Stop()
            ButtonEditLPCall.Enabled = False
            ButtonEditLPCall.Text = "Opening..."
            Application.DoEvents()
            Dim CNO As Long
            Dim SEQ As Integer
            Dim CDTE As Date

            ' Only the first selected row is edited, even when several rows are selected.
            With DataGridLPCalls.SelectedRows(0)
                CNO = .Cells("CNO").Value
                SEQ = .Cells("SEQ").Value
                CDTE = .Cells("DATEPK").Value
            End With

            Try
                With EditingFuelCall
                    .FuelDataSet = dataset
                    ' Key values must follow the column order of the U7LPCALLS primary key: CNO,
                    ' SEQ, DATE (the grid's DATEPK). Find returns Nothing when no row matches.
                    .FuelCallRow = dataset.Tables("U7LPCALLS").Rows.Find(New Object() {CNO, SEQ, CDTE})
                    ' Calls are sent only when the dialog returns OK; cancelling leaves the data
                    ' as it was.
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        SendCalls()
                    End If
                End With
            Catch ex As Exception
                ShowEx(ex, False, Nothing)
            End Try
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' The outer Finally always restores the button and the timer, even after an error.
            Timer.Start()
            ButtonEditLPCall.Text = "&Edit"
            ButtonEditLPCall.Enabled = True
            ' The dialog is created before the outer Try and disposed here, so it is released on
            ' every path.
            EditingFuelCall.Dispose()
        End Try

    End Sub

End Class
