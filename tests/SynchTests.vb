Imports BelmeNia

''' <summary>
''' The synchronisation jobs with the back office, on rows each test makes: the iSeries stand-in's
''' tables beside the programs (localhost.db), the local data.mdb, and stubs/Http for the iSeries
''' XML service, its status page and the Vertrax listing, started here on a free port over a folder
''' of this run's own that signs in DRIVER with the password SECRET.
''' </summary>
Public Class SynchTests
    Implements IDisposable

    Private Shared ReadOnly AppDir As String = AppDomain.CurrentDomain.BaseDirectory
    Private Shared ReadOnly HttpFolder As String = Path.Combine(Path.GetTempPath, "synch-tests-" & Process.GetCurrentProcess.Id)
    Private Shared HttpUrl As String
    Private Shared HttpServer As Process
    Private Shared ReadOnly Day As String = Today.ToString("yyyyMMdd")

    Shared Sub New()
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        HttpUrl = "http://127.0.0.1:" & port
        Directory.CreateDirectory(Path.Combine(HttpFolder, "uwebxml"))
        File.WriteAllText(Path.Combine(HttpFolder, "uwebxml", "users"), "DRIVER SECRET" & vbLf)
        HttpServer = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}"" ""{3}""", Path.Combine(AppDir, "..", "..", "stubs", "Http", "bin", "Http.exe"), port, HttpFolder, Path.Combine(AppDir, "localhost.db"))) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        HttpServer.BeginOutputReadLine()
        Dim until = Date.Now.AddSeconds(20)
        Do Until Answers(port) OrElse Date.Now > until
            Threading.Thread.Sleep(100)
        Loop
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                            HttpServer.Kill()
                                                            Directory.Delete(HttpFolder, True)
                                                        End Sub
    End Sub

    Public Sub New()
        Db.Reset()
        ' Settings start at their defaults, whatever another run kept in the user settings file.
        For Each setting As Configuration.SettingsProperty In BelmeNia.My.MySettings.Default.Properties
            BelmeNia.My.MySettings.Default(setting.Name) = ComponentModel.TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(CStr(setting.DefaultValue))
        Next
        With BelmeNia.My.MySettings.Default
            .iSeriesLib = "COADATA"
            .iSeriesUser = "DRIVER"
            .iSeriesPassword = "SECRET"
            .iseriesXMLPath = HttpUrl & "/uwebxml/UXMLREQ.PGM"
            .VertraxDeliveriesURL = HttpUrl & "/SmartConnect/servlet/extern/getDeliveries?uoid=ACME&selectedDate="
            .EnergyDriver = "7"
            .EnergyTruck = "12"
        End With
        UI.AnswerMessages()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub UploadTodaysTicketsPutsTheirLinesIntoMidcom()
        Ticket(5001, 1001, Today, 1, 120.5, 52.25)
        Ticket(4999, 1002, Today.AddDays(-1), 1, 80)
        Inspection(Today, heater:=True, tires:=True, hose:=False)
        Using f As New iSeriesSynch
            f.Show()
            UI.Pump()
            f.RadioUploadDate.Checked = True
            f.DateTimeUpload.Value = Today
            f.ButtonUpload.PerformClick()
            Assert.Equal("Upload Complete - 1 ticket was saved to the iSeries", f.LabelStatusUp.Text)
            Assert.Equal("1", f.TextTickStat.Text)
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("1001|5001|" & Day & "|1|LP|-120.5|Y;1001|5001|" & Day & "|2|SVC|-52.25|Y", ISeriesRows("SELECT XXCNO, XXINV, XXIVDT, XXSEQ, XXITEM, XXAMT, XXPAT FROM MIDCOM ORDER BY XXSEQ"))
        Assert.Equal("0;1", LocalRows("SELECT ih_modified FROM invoice_header ORDER BY ih_invoice DESC"))
        ' The inspection goes out with each item in its own column.
        Assert.Equal("Y|N|Y|N|N", ISeriesRows("SELECT HEATER, HORN, TIRES, WIPERS, HOSE FROM U7DIRPT WHERE TRUCK = 12"))
    End Sub

    ''' <summary>A ticket waiting to be sent: its header and a propane line, with a service line when serviceAmount is given.</summary>
    Private Shared Sub Ticket(invoice As Integer, account As Integer, day As Date, modified As Integer, amount As Double, Optional serviceAmount As Double = 0)
        Db.Execute(Db.Local, "INSERT INTO invoice_header (ih_invoice, ih_account, ih_invdate, ih_loc, ih_driver, ih_duedate, ih_amount, ih_balance, ih_billthru, ih_check, ih_runout, ih_pulled, ih_modified, ih_updated) VALUES (?, ?, ?, 1, 7, ?, ?, ?, ?, '0', 'N', 0, ?, ?)",
                   invoice, account, day, day.AddDays(30), amount + serviceAmount, amount + serviceAmount, account, modified, day)
        Line(invoice, account, day, 1, "LP", "PROPANE", 100, amount / 100, amount, 2)
        If serviceAmount <> 0 Then Line(invoice, account, day, 2, "SVC", "SERVICE CALL", 1, serviceAmount, serviceAmount, 0)
    End Sub

    Private Shared Sub Line(invoice As Integer, account As Integer, day As Date, seq As Integer, item As String, desc As String, qty As Double, upr As Double, amt As Double, tank As Integer)
        Db.Execute(Db.Local, "INSERT INTO invoice_detail (id_invoice, id_account, id_invdate, id_seq, id_amt, id_billto, id_code, id_contract, id_ctype, id_ddcno, id_desc, id_discount, id_driver, id_duedate, id_full, id_glloc, id_item, id_lat, id_loc, id_long, id_moneydown, id_paytype, id_qty, id_salesgl, id_tank, id_tax, id_taxcode, id_tdlodn, id_term, id_timestamp, id_trancode, id_trantype, id_upr, id_downpmtunit) " &
                   "VALUES (?, ?, ?, ?, ?, ?, 'ST', 0, '', ?, ?, 0, 7, ?, 80, 1, ?, 42.03, 1, -93.62, 0, '2', ?, '4000', ?, 0, 'ST', 0, 1, '101500', '2', 'R', ?, 0)",
                   invoice, account, day, seq, amt, account, account, desc, day.AddDays(30), item, qty, tank, upr)
    End Sub

    ''' <summary>A vehicle inspection of truck 12 waiting to be sent, with the heater, tires and hose items as given.</summary>
    Private Shared Sub Inspection(day As Date, heater As Boolean, tires As Boolean, hose As Boolean)
        Dim items = Enumerable.Range(1, 50).Select(Function(i) "ti_item" & i.ToString("00"))
        Dim values = Enumerable.Range(1, 50).Select(Function(i) CObj(i = 16 AndAlso heater OrElse i = 31 AndAlso tires OrElse i = 37 AndAlso hose))
        Db.Execute(Db.Local, "INSERT INTO truck_inspection (ti_driver, ti_truck, ti_date, ti_time, ti_odometer, ti_defects, ti_repairs, ti_remarks, ti_modified, " & String.Join(", ", items) & ") VALUES (7, 12, ?, ?, 81234, 1, 0, '', 1" & String.Concat(Enumerable.Repeat(", ?", 50)) & ")",
                   {CObj(day), CObj(day)}.Concat(values).ToArray())
    End Sub

    ''' <summary>The rows of a query on the iSeries stand-in, fields joined by "|" and rows by ";".</summary>
    Private Shared Function ISeriesRows(sql As String, ParamArray values() As Object) As String
        Return Rows(Db.ISeries(), sql, values)
    End Function

    Private Shared Function LocalRows(sql As String, ParamArray values() As Object) As String
        Return Rows(Db.Local, sql, values)
    End Function

    Private Shared Function Rows(connection As String, sql As String, values() As Object) As String
        Using conn = Db.Open(connection), cmd = conn.CreateCommand()
            cmd.CommandText = sql
            For Each v In values
                Dim p = cmd.CreateParameter()
                p.Value = v
                cmd.Parameters.Add(p)
            Next
            Dim found As New List(Of String)
            Using r = cmd.ExecuteReader()
                Do While r.Read()
                    found.Add(String.Join("|", Enumerable.Range(0, r.FieldCount).Select(Function(i) If(TypeOf r(i) Is Date, CDate(r(i)).ToString("yyyy-MM-dd"), CStr(r(i)).Trim))))
                Loop
            End Using
            Return String.Join(";", found)
        End Using
    End Function

    ''' <summary>Pumps the screen until the condition holds, for work the screen does on a thread of its own.</summary>
    Private Shared Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 60)
        Dim until = Date.Now.AddSeconds(seconds)
        Do Until condition() OrElse Date.Now > until
            UI.Pump(200)
        Loop
        Assert.True(condition(), "timed out")
    End Sub

    Private Shared Function Answers(port As Integer) As Boolean
        Try
            Using client As New Net.Sockets.TcpClient("127.0.0.1", port)
                Return True
            End Using
        Catch ex As Net.Sockets.SocketException
            Return False
        End Try
    End Function

End Class
