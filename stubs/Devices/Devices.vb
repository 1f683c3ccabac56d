' The stand-in devices (see Program.vb). Each reads what the program sends, a character at a time,
' answers on the same line from its own state, and is called on Idle when nothing came for 300 ms.
Imports System.Globalization
Imports System.Text
Imports System.Threading

MustInherit Class Device

    Protected Shared ReadOnly OneByte As Encoding = Encoding.GetEncoding(28591)
    Private ReadOnly line As SerialPort
    Private ReadOnly printout As String

    Public Shared Function Create(ByVal kind As String, ByVal name As String) As Device
        Dim d As Device
        Select Case kind
            Case "midcom" : d = New Midcom(name)
            Case "ecount" : d = New ECount(name)
            Case "emh" : d = New Emh(name)
            Case "neptune" : d = New Neptune(name)
            Case "gps" : d = New Gps(name)
            Case "epson", "ithaca" : d = New Printer(name)
            Case Else : Throw New ArgumentException("No such device: " & kind)
        End Select
        Dim listener As New Thread(AddressOf d.Listen) With {.IsBackground = True}
        listener.Start()
        Return d
    End Function

    Protected Sub New(ByVal name As String)
        printout = name & ".txt"
        line = New SerialPort(name & ".device") With {.Encoding = OneByte, .ReadTimeout = 300}
        line.Open()
    End Sub

    Private Sub Listen()
        Do
            Dim c As Integer
            Try
                c = line.ReadByte()
            Catch ex As TimeoutException
                SyncLock Me
                    Idle()
                End SyncLock
                Continue Do
            End Try
            SyncLock Me
                Take(ChrW(c))
            End SyncLock
        Loop
    End Sub

    Protected MustOverride Sub Take(ByVal c As Char)

    Protected Overridable Sub Idle()
    End Sub

    ''' <summary>
    ''' A command from standard input, split in words: the first is the command, the second the port.
    ''' </summary>
    Public Overridable Sub Command(ByVal word() As String)
        Console.Error.WriteLine("Not understood: " & String.Join(" ", word))
    End Sub

    Protected Sub Send(ByVal text As String)
        line.Write(text)
    End Sub

    ' What the device's printer prints.
    Protected Sub Print(ByVal text As String)
        File.AppendAllText(printout, text, OneByte)
    End Sub

    Protected Shared Function Number(ByVal text As String) As Double
        Return Double.Parse(text, CultureInfo.InvariantCulture)
    End Function

End Class

' A meter register: started, it counts at 60 gallons a minute, in tenths, until it is stopped or
' reaches its preset. Its product stays at the 60 F reference, so net equals gross.
Class Register

    Private counted As Double
    Private started As DateTime
    Private _running As Boolean
    Public Preset As Double

    Public Sub Start()
        counted = 0
        started = DateTime.UtcNow
        _running = True
    End Sub

    Public Sub Halt()
        counted = Volume()
        _running = False
    End Sub

    Public ReadOnly Property Running() As Boolean
        Get
            Volume()
            Return _running
        End Get
    End Property

    Public Function Volume() As Double
        Dim v As Double = counted
        If _running Then v += (DateTime.UtcNow - started).TotalSeconds
        If Preset > 0 And v >= Preset Then
            v = Preset
            counted = v
            _running = False
        End If
        Return Math.Floor(v * 10 + 0.000001) / 10
    End Function

    Public Function Tenths() As String
        Return CInt(Volume() * 10).ToString()
    End Function

End Class

' A Midcom register, Smartlink or MID:COM 8000, delivering on meter 1. Chr(10) and Chr(11) activate
' and deactivate it, Chr(5) and six digits set a preset, Chr(7) starts a ticket and Chr(26) ends the
' delivery: its printer prints the ticket and it reports "Z". "I" (Smartlink) and Chr(17) (MID:COM
' 8000) ask for the ticket data, "P" or Chr(16) and a line print the line, Chr(6) ends the ticket.
Class Midcom
    Inherits Device

    Private ReadOnly meter As New Register
    Private active As Boolean = True
    Private ticket As Integer = 1000
    Private ticketOpen As Boolean
    Private presetDigits As String
    Private printing As Boolean
    Private ReadOnly text As New StringBuilder

    Public Sub New(ByVal name As String)
        MyBase.New(name)
    End Sub

    Protected Overrides Sub Take(ByVal c As Char)
        If presetDigits IsNot Nothing Then
            presetDigits &= c
            If presetDigits.Length = 6 Then
                meter.Preset = CInt(presetDigits)
                presetDigits = Nothing
            End If
        ElseIf printing Then
            text.Append(c)
        Else
            Select Case c
                Case Chr(10) : active = True
                Case Chr(11) : active = False
                Case Chr(5) : presetDigits = ""
                Case Chr(7)
                    If active And Not ticketOpen Then
                        ticket += 1
                        ticketOpen = True
                        meter.Start()
                    End If
                Case Chr(26)
                    If ticketOpen Then
                        meter.Halt()
                        ticketOpen = False
                        meter.Preset = 0
                        Print(String.Format("TICKET {0}{2}GALLONS {1:0.0}{2}", ticket, meter.Volume, vbCrLf))
                        Send("Z" & vbCrLf)
                    End If
                Case Chr(6) : Print(vbFormFeed)
                Case Chr(17) : Send(Lines("MID:COM 8000", Now.ToString("MMddyy"), Now.ToString("HHmm"), ticket, String.Format("GAL {0:0.0}", meter.Volume), "END"))
                Case "I"c : Send(Lines("SMARTLINK", Now.ToString("MMddyy"), Now.ToString("HHmm"), "1", ticket, "M1", Hundredths(), Hundredths(), "M2", "0", "0", "END"))
                Case "P"c, Chr(16) : printing = True
            End Select
        End If
    End Sub

    ' A printed line ends when the line goes quiet.
    Protected Overrides Sub Idle()
        If printing And text.Length > 0 Then
            Print(text.ToString.TrimEnd & vbCrLf)
            text.Clear()
            printing = False
        End If
    End Sub

    Private Function Hundredths() As String
        Return CInt(meter.Volume * 100).ToString()
    End Function

    Private Shared Function Lines(ByVal ParamArray field() As Object) As String
        Return String.Join(vbCrLf, field) & vbCrLf
    End Function

End Class

' An eCount register with two meters. Chr(31) and Chr(2) or Chr(3) pick meter 1 or 2; "E" and ten
' characters (channel, preset in tenths, preset flag, price) set up a ticket, "R" runs it, "N" stops
' it and "T" asks for its data. "W" starts the printed lines of 25 characters until Chr(0), "X0"
' finishes the ticket; "o", "q" and a line, and "r" print a ticket without delivery. "J" asks for
' the status.
Class ECount
    Inherits Device

    Private ReadOnly meters() As Register = {New Register, New Register}
    Private ReadOnly sale() As Integer = {0, 0}
    Private ReadOnly started(1) As DateTime
    Private ReadOnly stopped(1) As DateTime
    Private channel As Integer
    Private preset As Double
    Private pending As String           'what the command under way waits for
    Private linesMode As Boolean
    Private ReadOnly field As New StringBuilder

    Public Sub New(ByVal name As String)
        MyBase.New(name)
    End Sub

    Protected Overrides Sub Take(ByVal c As Char)
        Select Case pending
            Case "channel"
                channel = If(c = Chr(3), 1, 0)
                pending = Nothing
            Case "E"
                field.Append(c)
                If field.Length = 10 Then
                    preset = If(field(7) = "1"c, CInt(field.ToString(2, 5)) / 10, 0)
                    pending = Nothing
                End If
            Case "X"
                Print(String.Format("SALE # {0}{2}GALLONS {1:0.0}{2}{3}", sale(channel), meters(channel).Volume, vbCrLf, vbFormFeed))
                pending = Nothing
            Case "q"
                If TakeLine(c) Then pending = Nothing
            Case Else
                If c = Chr(31) Then
                    pending = "channel"
                ElseIf linesMode And c = Chr(0) Then
                    linesMode = False
                ElseIf linesMode And c <> Chr(255) Then
                    TakeLine(c)
                Else
                    Select Case c
                        Case "E"c : pending = "E" : field.Clear()
                        Case "R"c
                            sale(channel) += 1
                            meters(channel).Preset = preset
                            meters(channel).Start()
                            started(channel) = Now
                        Case "N"c
                            meters(channel).Halt()
                            stopped(channel) = Now
                        Case "T"c : Send(TicketData())
                        Case "W"c : linesMode = True : field.Clear()
                        Case "X"c : pending = "X"
                        Case "q"c : pending = "q" : field.Clear()
                        Case "r"c : Print(vbFormFeed)
                        Case "J"c : Send(String.Format("J{0}METER {1}{0}SALE {2}{0}{3}{0}GALLONS {4:0.0}{0}", vbCrLf, channel + 1, sale(channel), If(meters(channel).Running, "RUNNING", "STOPPED"), meters(channel).Volume))
                    End Select
                End If
        End Select
    End Sub

    ' Collects a printed line of 25 characters; True when it is printed.
    Private Function TakeLine(ByVal c As Char) As Boolean
        field.Append(c)
        If field.Length < 25 Then Return False
        Print(field.ToString.TrimEnd & vbCrLf)
        field.Clear()
        Return True
    End Function

    ' Start and stop (MMddyyHHmm), product, truck, driver, sale, gross and net in tenths, preset,
    ' temperature and state, a line each.
    Private Function TicketData() As String
        Dim m As Register = meters(channel)
        Return String.Join(vbCrLf, {"T" & started(channel).ToString("MMddyyHHmm"), stopped(channel).ToString("MMddyyHHmm"), "01", "001", "1",
                                    sale(channel).ToString(), m.Tenths, m.Tenths, CInt(m.Preset * 10).ToString(), "60.0",
                                    If(m.Running, "RUNNING", "STOPPED"), "|"}) & vbCrLf
    End Function

End Class

' An EMH meter. Nothing is sent to it: a delivery (the pump command) runs at the meter, and when it
' is done the meter sends its record, the net gallons in tenths as the ninth field.
Class Emh
    Inherits Device

    Private ReadOnly meter As New Register
    Private ticket As Integer
    Private delivering As Boolean
    Private started As DateTime

    Public Sub New(ByVal name As String)
        MyBase.New(name)
    End Sub

    Protected Overrides Sub Take(ByVal c As Char)
    End Sub

    Public Overrides Sub Command(ByVal word() As String)
        If word(0) <> "pump" Then
            MyBase.Command(word)
            Exit Sub
        End If
        SyncLock Me
            ticket += 1
            meter.Preset = Number(word(2))
            meter.Start()
            started = Now
            delivering = True
        End SyncLock
    End Sub

    Protected Overrides Sub Idle()
        If delivering AndAlso Not meter.Running Then
            delivering = False
            Send(String.Join(",", {"EMH", "1", ticket.ToString(), Now.ToString("MMddyy"), started.ToString("HHmmss"), Now.ToString("HHmmss"),
                                   "LP", meter.Tenths, meter.Tenths, "60.0", CInt(meter.Preset * 10).ToString(), "COMPLETE"}) & vbCrLf)
        End If
    End Sub

End Class

' A Neptune register and its printer. Commands come between carriage returns: "D01v0106" and
' "D01v0107" ask for the gross and net gallons of the delivery (the pump command), "D01M1019" and
' text prints the text.
Class Neptune
    Inherits Device

    Private ReadOnly meter As New Register
    Private ReadOnly frame As New StringBuilder

    Public Sub New(ByVal name As String)
        MyBase.New(name)
    End Sub

    Protected Overrides Sub Take(ByVal c As Char)
        If c <> vbCr Then
            frame.Append(c)
            Exit Sub
        End If
        Dim f As String = frame.ToString
        frame.Clear()
        If f = "D01v0106" Or f = "D01v0107" Then
            Send(meter.Volume.ToString("0.0", CultureInfo.InvariantCulture))
        ElseIf f.StartsWith("D01M1019") Then
            Print(f.Substring(8).TrimEnd & vbCrLf)
        End If
    End Sub

    Public Overrides Sub Command(ByVal word() As String)
        If word(0) <> "pump" Then
            MyBase.Command(word)
            Exit Sub
        End If
        SyncLock Me
            meter.Preset = Number(word(2))
            meter.Start()
        End SyncLock
    End Sub

End Class

' A GPS receiver: every second an NMEA GGA sentence of its position, with no fix until it has one.
Class Gps
    Inherits Device

    Private latitude As Double
    Private longitude As Double
    Private fix As Boolean
    Private sent As DateTime

    Public Sub New(ByVal name As String)
        MyBase.New(name)
    End Sub

    Protected Overrides Sub Take(ByVal c As Char)
    End Sub

    Public Overrides Sub Command(ByVal word() As String)
        If word(0) <> "gps" Then
            MyBase.Command(word)
            Exit Sub
        End If
        SyncLock Me
            latitude = Number(word(2))
            longitude = Number(word(3))
            fix = True
        End SyncLock
    End Sub

    Protected Overrides Sub Idle()
        If (DateTime.UtcNow - sent).TotalSeconds < 1 Then Exit Sub
        sent = DateTime.UtcNow
        Dim body As String = "GPGGA," & sent.ToString("HHmmss.00") & "," &
            If(fix, Nmea(latitude, "00", "N", "S") & "," & Nmea(longitude, "000", "E", "W") & ",1,08,0.9,250.0,M,-33.7,M,,", ",,,,0,00,,,M,,M,,")
        Dim sum As Integer
        For Each c As Char In body
            sum = sum Xor AscW(c)
        Next
        Send("$" & body & "*" & sum.ToString("X2") & vbCrLf)
    End Sub

    ' Degrees and minutes (ddmm.mmmm or dddmm.mmmm) and the hemisphere.
    Private Shared Function Nmea(ByVal degrees As Double, ByVal degreeFormat As String, ByVal plus As String, ByVal minus As String) As String
        Dim a As Double = Math.Abs(degrees)
        Dim whole As Double = Math.Floor(a)
        Return whole.ToString(degreeFormat) & ((a - whole) * 60).ToString("00.0000", CultureInfo.InvariantCulture) & "," & If(degrees < 0, minus, plus)
    End Function

End Class

' A ticket printer (Epson, Ithaca): it prints what it receives.
Class Printer
    Inherits Device

    Private ReadOnly received As New StringBuilder

    Public Sub New(ByVal name As String)
        MyBase.New(name)
    End Sub

    Protected Overrides Sub Take(ByVal c As Char)
        received.Append(c)
    End Sub

    Protected Overrides Sub Idle()
        If received.Length = 0 Then Exit Sub
        Print(received.ToString)
        received.Clear()
    End Sub

End Class
