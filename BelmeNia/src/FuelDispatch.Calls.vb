Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' The board's own work: loading the calls from the iSeries, sending the changed ones back,
''' scheduling, the status and created filters, the lists the dialogs use, the columns shown, the
''' summary print and the files for route planning and Nucomm.
''' </summary>
Partial Public Class FuelDispatch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The days back that each ComboCreated entry reaches, by index; -1 is no limit and 0 is today.
    ''' Index 7, added at load, is DispatchNumberofDays.
    ''' </summary>
    Private ReadOnly createdDays() As Integer = {-1, 365, 90, 30, 14, 7, 0}

    ''' <summary>
    ''' Loads the calls from U7LPCALLS with their tanks. status -1 is every open call (below 7, the
    ''' first closed status); any other is that status alone. created is ComboCreated's index. The
    ''' group filter comes as a condition on the tank (filter) and as the same condition on the
    ''' call (tankFilter); either fits, as the tank is joined. The selected calls stay selected.
    ''' </summary>
    Private Sub LoadCalls(ByVal status As Integer, ByVal created As Integer, ByVal filter As String, ByVal tankFilter As String)
        Dim table As DataTable = dataset.Tables("U7LPCALLS")
        Dim selected As New List(Of String)
        Dim cmd As New OleDbCommand
        Try
            For Each gr As DataGridViewRow In DataGridLPCalls.SelectedRows
                selected.Add(String.Format("{0}|{1}|{2}", gr.Cells("CNO").Value, gr.Cells("SEQ").Value, gr.Cells("DATEPK").Value))
            Next
            If Not conn.IsOpen Then conn.Open()
            cmd.Connection = conn.Connection
            cmd.CommandText = "SELECT * FROM U7LPCALLS LEFT OUTER JOIN U7CSTNK ON (LPCNO = CTCNO AND LPSEQ = CTSEQ) WHERE "
            If status = -1 Then
                cmd.CommandText &= "LPSTATUS < 7"
            Else
                cmd.CommandText &= "LPSTATUS = ?"
                cmd.Parameters.Add("LPSTATUS", OleDbType.Integer).Value = status
            End If
            Dim days As Integer = -1
            If created >= 0 And created < createdDays.Length Then days = createdDays(created)
            If created = createdDays.Length Then days = My.MySettings.Default.DispatchNumberofDays
            If days >= 0 Then
                cmd.CommandText &= " AND LPDATE >= ?"
                cmd.Parameters.Add("LPDATE", OleDbType.Integer).Value = xDate(Today.AddDays(-days))
            End If
            cmd.CommandText &= If(tankFilter <> Nothing, tankFilter, filter) & fetch

            Dim rdr As OleDbDataReader = cmd.ExecuteReader
            ' The grid is told once, when all the calls are in.
            BindingSourceLP.RaiseListChangedEvents = False
            table.BeginLoadData()
            table.Clear()
            While rdr.Read
                Dim row As DataRow = table.NewRow
                row("CNO") = rdr("LPCNO")
                row("SEQ") = rdr("LPSEQ")
                row("DATE") = Date.ParseExact(CLng(rdr("LPDATE")).ToString("00000000") & CLng(rdr("LPTIME")).ToString("000000"), "yyyyMMddHHmmss", Globalization.CultureInfo.InvariantCulture)
                row("CDATE") = LPDate(rdr("LPCDATE"))
                row("RDATE") = LPDate(rdr("LPRDATE"))
                row("SDATE") = LPDate(rdr("LPSDATE"))
                row("CLSDT") = LPDate(rdr("LPCLSDT"))
                row("FILL") = Trim(Convert.ToString(rdr("LPFILL"))) = "Y"
                row("DNOT") = Trim(Convert.ToString(rdr("LPDNOT"))) = "Y"
                row("SCHD") = Trim(Convert.ToString(rdr("LPSCHD"))) = "Y"
                row("leak") = Trim(Convert.ToString(rdr("LPLKTST"))) = "Y"
                row("runout") = Trim(Convert.ToString(rdr("LPRNOUT"))) = "Y"
                For Each name As String In {"NXDD", "NAME", "COD", "FUEL", "USE", "DELV", "DRVR", "ROUTE", "DAD1", "DAD2", "DCITY", "DSTATE", "LAT", "LONG",
                                            "PFULL", "QTY", "OUSR", "TKCMT1", "TKCMT2", "TKCMT3", "TKCMT4", "CUSR", "OCMT1", "OCMT2", "CCMT1", "CCMT2",
                                            "CCMT3", "CCMT4", "SSEQ", "STRUCK", "ITEM", "STATUS", "TYPE", "TKDD", "ARMEMO", "MPHN", "INV",
                                            "CONTACT", "CMMN2"}
                    If Not IsDBNull(rdr("LP" & name)) Then row(name) = If(TypeOf rdr("LP" & name) Is String, Trim(rdr("LP" & name)), rdr("LP" & name))
                Next
                If Not IsDBNull(rdr("LPPHON")) Then row("PPHON") = Trim(rdr("LPPHON"))
                If Not IsDBNull(rdr("LPCMMNT")) Then row("bigComment") = Trim(rdr("LPCMMNT"))
                If Not IsDBNull(rdr("LPCBAL")) Then row("BALANCE") = rdr("LPCBAL")
                If Not IsDBNull(rdr("LPEUSR")) Then row("user") = Trim(rdr("LPEUSR"))
                If Not IsDBNull(rdr("LPREAD")) Then row("EMERGENCY") = Trim(rdr("LPREAD"))
                If Not IsDBNull(rdr("LPETS")) AndAlso CLng(rdr("LPETS")) <> 0 Then row("TS") = Date.ParseExact(CLng(rdr("LPETS")).ToString, "yyyyMMddHHmmss", Nothing)
                ' The tank's part; a call with no tank (SEQ 0) has none.
                If Not IsDBNull(rdr("CTCNO")) Then
                    row("SIZE") = rdr("CTTKSZ")
                    row("CTCTNO") = Trim(rdr("CTCTNO"))
                    row("CTPTP") = Trim(rdr("CTPTYP"))
                    row("CTPRTP") = Trim(rdr("CTPRTP"))
                    row("BILLTO") = rdr("CTBCNO")
                    row("County") = Trim(rdr("CTCTCD"))
                    row("Township") = Trim(rdr("CTTOWN"))
                    row("lastFill") = LPDate(rdr("CTDTLF"))
                    row("cfdt2") = LPDate(rdr("CTCFDT"))
                End If
                Dim aging As DataRow = dataset.Tables("Customers").Rows.Find(row("CNO"))
                If aging IsNot Nothing Then row("over90") = aging("OVER90")
                table.Rows.Add(row)
            End While
            rdr.Close()
            table.EndLoadData()
            BindingSourceLP.RaiseListChangedEvents = True
            BindingSourceLP.ResetBindings(False)

            DataGridLPCalls.ClearSelection()
            For Each gr As DataGridViewRow In DataGridLPCalls.Rows
                If selected.Contains(String.Format("{0}|{1}|{2}", gr.Cells("CNO").Value, gr.Cells("SEQ").Value, gr.Cells("DATEPK").Value)) Then gr.Selected = True
            Next
            TextTotalCalls.Text = DataGridLPCalls.RowCount
            ButtonEditLPCall.Enabled = (DataGridLPCalls.RowCount <> 0)
            SetWebStatus()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            BindingSourceLP.RaiseListChangedEvents = True
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' An iSeries yyyyMMdd number as a date; 0 or none is no date.
    ''' </summary>
    Private Function LPDate(ByVal value As Object) As Object
        Dim d As Date
        If IsDBNull(value) OrElse Not Date.TryParseExact(CLng(value).ToString, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return DBNull.Value
        Return d
    End Function

    ''' <summary>
    ''' Sends the changed calls to the iSeries and reloads the board. A send asked for while one is
    ''' running is kept in ticketsToSend, which SyncFuelCalls sends when it ends.
    ''' </summary>
    Private Sub SendCalls()
        If isBusy Then
            ticketsToSend = True
            Exit Sub
        End If
        isBusy = True
        ticketsToSend = False
        Try
            SyncFuelCalls()
        Finally
            isBusy = False
        End Try
        LoadCalls(ComboFilter.SelectedValue, ComboCreated.SelectedIndex, filterGroup, tankFilterGroup)
    End Sub

    ''' <summary>
    ''' Schedules the selected calls for the date, the way UnscheduleLPCall takes them off.
    ''' </summary>
    Private Sub ScheduleLPCall(ByVal scheduleDate As Date)
        Dim U7LPCallsRow As DataRow
        Try
            For Each gr As DataGridViewRow In DataGridLPCalls.SelectedRows
                U7LPCallsRow = dataset.Tables("U7LPCALLS").Rows.Find(New Object() {gr.Cells("CNO").Value, gr.Cells("SEQ").Value, gr.Cells("DATEPK").Value})
                If U7LPCallsRow("STATUS") <= 7 Then
                    U7LPCallsRow("SCHD") = True
                    U7LPCallsRow("SDATE") = scheduleDate
                    U7LPCallsRow("STATUS") = 2
                End If
                U7LPCallsRow("MODIFIED") = True
            Next
            SendCalls()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The statuses ComboFilter offers and the grid names: -1 stands for every open call.
    ''' </summary>
    Private Sub SetupStatus()
        dtSM.Columns.Add("sm_status", GetType(Integer))
        dtSM.Columns.Add("sm_desc", GetType(String))
        dtSM.PrimaryKey = New DataColumn() {dtSM.Columns("sm_status")}
        dtSM.Rows.Add(-1, "All Open Calls")
        dtSM.Rows.Add(0, "Open")
        dtSM.Rows.Add(1, "Driver Notified")
        dtSM.Rows.Add(2, "Scheduled")
        dtSM.Rows.Add(7, "Delivered")
        dtSM.Rows.Add(8, "Invoiced")
        dtSM.Rows.Add(9, "Cancelled")
        dtSM.Rows.Add(-2, "Cancelled by Driver")
    End Sub

    ''' <summary>
    ''' The lists the batch and filter dialogs offer: fuel types from U4FLC, the fuel uses the tanks
    ''' have, the delivery types (keep full, will call, metered), the drivers, and each account's
    ''' aging from the local account_detail for the Over 90 column.
    ''' </summary>
    Private Sub LoadDefaultData()
        Dim cmd As OleDbCommand
        Dim rdr As OleDbDataReader
        Try
            If Not conn.IsOpen Then conn.Open()
            cmd = New OleDbCommand("SELECT FLFLC, FLIMDS FROM U4FLC ORDER BY FLFLC" & fetch, conn.Connection)
            rdr = cmd.ExecuteReader
            While rdr.Read
                fueltype.Rows.Add(Trim(rdr("FLFLC")), Trim(rdr("FLIMDS")))
            End While
            rdr.Close()
            cmd = New OleDbCommand("SELECT DISTINCT CTFUSE FROM U7CSTNK WHERE CTFUSE <> '' ORDER BY CTFUSE" & fetch, conn.Connection)
            rdr = cmd.ExecuteReader
            While rdr.Read
                fueluse.Rows.Add(Trim(rdr("CTFUSE")), Trim(rdr("CTFUSE")))
            End While
            rdr.Close()
            ' BatchDelivery keeps its choice as these letters in this order: K,W,M is 0,1,2.
            deliverytype.Rows.Add("K", "Keep Full")
            deliverytype.Rows.Add("W", "Will Call")
            deliverytype.Rows.Add("M", "Metered")
            GetDrivers()

            Dim detail As New data.account_detailDataTable
            Account_detailTableAdapter.Fill(detail)
            For Each ad As DataRow In detail.Rows
                Dim aging As DataRow = Customers.Rows.Find(ad("ad_account"))
                If aging Is Nothing Then aging = Customers.Rows.Add(ad("ad_account"), 0, 0, 0, 0)
                For Each bucket As String In {"BAL30", "BAL60", "BAL90", "OVER90"}
                    If Not IsDBNull(ad("ad_" & bucket)) Then aging(bucket) += ad("ad_" & bucket)
                Next
            Next
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the columns HideDeliveries leaves ticked and hides those it names in dispatchColumns,
    ''' then gives each column the width kept in DispatchColumnWidths when the board last closed.
    ''' Over 90 shows with ShowOver90, and leak, run out and contact on the versions that keep them.
    ''' </summary>
    Private Sub LoadColumns()
        Dim hidden As New List(Of String)
        If My.MySettings.Default.dispatchColumns <> Nothing Then
            hidden.AddRange(My.MySettings.Default.dispatchColumns.ToUpper.Split(","c))
        End If
        For Each col As DataGridViewColumn In DataGridLPCalls.Columns
            Select Case col.Name
                Case "CNAME", "STATUS", "MODIFIED", "CFTD", "DATEPK"
                Case Else
                    col.Visible = Not hidden.Contains(col.Name.ToUpper)
            End Select
        Next
        over90.Visible = over90.Visible And My.MySettings.Default.ShowOver90
        Dim newFields As Boolean = My.MySettings.Default.AgVV8 Or My.MySettings.Default.agvv81
        leak.Visible = leak.Visible And newFields
        runout.Visible = runout.Visible And newFields
        Contact.Visible = Contact.Visible And newFields

        If My.MySettings.Default.DispatchColumnWidths <> Nothing Then
            For Each pair As String In My.MySettings.Default.DispatchColumnWidths.Split(","c)
                Dim part() As String = pair.Split(":"c)
                If part.Length = 2 AndAlso DataGridLPCalls.Columns.Contains(part(0)) AndAlso IsNumeric(part(1)) Then
                    DataGridLPCalls.Columns(part(0)).Width = CInt(part(1))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Names each row's status and colours the row, which a new sort or load leaves behind:
    ''' emergency calls in salmon, as the driver's screen marks new calls, and closed ones in grey.
    ''' </summary>
    Private Sub SetWebStatus()
        Try
            For Each gr As DataGridViewRow In DataGridLPCalls.Rows
                Dim row As DataRow = CType(gr.DataBoundItem, DataRowView).Row
                Dim status As DataRow = dtSM.Rows.Find(row("STATUS"))
                gr.Cells("LP_Status").Value = If(status Is Nothing, CStr(row("STATUS")), status("sm_desc"))
                If CStr(row("EMERGENCY")) = "Y" Then
                    gr.DefaultCellStyle.BackColor = Color.Salmon
                ElseIf row("STATUS") >= 7 Then
                    gr.DefaultCellStyle.ForeColor = Color.Gray
                End If
            Next
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Ends the edit in the grid and sends what it changed.
    ''' </summary>
    Private Sub saveFuelCalls()
        DataGridLPCalls.EndEdit()
        BindingSourceLP.EndEdit()
        SendCalls()
    End Sub

    ''' <summary>
    ''' Writes the scheduled calls to calls.txt in the Nucomm folder, for the trucks' Nucomm units,
    ''' one stop a line in the order of truck and sequence: longitude, latitude, then the quoted
    ''' truck, sequence, account, tank, name and address, as the trucks write their position.
    ''' </summary>
    Private Sub SaveNucommChanges()
        Try
            If Not My.Settings.EnableNucomm Or Not Directory.Exists(My.Settings.NucommFolder) Then Exit Sub
            Using sw As New StreamWriter(Path.Combine(My.Settings.NucommFolder, "calls.txt"), False)
                For Each row As DataRow In dataset.Tables("U7LPCALLS").Select("SCHD = True", "STRUCK, SSEQ")
                    sw.WriteLine(String.Format("{0}, {1}, ""{2}"", ""{3}"", ""{4}"", ""{5}"", ""{6}"", ""{7} {8} {9}""", row("LONG"), row("LAT"), row("STRUCK"), row("SSEQ"),
                                               row("CNO"), row("SEQ"), row("NAME"), row("DAD1"), row("DCITY"), row("DSTATE")))
                Next
            End Using
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A value for a comma-separated line, quoted when it holds a comma or a quote.
    ''' </summary>
    Private Function Csv(ByVal value As Object) As String
        Dim s As String = Trim(Convert.ToString(value))
        If s.Contains(",") Or s.Contains("""") Then s = """" & s.Replace("""", """""") & """"
        Return s
    End Function

    ''' <summary>
    ''' Writes accounts.csv in the folder for the route planner: each active tank, with its account's
    ''' name and the tank's place. account and tank, when given, limit it to that account or tank.
    ''' </summary>
    Private Sub SDExportAccounts(ByVal folder As String, ByVal account As Object, ByVal tank As Object)
        Dim cmd As New OleDbCommand
        Try
            If Not conn.IsOpen Then conn.Open()
            cmd.Connection = conn.Connection
            cmd.CommandText = "SELECT CTCNO, CTSEQ, CSLKNM, CTTAD1, CTTAD2, CTCITY, CTST, CTZIP, CTLAT, CTLONG, CTTKSZ, CTFUEL FROM U7CSTNK, U4CSTMR WHERE CTCNO = CSCNO AND CTACT <> 'I'"
            If account IsNot Nothing Then
                cmd.CommandText &= " AND CTCNO = ?"
                cmd.Parameters.Add("CTCNO", OleDbType.BigInt).Value = account
            End If
            If tank IsNot Nothing Then
                cmd.CommandText &= " AND CTSEQ = ?"
                cmd.Parameters.Add("CTSEQ", OleDbType.Integer).Value = tank
            End If
            cmd.CommandText &= " ORDER BY CTCNO, CTSEQ" & fetch
            Using rdr As OleDbDataReader = cmd.ExecuteReader, sw As New StreamWriter(Path.Combine(folder, "accounts.csv"), False)
                sw.WriteLine("Account,Tank,Name,Address1,Address2,City,State,Zip,Latitude,Longitude,Capacity,Fuel")
                While rdr.Read
                    sw.WriteLine(String.Join(",", Enumerable.Range(0, rdr.FieldCount).Select(Function(i) Csv(rdr(i)))))
                End While
            End Using
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            cmd.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Writes orders.csv in the folder: the calls on the board, each under its order key (account,
    ''' tank and call time), with the truck, sequence and date it is scheduled for, which the route
    ''' planner fills in and SDImportOrders reads back.
    ''' </summary>
    Private Sub SDExportOrders(ByVal folder As String)
        Try
            Using sw As New StreamWriter(Path.Combine(folder, "orders.csv"), False)
                sw.WriteLine("Order,Account,Tank,Name,Address,City,State,Latitude,Longitude,Fill,Quantity,Capacity,Fuel,Driver,Route,Requested,Truck,Sequence,Scheduled")
                For Each gr As DataGridViewRow In DataGridLPCalls.Rows
                    Dim row As DataRow = CType(gr.DataBoundItem, DataRowView).Row
                    sw.WriteLine(String.Join(",", {String.Format("{0}-{1}-{2:yyyyMMddHHmmss}", row("CNO"), row("SEQ"), row("DATE")), row("CNO"), row("SEQ"), row("NAME"), row("DAD1"),
                                                   row("DCITY"), row("DSTATE"), row("LAT"), row("LONG"), If(row("FILL"), "Y", "N"), row("QTY"), row("SIZE"), row("FUEL"),
                                                   row("DRVR"), row("ROUTE"), If(IsDBNull(row("RDATE")), "", CDate(row("RDATE")).ToString("yyyy-MM-dd")), row("STRUCK"), row("SSEQ"),
                                                   If(IsDBNull(row("SDATE")), "", CDate(row("SDATE")).ToString("yyyy-MM-dd"))}.Select(Function(v) Csv(v))))
                Next
            End Using
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Reads back an orders file from the route planner: each order with a truck, sequence and date
    ''' is scheduled that way, and the changed calls are sent.
    ''' </summary>
    Private Sub SDImportOrders(ByVal fileName As String)
        Try
            Using parser As New FileIO.TextFieldParser(fileName)
                parser.SetDelimiters(",")
                Dim header As List(Of String) = parser.ReadFields.Select(Function(h) h.Trim.ToUpper).ToList
                Dim count As Integer = 0
                While Not parser.EndOfData
                    Dim f() As String = parser.ReadFields
                    Dim key() As String = f(header.IndexOf("ORDER")).Split("-"c)
                    Dim scheduled As String = f(header.IndexOf("SCHEDULED"))
                    Dim row As DataRow = dataset.Tables("U7LPCALLS").Rows.Find(New Object() {key(0), key(1), Date.ParseExact(key(2), "yyyyMMddHHmmss", Nothing)})
                    If row IsNot Nothing AndAlso IsDate(scheduled) Then
                        row("SCHD") = True
                        row("SDATE") = CDate(scheduled)
                        row("STRUCK") = Val(f(header.IndexOf("TRUCK")))
                        row("SSEQ") = Val(f(header.IndexOf("SEQUENCE")))
                        If row("STATUS") <= 7 Then row("STATUS") = 2
                        row("MODIFIED") = True
                        count += 1
                    End If
                End While
                SendCalls()
                MessageBox.Show(String.Format("{0} calls have been scheduled.", count), My.Application.Info.Title, MessageBoxButtons.OK)
            End Using
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the board's calls summed up by driver: how many, how many fills and the gallons
    ''' asked for, with the totals.
    ''' </summary>
    Private Sub PrintSummary()
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far
        Try
            Dim d As New Document
            d.Add(New CompanyHeader(0).Name, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            d.Add(15)
            d.Add("FUEL CALL SUMMARY", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            d.Add(String.Format("{0}  {1}", DateTime.Now.ToShortDateString, ComboFilter.Text), fCN10, Brushes.Black, 25, 750, fCN10.GetHeight, jC)
            d.Add(15)
            d.Add(Pens.Gray, 25, 775)
            d.Add(5)
            d.Add("DRIVER", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            d.Add("CALLS", fCN10b, Brushes.Black, 450, fCN10b.GetHeight, jR, False)
            d.Add("FILLS", fCN10b, Brushes.Black, 550, fCN10b.GetHeight, jR, False)
            d.Add("GALLONS", fCN10b, Brushes.Black, 700, fCN10b.GetHeight, jR, True)
            d.Add(5)
            d.Add(Pens.Gray, 25, 775)
            d.Add(5)
            Dim rows = DataGridLPCalls.Rows.Cast(Of DataGridViewRow).Select(Function(gr) CType(gr.DataBoundItem, DataRowView).Row)
            For Each driver In rows.GroupBy(Function(r) CInt(r("DRVR"))).OrderBy(Function(g) g.Key)
                Dim name As DataRow = energyDrivers.Select(String.Format("DriverNumber = {0}", driver.Key)).FirstOrDefault
                d.Add(If(name Is Nothing, CStr(driver.Key), CStr(name("DriverName"))), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                d.Add(CStr(driver.Count), fCN10, Brushes.Black, 450, fCN10.GetHeight, jR, False)
                d.Add(CStr(driver.Count(Function(r) CBool(r("FILL")))), fCN10, Brushes.Black, 550, fCN10.GetHeight, jR, False)
                d.Add(FormatNumber(driver.Sum(Function(r) CDbl(r("QTY"))), 0), fCN10, Brushes.Black, 700, fCN10.GetHeight, jR, True)
            Next
            d.Add(5)
            d.Add(Pens.Gray, 25, 775)
            d.Add(5)
            d.Add("TOTAL", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            d.Add(CStr(rows.Count), fCN10b, Brushes.Black, 450, fCN10b.GetHeight, jR, False)
            d.Add(CStr(rows.Count(Function(r) CBool(r("FILL")))), fCN10b, Brushes.Black, 550, fCN10b.GetHeight, jR, False)
            d.Add(FormatNumber(rows.Sum(Function(r) CDbl(r("QTY"))), 0), fCN10b, Brushes.Black, 700, fCN10b.GetHeight, jR, True)
            d.Print(My.Settings.EnergyPrintCopies, Not (My.Settings.EnergyPrintDefault))
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

End Class
