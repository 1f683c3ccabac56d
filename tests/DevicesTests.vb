Imports BelmeNia

''' <summary>
''' The device stand-in (stubs/Devices) with its ports in this folder, where the program opens
''' COM(n): started once for the tests unless its ports answer already.
''' </summary>
Public Class DeviceLines
    Implements IDisposable

    Public Const Gps As Integer = 41, Midcom As Integer = 42, ECount As Integer = 43, Epson As Integer = 44, Neptune As Integer = 45, Missing As Integer = 49
    ''' <summary>
    ''' Stays Nothing when the GPS port already answered in the constructor, so Dispose must check
    ''' it before touching the process.
    ''' </summary>
    Private ReadOnly standIn As Process

    Public Sub New()
        If Rs232.IsPortAvailable(Gps) Then Exit Sub
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "stubs", "Devices", "bin", "Devices.exe")
        Dim args As String = String.Format("""{0}"" . gps:{1}:43.0731,-89.4012 midcom:{2} ecount:{3} epson:{4} neptune:{5}", exe, Gps, Midcom, ECount, Epson, Neptune)
        standIn = Process.Start(New ProcessStartInfo("mono", args) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Assert.Equal("ready", standIn.StandardOutput.ReadLine())
    End Sub

    ' A command to the stand-in, such as "pump <n> <gallons>".
    Public Sub Command(ByVal text As String)
        ' One line per command; the tests use "gps <port> <lat> <long>" to move the receiver and
        ' "pump <port> <gallons>" to run a delivery.
        standIn.StandardInput.WriteLine(text)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If standIn Is Nothing Then Exit Sub
        standIn.StandardInput.Close()
        If Not standIn.WaitForExit(5000) Then standIn.Kill()
    End Sub

End Class

''' <summary>
''' Every test runs against the one DeviceLines that xUnit makes for this class, so a test that
''' moves the GPS or pumps gallons changes what later tests see.
''' </summary>
Public Class DevicesTests
    Implements IClassFixture(Of DeviceLines)

    Private ReadOnly lines As DeviceLines

    Public Sub New(ByVal lines As DeviceLines)
        Me.lines = lines
    End Sub

    <Fact>
    Public Sub TestPortFindsTheStandInPortAndNotAMissingOne()
        ' Messages the forms show are gathered in UI.Messages, and the assertions at the end of
        ' the tests check that list.
        UI.AnswerMessages()
        Using f As New SetupEpson
            f.Show()
            UI.Pump()
            For Each port As Integer In {DeviceLines.Epson, DeviceLines.Missing}
                f.ComboEpsonComm.SelectedValue = CStr(port)
                Handler(f, "LinkTestGPSPort_LinkClicked")
                UI.Pump()
            Next
        End Using
        ' Each message is cut at its first colon and only the rest is compared, so whatever comes
        ' before it is not checked.
        Assert.Equal({": Comm 44 is available and ready to use.", ": Comm 49 is unavailable." & vbNewLine & "Please try another comm port or contact support for assistance."},
                     UI.Messages.Select(Function(m) m.Substring(m.IndexOf(":"))))
    End Sub

    <Fact>
    Public Sub SetupGpsLiveTestShowsWhatTheReceiverSends()
        UI.AnswerMessages()
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Using f As New SetupGPS
            f.Show()
            UI.Pump()
            f.ComboGPSComm.SelectedValue = CStr(DeviceLines.Gps)
            f.ComboGPSBaud.SelectedValue = "4800"
            f.TextGPSBuffer.Text = "100"
            f.CheckDebug.Checked = False
            f.ButtonOpen.PerformClick()
            ' Four and a half seconds of pumping lets the receiver, which sends a sentence each
            ' second, fill the output box.
            UI.Pump(4500)
            Assert.Contains(",4304.3860,N,08924.0720,W,", f.TextOutput.Text)
            f.ButtonClose.PerformClick()
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub GpsSetupOpensAgainAfterClosingWithoutOK()
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        ' Opening and disposing the form twice checks that the second load works after the first
        ' closed without OK.
        For i As Integer = 1 To 2
            Using f As New SetupGPS
                f.Show()
                UI.Pump()
            End Using
        Next
    End Sub

    ' The receiver sends a sentence a second and SerialGPS reads every five: after it moves, the next
    ' ticks report where it is now, not the older sentences still waiting on the line.
    <Fact>
    Public Sub SerialGpsReadsTheLatestPositionWithWestNegative()
        ' SerialGPS is given only a baud rate below, so its port is set through the settings.
        BelmeNia.My.MySettings.Default.GPSCommPort = DeviceLines.Gps
        Dim receiver As New SerialGPS With {.BaudRate = 4800}
        receiver.Open()
        Try
            Assert.True(receiver.Connected)
            Dim until As Date = Now.AddSeconds(20)
            ' Waits up to 20 seconds for the first position; latitude 0 stands for not read yet.
            Do While receiver.Latitude = 0 And Now < until
                Threading.Thread.Sleep(200)
            Loop
            Assert.Equal(43.0731, receiver.Latitude, 4)
            Assert.Equal(-89.4012, receiver.Longitude, 4)
            ' Moves the receiver to a southern, eastern position, so a positive latitude below
            ' means an older sentence was still being read.
            lines.Command("gps " & DeviceLines.Gps & " -33.8688 151.2093")
            until = Now.AddSeconds(12)
            Do While receiver.Latitude > 0 And Now < until
                Threading.Thread.Sleep(200)
            Loop
            Assert.Equal(-33.8688, receiver.Latitude, 4)
            Assert.Equal(151.2093, receiver.Longitude, 4)
        Finally
            receiver.Close()
            lines.Command("gps " & DeviceLines.Gps & " 43.0731 -89.4012")
        End Try
    End Sub

    <Fact>
    Public Sub SerialGpsClosesWithoutHavingOpened()
        Dim receiver As New SerialGPS
        receiver.Close()
        Assert.False(receiver.Connected)
    End Sub

    <Fact>
    Public Sub GpsReadsThePositionWithWestNegative()
        ' Unlike SerialGPS, GPS takes its port on the object instead of from the settings.
        Dim receiver As New GPS With {.CommPort = DeviceLines.Gps, .BaudRate = 4800, .Buffer = 300}
        receiver.Open()
        Try
            Assert.True(receiver.Connected)
            Dim until As Date = Now.AddSeconds(20)
            Do While receiver.Latitude = 0 And Now < until
                Threading.Thread.Sleep(200)
            Loop
            Assert.Equal(43.0731, receiver.Latitude, 4)
            Assert.Equal(-89.4012, receiver.Longitude, 4)
        Finally
            receiver.Close()
        End Try
    End Sub

    <Fact>
    Public Sub APositionBelowTenDegreesKeepsItsDegrees()
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Using f As New SetupGPS
            For Each reader As Object In {New GPS, New SerialGPS, f}
                ' ddmm.m input: 512.3 is 5 degrees plus 12.3/60 = 5.205, and 830.0 W is -(8 +
                ' 30/60) = -8.5; all three readers must keep the single degree digit.
                Assert.Equal(5.205, CDbl(Run(reader, "cLatLong", 512.3, "N")), 6)
                Assert.Equal(-8.5, CDbl(Run(reader, "cLatLong", 830.0, "W")), 6)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub GpsReadsTheSentenceAfterAShortFragment()
        Dim receiver As New GPS
        ' The buffer starts with "*5C" and a line end, the tail of an earlier sentence, and the
        ' full GGA sentence after it must still be decoded.
        Run(receiver, "DecodeBuffer", "*5C" & vbCrLf & "$GPGGA,120000.00,4304.3860,N,08924.0720,W,1,08,0.9,250.0,M,-33.7,M,,*5D" & vbCrLf)
        Assert.Equal(43.0731, receiver.Latitude, 4)
        Assert.Equal(-89.4012, receiver.Longitude, 4)
    End Sub

    <Fact>
    Public Sub LcNodeTestReadsEachMeterTheSettingsName()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.LCMeters = 2
        BelmeNia.My.MySettings.Default.LCQtyType = "Net"
        ' The meter driver's install keeps its port and baud rate in this key, which the dialog reads as it loads.
        Using driver = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\Liquid Controls\LCR\Environment")
            driver.SetValue("PortName", "COM1")
            driver.SetValue("Baud", 9600, Microsoft.Win32.RegistryValueKind.DWord)
        End Using
        Using f As New newLCSetup
            f.Show()
            UI.Pump()
            Handler(f, "ButtonConfigureLC_Click")
            UI.Pump()
        End Using
        ' Exactly one message is expected, naming both meters, one for each of the two set in
        ' LCMeters.
        Assert.Matches("^LC node test results: Node #1: [0-9.]+\r?\nNode #2: [0-9.]+$", UI.Messages.Single)
    End Sub

    <Fact>
    Public Sub MidcomDeliveryGivesTheGallonsMeasured()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.MidcomInterface = "Smartlink"
        Dim meter As New Midcom With {.CommPort = DeviceLines.Midcom, .BaudRate = 9600}
        meter.Open()
        Try
            Assert.True(meter.Connected)
            meter.StartTicket(0, 2)
            Threading.Thread.Sleep(2500)
            meter.StopTicket()
            ' Gives the meter time to print its ticket before MeterTicketPrinted is read.
            Threading.Thread.Sleep(1500)
            Assert.True(meter.MeterTicketPrinted)
            meter.GetInfo(1)
            Assert.NotEqual(0.0, meter.TicketNumber)
            Assert.Equal(2.0, meter.QuantityGross)
            Assert.Equal(2.0, meter.QuantityNet)
        Finally
            meter.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ECountDeliveryGivesTheGallonsMeasured()
        UI.AnswerMessages()
        Dim meter As New eCount With {.CommPort = DeviceLines.ECount, .BaudRate = 9600}
        meter.Open()
        Try
            Assert.True(meter.Connected)
            meter.StartTicket(1, 1, 2.5)
            Threading.Thread.Sleep(3000)
            meter.StopTicket()
            meter.GetInfo()
            Assert.Equal(2.5, meter.QuantityGross)
            Assert.Equal(2.5, meter.QuantityNet)
        Finally
            meter.Close()
        End Try
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub ECountStatusShowsEachLineTheMeterAnswers()
        UI.AnswerMessages()
        Dim meter As New eCount With {.CommPort = DeviceLines.ECount, .BaudRate = 9600}
        meter.Open()
        Try
            ' The status text is the meter's answer to a J request, line by line with CR LF kept:
            ' meter, sale, running state and gallons.
            Assert.Matches("^J\r\nMETER \d\r\nSALE \d+\r\n(RUNNING|STOPPED)\r\nGALLONS [\d.]+\r\n$", CStr(meter.GetStatus()))
        Finally
            meter.Close()
        End Try
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub MidcomSerialDeliveryGivesTheGallonsAndMeterBlock()
        UI.AnswerMessages()
        With BelmeNia.My.MySettings.Default
            .MidcomCommPort = DeviceLines.ECount
            .MidcomBaudRate = 9600
            .MidcomQtyType = "Net"
        End With
        Dim meter As New MidcomSerial
        meter.Open()
        Try
            Assert.True(meter.Connected)
            meter.StartTicket(1, 1, 2)
            Threading.Thread.Sleep(2500)
            meter.StopTicket()
            meter.GetInfo()
            Assert.Equal(2.0, meter.QuantityNet)
            ' Only the tail of the meter block is fixed: the gallons, then the start and finish
            ' readings that bound them.
            Assert.EndsWith(",GALLONS 2,GALLONS START 0.0,GALLONS FINISH 2.0", meter.MeterBlock)
        Finally
            meter.Close()
        End Try
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub AMeterReplyInTwoPartsIsReadWhole()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.MidcomInterface = "Smartlink"
        Using hand As New MeterByHand(500)
            ' Each request gets one reply in two parts, the second sent half a second after the
            ' first; which fields give the asserted 2.5 gallons is decided by the readers.
            hand.Add("I"c, MeterByHand.Lines("SMARTLINK", "060124", "1200", "1", "1001"), MeterByHand.Lines("M1", "250", "250", "M2", "0", "0", "END"))
            hand.Add("T"c, MeterByHand.Lines("T0601241200", "0601241203", "01", "007", "1", "5"), MeterByHand.Lines("25", "25", "0", "60.0", "STOPPED", "|"))
            ' Each request goes out three quarters of a second after the port opened, so a tick a
            ' second after it comes between the reply's two parts.
            Dim midcom As New Midcom With {.CommPort = MeterByHand.Port, .BaudRate = 9600}
            midcom.Open()
            Try
                Threading.Thread.Sleep(750)
                midcom.GetInfo(1)
            Finally
                midcom.Close()
            End Try
            Assert.Equal({1001.0, 2.5, 2.5}, {midcom.TicketNumber, midcom.QuantityGross, midcom.QuantityNet})
            Dim meter As New eCount With {.CommPort = MeterByHand.Port, .BaudRate = 9600}
            meter.Open()
            Try
                Threading.Thread.Sleep(750)
                meter.GetInfo()
            Finally
                meter.Close()
            End Try
            Assert.Equal({2.5, 2.5}, {meter.QuantityGross, meter.QuantityNet})
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub AMeterAsksAgainAfterAGarbledReply()
        UI.AnswerMessages()
        With BelmeNia.My.MySettings.Default
            .MidcomInterface = "Smartlink"
            .MidcomQtyType = "Net"
        End With
        ' With no pause, each reply is written at once and only the garbled character differs
        ' between the first and the second.
        Using hand As New MeterByHand(0)
            ' The first reply to each request has a character garbled on the line in its gallons.
            hand.Add("I"c, MeterByHand.Lines("SMARTLINK", "060124", "1200", "1", "1001", "M1", "2?0", "250", "M2", "0", "0", "END"))
            hand.Add("I"c, MeterByHand.Lines("SMARTLINK", "060124", "1200", "1", "1001", "M1", "250", "250", "M2", "0", "0", "END"))
            hand.Add("T"c, MeterByHand.Lines("T0601241200", "0601241203", "01", "007", "1", "5", "25", "2?", "0", "60.0", "STOPPED", "|"))
            hand.Add("T"c, MeterByHand.Lines("T0601241200", "0601241203", "01", "007", "1", "5", "25", "25", "0", "60.0", "STOPPED", "|"))
            Dim midcom As New Midcom With {.CommPort = MeterByHand.Port, .BaudRate = 9600}
            midcom.Open()
            Try
                midcom.GetInfo(1)
            Finally
                midcom.Close()
            End Try
            Assert.Equal({1001.0, 2.5, 2.5}, {midcom.TicketNumber, midcom.QuantityGross, midcom.QuantityNet})
            Dim meter As New eCount With {.CommPort = MeterByHand.Port, .BaudRate = 9600}
            meter.Open()
            Try
                meter.GetMeterBlock(1)
            Finally
                meter.Close()
            End Try
            ' The T reply read back: T0601241200 gives the first date and time, 0601241203 the
            ' second, 007 the truck, 1 the driver, 5 the sale and 25 the 2.5 gallons.
            Assert.Equal("DATE 06/01/24 TIME 12:00,DATE 06/01/24 TIME 12:03,TRUCK 7,DRIVER 1,SALE # 5,GALLONS 2.5,GALLONS START 0.0,GALLONS FINISH 2.5", meter.MeterBlock)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>
    ''' A meter the test answers for, on its own pair of pseudo-terminals (COM47, and COM47.device at
    ''' its end): each request letter gets its replies in turn, the last one again once they run out,
    ''' and a reply given in parts comes with the pause between them.
    ''' </summary>
    Private Class MeterByHand
        Implements IDisposable

        Public Const Port As Integer = 47
        ''' <summary>
        ''' Both ends are made in the current folder: the program opens COM47 and the test answers
        ''' on COM47.device.
        ''' </summary>
        Private ReadOnly name As String = Path.GetFullPath("COM" & Port)
        Private ReadOnly pause As Integer
        Private ReadOnly link As Process
        Private ReadOnly line As IO.Ports.SerialPort
        Private ReadOnly listener As Threading.Thread
        ''' <summary>
        ''' Replies per request letter; the lock guards it because Add runs on the test thread while
        ''' Answer reads on the listener thread.
        ''' </summary>
        Private ReadOnly replies As New Dictionary(Of Char, Queue(Of String()))
        ''' <summary>
        ''' Read by the listener only between reads, which end at least every 100 ms because of
        ''' ReadTimeout.
        ''' </summary>
        Private closing As Boolean

        Public Sub New(ByVal pause As Integer)
            Me.pause = pause
            ' socat joins two pseudo-terminals in raw mode without echo, so bytes written at one
            ' end come out unchanged at the other.
            link = Process.Start(New ProcessStartInfo("socat", String.Format("pty,raw,echo=0,link={0} pty,raw,echo=0,link={0}.device", name)) With {.UseShellExecute = False})
            ' Waits up to five seconds, in steps of 100 ms, for socat to make both links before
            ' the device end is opened.
            For i As Integer = 1 To 50
                If File.Exists(name) And File.Exists(name & ".device") Then Exit For
                Threading.Thread.Sleep(100)
            Next
            line = New IO.Ports.SerialPort(name & ".device") With {.Encoding = Text.Encoding.GetEncoding(28591), .ReadTimeout = 100}
            line.Open()
            listener = New Threading.Thread(AddressOf Answer) With {.IsBackground = True}
            listener.Start()
        End Sub

        Public Sub Add(ByVal request As Char, ParamArray parts() As String)
            SyncLock replies
                ' The first reply added for a letter makes its queue; later ones wait behind it in
                ' the order added.
                If Not replies.ContainsKey(request) Then replies(request) = New Queue(Of String())
                replies(request).Enqueue(parts)
            End SyncLock
        End Sub

        ' A reply's lines as a meter sends them, each ended by CR LF.
        Public Shared Function Lines(ByVal ParamArray text() As String) As String
            ' The last line is also ended with CR LF, so three lines give three line ends.
            Return String.Join(vbCrLf, text) & vbCrLf
        End Function

        Private Sub Answer()
            Do Until closing
                Dim request As Char
                Try
                    ' Each byte read counts as a request letter, and any byte with no replies is
                    ' ignored.
                    request = ChrW(line.ReadByte())
                Catch ex As TimeoutException
                    Continue Do
                End Try
                Dim parts() As String = Nothing
                SyncLock replies
                    ' Dequeue only while more than one reply is waiting, so the last one stays and
                    ' answers every later request for that letter.
                    If replies.ContainsKey(request) Then parts = If(replies(request).Count > 1, replies(request).Dequeue, replies(request).Peek)
                End SyncLock
                If parts Is Nothing Then Continue Do
                For i As Integer = 0 To parts.Length - 1
                    ' The pause comes only between parts, so a one-part reply is written at once.
                    If i > 0 Then Threading.Thread.Sleep(pause)
                    line.Write(parts(i))
                Next
            Loop
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            closing = True
            ' The listener is joined before the port closes, so it is never reading from a closed
            ' port.
            listener.Join()
            line.Close()
            ' socat is killed and waited for before the links are deleted.
            link.Kill()
            link.WaitForExit()
            File.Delete(name)
            File.Delete(name & ".device")
        End Sub

    End Class

    <Fact>
    Public Sub EpsonReportLandsInThePrintersFile()
        UI.AnswerMessages()
        Dim printout As String = "COM" & DeviceLines.Epson & ".txt"
        File.Delete(printout)
        With BelmeNia.My.MySettings.Default
            .EpsonCommPort = DeviceLines.Epson
            .EpsonBaudRate = 9600
            .EpsonPrintCompany = False
            ' The driver number given here and in TextBoxDriver is the 7 the report header shows.
            .EnergyDriver = "7"
        End With
        Using f As New DriverDeliveries
            f.TextBoxDriver.Text = "7"
            f.DateTimeStart.Value = #6/1/2024#
            f.DateTimeEnd.Value = #6/8/2024#
            f.PrintEDDR()
        End Using
        Threading.Thread.Sleep(1000)
        ' The header: title, the date range, a blank line, then DRIVER and two spaces, 23 more
        ' spaces and the driver, so the 7 stands after 31 characters.
        Assert.StartsWith("DRIVER DELIVERIES REPORT" & vbCrLf & #6/1/2024#.ToShortDateString & " to " & #6/8/2024#.ToShortDateString & vbCrLf & vbCrLf &
                          "DRIVER  " & New String(" "c, 23) & "7" & vbCrLf, File.ReadAllText(printout))
    End Sub

    <Fact>
    Public Sub NeptuneReportLandsInTheRegistersPrintout()
        UI.AnswerMessages()
        Dim printout As String = "COM" & DeviceLines.Neptune & ".txt"
        File.Delete(printout)
        With BelmeNia.My.MySettings.Default
            .NeptuneCommPort = DeviceLines.Neptune
            .NeptuneBaudRate = 9600
            .EpsonPrintCompany = False
        End With
        Using f As New DriverDeliveries
            f.Show()
            UI.Pump()
            f.DateTimeStart.Value = #6/1/2024#
            f.DateTimeEnd.Value = #6/8/2024#
            f.PrintNDDR()
        End Using
        Threading.Thread.Sleep(500)
        Assert.StartsWith("DRIVER DELIVERIES REPORT" & vbCrLf & #6/1/2024#.ToShortDateString & " to " & #6/8/2024#.ToShortDateString & vbCrLf, File.ReadAllText(printout))
    End Sub

    <Fact>
    Public Sub NeptuneGallonsShowOnTheInvoicingScreen()
        UI.AnswerMessages()
        Db.Reset()
        Dim s = BelmeNia.My.MySettings.Default
        For Each p As Configuration.SettingsProperty In s.Properties
            ' Every setting is put back to its default, turned from its invariant string by its
            ' type's converter, so settings changed by earlier tests do not carry over.
            s(p.Name) = ComponentModel.TypeDescriptor.GetConverter(p.PropertyType).ConvertFromInvariantString(CStr(p.DefaultValue))
        Next
        s.TermCode = "1"
        s.FirstDay = "1"
        s.EnableNeptune = True
        s.NeptuneCommPort = DeviceLines.Neptune
        s.NeptuneBaudRate = 9600
        s.NeptuneNorG = "G"
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            f.ButtonStartNeptune.PerformClick()
            lines.Command("pump " & DeviceLines.Neptune & " 2")
            UI.Pump(4500)
            ' The register's reading is shown with one decimal, and the Use button copies it
            ' unchanged into the quantity box.
            Assert.Equal("2.0", f.TextNeptuneGallons.Text)
            f.ButtonNeptuneUseGallons.PerformClick()
            Assert.Equal("2.0", f.TextQTY.Text)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub NeptuneBillOfLadingLandsInTheRegistersPrintout()
        UI.AnswerMessages()
        Db.Reset()
        Dim printout As String = "COM" & DeviceLines.Neptune & ".txt"
        File.Delete(printout)
        With BelmeNia.My.MySettings.Default
            .EnableLC = False
            .EnableEpson = False
            .EnableNeptune = True
            .NeptuneCommPort = DeviceLines.Neptune
            .NeptuneBaudRate = 9600
            .EpsonPrintCompany = False
        End With
        Db.Execute(Db.Local, "INSERT INTO item_master (im_item, im_desc, im_display, im_dept, im_energy, im_service, im_track, im_transfer) VALUES ('LP', 'PROPANE', 'PROPANE', 'E', 1, 0, 1, '')")
        ' One received load of 300 on today's date, so the bill of lading shows today and LOADED
        ' 300.00.
        Db.Execute(Db.Local, "INSERT INTO inventory_received (ir_date, ir_transaction, ir_item, ir_seq, ir_desc, ir_invoice, ir_vendor, ir_qty, ir_balance) VALUES (?, 1, 'LP', 1, 'PROPANE', 'INV-9', 'ACME GAS', 300, 1300)", Today)
        Using f As New InventoryMaintenance
            f.Show()
            UI.Pump()
            ' The first transaction in the list is the one just inserted, since Db.Reset ran
            ' first.
            f.ComboTran.SelectedIndex = 0
            f.ButtonPrintIR.PerformClick()
        End Using
        Threading.Thread.Sleep(500)
        Assert.StartsWith("BILL OF LADING" & vbCrLf & Today.ToShortDateString & vbCrLf, File.ReadAllText(printout))
        Assert.Contains("LOADED                    300.00", File.ReadAllText(printout))
        Assert.Empty(UI.Messages)
    End Sub

    Private Shared Sub Handler(ByVal f As Form, ByVal name As String)
        ' An event handler is run with the form as sender and Nothing for its event arguments.
        Run(f, name, f, Nothing)
    End Sub

    ' A private method of a receiver, run on the given input.
    Private Shared Function Run(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        ' Only non-public instance methods are searched, so a public or Shared name gives Nothing
        ' here and the call throws.
        Return target.GetType.GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Function

End Class
