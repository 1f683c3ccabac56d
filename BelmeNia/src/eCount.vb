' Controls a meter register over a serial port. Open copies the CommPort and BaudRate values into
' a new Rs232 and starts a 100 ms timer, so both must be set before Open. Command methods write
' fixed strings and control bytes, while GetInfo, GetMeterBlock and GetStatus clear the shared
' reply buffer, send a request, wait, and split the collected text on CRLF to pick fields by line
' position. Each command and received chunk is appended to midcomlog.txt when the LogMidcom
' setting is on.
Imports System.Threading
Imports MySql.Data.MySqlClient
''' <summary>
''' Drives the meter over Rs232. Commands are written and then waited out with fixed sleeps. Replies
''' reach s only through the timer, which adds what came to s every 100 ms, so a parser that sleeps
''' less than a tick can see Nothing or part of a reply.
''' </summary>
Public Class eCount
    ''' <summary>
    ''' Replaced by a new Rs232 on each Open, so settings applied to an earlier instance do not
    ''' carry over.
    ''' </summary>
    Private WithEvents comm As New Rs232
    ''' <summary>
    ''' Elapsed fires on a pool thread; Open starts the timer only when the port is available, and
    ''' Close stops it.
    ''' </summary>
    Private WithEvents timer As New System.Timers.Timer

    Dim port As Integer
    Dim rate As Integer
    Dim buff As Integer
    Dim iNQty As Double
    Dim iGQty As Double
    Dim iTicket As Integer
    ''' <summary>
    ''' Shared reply buffer: appended by timer_tick, emptied by ClearBuffer and GetStatus, and split
    ''' on CRLF by the reading methods.
    ''' </summary>
    Dim s As String
    ''' <summary>
    ''' Refreshed from comm.IsOpen at the end of each Open and Close, including the Opens that
    ''' timer_tick makes.
    ''' </summary>
    Dim connect As Boolean
    ''' <summary>
    ''' Chooses the framing in AddLine; AddLineNoDeliveryTest writes nothing while it is True.
    ''' </summary>
    Dim IsPrint As Boolean = False
    Dim sStart As String
    Dim sStop As String
    Dim sProd As String
    Dim sTruck As String
    Dim sDriver As String
    Dim sSale As String
    Dim sNetVol As String
    Dim sGrossVol As String
    Dim sNetTotal As String
    Dim sGrossTotal As String
    Dim _meterBlock As String
    ''' <summary>
    ''' Written only by GetInfo, and then only in the branches that set or clear it after the loop
    ''' or in its Catch.
    ''' </summary>
    Dim _conFailed As Boolean = False

    Dim _currentMeterBlock As String
    ''' <summary>
    ''' Only stores and logs the value; no other code here reads _currentMeterBlock.
    ''' </summary>
    Public WriteOnly Property CurrentMeterBlock() As String
        Set(ByVal value As String)
            _currentMeterBlock = value
            logMidcom(String.Format("prev meter block - {0}", _currentMeterBlock), "A")
        End Set
    End Property
    Public ReadOnly Property MeterBlock() As String
        Get
            Return _meterBlock
        End Get
    End Property

    Public WriteOnly Property CommPort() As Integer
        Set(ByVal value As Integer)
            port = value
        End Set
    End Property
    Public WriteOnly Property BaudRate() As Integer
        Set(ByVal value As Integer)
            rate = value
        End Set
    End Property

    Public WriteOnly Property Buffer() As Integer
        Set(ByVal value As Integer)
            buff = value
        End Set
    End Property

    Public WriteOnly Property PrintOnly() As Boolean
        Set(ByVal value As Boolean)
            IsPrint = value
        End Set
    End Property

    Public ReadOnly Property QuantityGross() As Double
        Get
            Return iGQty
        End Get
    End Property
    Public ReadOnly Property QuantityNet() As Double
        Get
            Return iNQty
        End Get
    End Property
    ''' <summary>
    ''' Exposes the Integer field as Double; ClearBuffer sets it to 0 and only the MID:COM 8000 path
    ''' of GetMeterBlock fills it.
    ''' </summary>
    Public ReadOnly Property TicketNumber() As Double
        Get
            Return iTicket
        End Get
    End Property

    Public ReadOnly Property ConnTest() As Boolean
        Get
            Return _conFailed
        End Get
    End Property


    Public ReadOnly Property Connected() As Boolean
        Get
            Return connect
        End Get
    End Property

    ''' <summary>
    ''' Appends 30 spaces and keeps the first 25 characters, so every line is exactly 25 wide: "ABC"
    ''' becomes ABC plus 22 spaces, a 40-character line is cut at 25, and Nothing gives 25 spaces.
    ''' Outside print mode lineSequence is ignored.
    ''' </summary>
    Public Sub AddLine(Optional ByVal sLine As String = Nothing, Optional ByVal lineSequence As Integer = 0)
        Dim s As String = "                              "

        Try
            If Not IsPrint Then
                comm.Write((sLine & s).Substring(0, 25))
                logMidcom((sLine & s).Substring(0, 25), "A")
                Thread.Sleep(500)
            Else
                ' Print mode frames each call with Chr(31) & Chr(2) first and Chr(255) last; a
                ' lineSequence outside 1 to 3 sends only the framing.
                comm.Write(Chr(31) & Chr(2))
                logMidcom("Chr(31) + Chr(2)", "A")
                Thread.Sleep(5)
                Select Case lineSequence
                    Case 1
                        comm.Write("W")
                        logMidcom("W", "A")
                    Case 2
                        Thread.Sleep(5)
                        comm.Write((sLine & s).Substring(0, 25))
                        logMidcom((sLine & s).Substring(0, 25), "A")
                    Case 3
                        comm.Write(Chr(0))
                        logMidcom("Chr(0)", "A")
                End Select
                Thread.Sleep(500)
                comm.Write(Chr(255))
                logMidcom("Chr(255)", "A")
                Thread.Sleep(5)
            End If
        Catch ex As Exception
            Call BelmeNia.Helpers.ShowEx(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Ignores IsPrint and never sends Chr(255). Sequence 1 sends Chr(31) &amp; Chr(2) and "o", 2
    ''' sends "q" and the line, 3 sends "r", and any other value only waits 500 ms.
    ''' </summary>
    Public Sub AddLineNoDelivery(Optional ByVal sLine As String = Nothing, Optional ByVal lineSequence As Integer = 0)
        Dim s As String = "                              "

        Try
            Select Case lineSequence
                Case 1
                    comm.Write(Chr(31) & Chr(2))
                    logMidcom("Chr(31) & Chr(2)", "A")
                    Thread.Sleep(500)
                    comm.Write("o")
                    logMidcom("o", "A")
                    Thread.Sleep(275)
                Case 2
                    comm.Write("q")
                    logMidcom("q", "A")
                    Thread.Sleep(200)
                    ' Example: "diesel 2" becomes "DIESEL 2" followed by 17 spaces.
                    sLine = (sLine & s).PadRight(25, " "c).Substring(0, 25).ToUpper
                    comm.Write(sLine)
                    logMidcom(sLine, "A")
                Case 3
                    comm.Write("r")
                    logMidcom("r", "A")
            End Select
            Thread.Sleep(500)
        Catch ex As Exception
            Call BelmeNia.Helpers.ShowEx(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Returns the letter it sent ("o", "q" or "r"), or Nothing when IsPrint is True or
    ''' lineSequence is outside 1 to 3. Unlike AddLineNoDelivery it sends no Chr(31) &amp; Chr(2),
    ''' ends each call with Chr(255) and logs nothing.
    ''' </summary>
    Public Function AddLineNoDeliveryTest(Optional ByVal sLine As String = Nothing,
                                          Optional ByVal lineSequence As Integer = 0)
        Dim s As String = "                              "
        Dim returnString As String = Nothing
        Try
            If Not IsPrint Then
                Select Case lineSequence
                    Case 1
                        returnString = "o"
                        comm.Write("o")
                    Case 2
                        returnString = "q"
                        comm.Write("q")
                        Thread.Sleep(5)
                        comm.Write((sLine & s).PadRight(25, " "c).Substring(0, 25))
                    Case 3
                        returnString = "r"
                        comm.Write("r")
                End Select
                Thread.Sleep(500)
                comm.Write(Chr(255))
                Thread.Sleep(5)
            End If
        Catch ex As Exception
            Call BelmeNia.Helpers.ShowEx(ex, False)
        End Try
        Return returnString
    End Function

    ''' <summary>
    ''' Assigning Nothing to the numeric fields sets them to 0, so a failed read reports zero
    ''' quantities and ticket, not the values of an earlier read.
    ''' </summary>
    Private Sub ClearBuffer()
        s = Nothing
        iTicket = Nothing
        iGQty = Nothing
        iNQty = Nothing
    End Sub
    ''' <summary>
    ''' The timer is stopped before the port closes; otherwise the next tick would find the port
    ''' closed and reopen it.
    ''' </summary>
    Public Sub Close()
        Try
            timer.Stop()
            comm.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' False after a successful close; stays True if the close threw with the port still
            ' open.
            connect = comm.IsOpen
        End Try
    End Sub
    Public Sub CloseChannel()
        Try
            comm.Write(Chr(255))
            logMidcom("Chr(255)", "A")

            Thread.Sleep(1000)
        Catch ex As Exception
            Call BelmeNia.Helpers.ShowEx(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' Sends Chr(0), "X0" and then CloseChannel's Chr(255), waiting one second after each, so a
    ''' call blocks for about three seconds.
    ''' </summary>
    Public Sub FinishTicket()
        Try
            comm.Write(Chr(0))
            logMidcom("Chr(0)", "A")
            Thread.Sleep(1000)
            comm.Write("X0")
            logMidcom("X0", "A")
            Thread.Sleep(1000)

            CloseChannel()
        Catch ex As Exception
            Call BelmeNia.Helpers.ShowEx(ex, False)
        End Try
    End Sub

    Public Sub GetInfo(Optional ByVal connTest As Boolean = False)
        Dim a() As String
        Dim meter As Integer = 0
        Dim count As Integer = 0

        Dim sGross As String
        Dim sNet As String

        Try
            While count < 2
                ClearBuffer()
                comm.Write("T")
                logMidcom("T", "A")

                Thread.Sleep(1000)
                a = Split(s, vbCrLf, -1)
                ' Needs at least eight lines. With nothing received, Split returns one empty
                ' element and the try counts as failed.
                If (UBound(a) >= 7) Then
                    sGross = a(6)
                    sNet = a(7)
                    sGross = sGross.Replace("|", "").Replace("T", "").Trim
                    sNet = sNet.Replace("|", "").Replace("T", "").Trim

                    If Trim(sGross) <> "" And Trim(sNet) <> "" Then

                        ' Readings are in tenths: "|01234|" gives 123.4.
                        iGQty = CDbl(sGross) / 10.0
                        iNQty = CDbl(sNet) / 10.0
                        ' 1234.5 has six characters as text, so it forces another try, as does any
                        ' value of 1000 or more with a fraction.
                        If iGQty.ToString.Length > 5 Or iNQty.ToString.Length > 5 Then
                            count += 1
                        ElseIf Not (iGQty = 0 And iNQty = 0) Then
                            Exit While
                        Else

                            count += 1
                        End If
                    Else
                        count += 1
                    End If

                Else
                    count += 1
                End If
            End While

            ' In a connection test, a last reply of one element (nothing received, or no CRLF)
            ' marks the connection failed; any longer reply clears the flag, even when no quantity
            ' was read.
            If connTest And a.Length = 1 Then
                _conFailed = True
            Else
                _conFailed = False
            End If
        Catch ex As Exception
            ' During a connection test the exception is not shown; it only sets _conFailed.
            If Not connTest Then
                Call BelmeNia.Helpers.ShowEx(ex, False)
            Else
                _conFailed = True
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Makes at most three tries; a try whose reply fails to convert is logged and the next one
    ''' runs. Values from an earlier call stay in place where every try fails to set them.
    ''' </summary>
    Public Sub GetMeterBlock(ByVal meter As Integer)
        Dim a() As String
        Dim c() As String
        Dim i As Integer = 0
        Dim sPreviousNet As String
        Dim sPreviousGross As String
        Try
            For i = 1 To 3
                Try
                    ClearBuffer()
                    If My.Settings.MidcomInterface = "MID:COM 8000" Then
                        comm.Write(Chr(17))
                        logMidcom("Chr(17)", "A")
                        Thread.Sleep(1000)

                        a = Split(s, vbCrLf, -1)
                        If UBound(a) >= 5 Then
                            ' Converting the line to Integer throws on non-numeric text, which
                            ' lands in the inner Catch and starts the next try.
                            iTicket = a(3)
                            c = Split(a(4), " ", -1)
                            iGQty = CDbl(c(1))

                            iNQty = CDbl(c(1))
                            Exit For
                        End If
                    Else
                        comm.Write("T")
                        logMidcom("T", "A")

                        Thread.Sleep(1000)
                        a = Split(s, vbCrLf, -1)

                        If UBound(a) > 10 Then
                            sStart = a(0).Replace("T", "")
                            sStop = a(1)
                            ' The first ten characters are cut into pairs, so "ABCDEFGHIJ" becomes
                            ' "DATE AB/CD/EF TIME GH:IJ"; a shorter stamp throws in Substring.
                            sStart = "DATE " & sStart.Substring(0, 2) & "/" & sStart.Substring(2, 2) & "/" & _
                                sStart.Substring(4, 2) & " TIME " & sStart.Substring(6, 2) & ":" & _
                                sStart.Substring(8, 2)

                            sStop = "DATE " & sStop.Substring(0, 2) & "/" & sStop.Substring(2, 2) & "/" & _
                                sStop.Substring(4, 2) & " TIME " & sStop.Substring(6, 2) & ":" & _
                                sStop.Substring(8, 2)
                            ' Going through CDbl drops leading zeros: "00042" gives "TRUCK 42".
                            sTruck = "TRUCK " & CType(CDbl(a(3)), String)
                            sDriver = "DRIVER " & a(4)
                            sSale = "SALE # " & a(5)
                            ' Volumes arrive in tenths: "01234" gives "GALLONS 123.4".
                            sNetVol = "GALLONS " & CType((CDbl(a(7)) / 10.0), String)
                            sGrossVol = "GALLONS " & CType((CDbl(a(6)) / 10.0), String)
                            Dim grossTotal As Double = CDbl(a(6)) / 10.0
                            Dim netTotal As Double = CDbl(a(7)) / 10.0

                            sPreviousNet = "GALLONS START 0.0"
                            sPreviousGross = "GALLONS START 0.0"

                            ' FormatNumber always shows one decimal, so 123 gives "GALLONS FINISH
                            ' 123.0", while the CType text above would give "GALLONS 123".
                            sNetTotal = "GALLONS FINISH " & FormatNumber(netTotal, 1)
                            sGrossTotal = "GALLONS FINISH " & FormatNumber(grossTotal, 1)
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    Call BelmeNia.Helpers.ShowEx(ex, True, "ecountMeterBlock")
                End Try
            Next
            ' Nine comma-separated fields, using net volumes when MidcomQtyType is "Net" and gross
            ' volumes otherwise.
            If My.Settings.MidcomQtyType = "Net" Then
                ' Field order is start, stop, truck, driver, sale, volume, start reading, finish
                ' total; a field still Nothing becomes an empty slot between commas.
                _meterBlock = String.Format("{0}{1}{2}{1}{3}{1}{4}{1}{5}{1}{6}{1}{7}{1}{8}",
                                    sStart, ",", sStop, sTruck, sDriver, sSale, sNetVol,
                                    sPreviousNet, sNetTotal)
            Else
                _meterBlock = String.Format("{0}{1}{2}{1}{3}{1}{4}{1}{5}{1}{6}{1}{7}{1}{8}",
                                    sStart, ",", sStop, sTruck, sDriver, sSale, sGrossVol,
                                    sPreviousGross, sGrossTotal)
            End If

        Catch ex As Exception
            Call BelmeNia.Helpers.ShowEx(ex, True, "ecountMeterBlock")
        End Try
    End Sub
    ''' <summary>
    ''' Sends "J" and rejoins the reply lines with CRLF, which reproduces s as it stood. The result
    ''' is an empty string when nothing arrived, and Nothing when an exception was caught.
    ''' </summary>
    Public Function GetStatus()
        Dim returnValue
        Try
            Dim buffer As String
            Dim a() As String
            s = Nothing
            comm.Write("J")
            logMidcom("J", "A")
            Thread.Sleep(500)
            ' The reply reaches s on the timer's next tick, up to 100 ms after it came.
            If s Is Nothing Then Thread.Sleep(1000)
            a = Split(s, vbCrLf, -1)

            If a.Length <> 0 Then
                For Each item In a
                    If IsNothing(buffer) Then
                        buffer = item
                    Else
                        buffer = String.Format("{0}{1}{2}", buffer, vbCrLf, item)
                    End If
                Next
            End If
            returnValue = buffer
        Catch ex As Exception
            Call BelmeNia.Helpers.ShowEx(ex, False)
        End Try
        Return returnValue
    End Function
    ''' <summary>
    ''' aOrM tags each entry, "A" for what these methods log and "M" for data read in timer_tick; a
    ''' line reads tag, data, then the current time. The file is in the working directory, opened
    ''' for append and closed for each entry.
    ''' </summary>
    Public Sub logMidcom(ByVal requestData As String, ByVal aOrM As String)
        Try
            If My.Settings.LogMidcom Then
                Dim sw As New System.IO.StreamWriter("midcomlog.txt", True)
                sw.WriteLine(String.Format("{1} - {0} - {2}", requestData, aOrM, Now))
                sw.Flush()
                sw.Close()
            End If
        Catch ex As Exception
            Call BelmeNia.Helpers.ShowEx(ex, True, "MidComLogging")
        End Try
    End Sub

    ''' <summary>
    ''' Errors are swallowed, and an unavailable port is neither opened nor timed, so Connected is
    ''' the only sign that Open failed.
    ''' </summary>
    Public Sub Open()
        Try
            comm = New Rs232
            With comm
                .BaudRate = rate
                .Port = port
                .DataBit = 8
                .Parity = BelmeNia.Rs232.DataParity.Parity_None
                .StopBit = BelmeNia.Rs232.DataStopBit.StopBit_1
            End With
            If BelmeNia.Rs232.IsPortAvailable(port) Then

                comm.Open()
                With timer
                    .Interval = 100
                    .Start()
                End With

            End If
        Catch ex As Exception

        Finally
            connect = comm.IsOpen
        End Try
    End Sub

    ''' <summary>
    ''' Channel 1 sends Chr(31) &amp; Chr(2) and channel 2 sends Chr(31) &amp; Chr(3); any other
    ''' value sends nothing but still waits one second.
    ''' </summary>
    Public Sub OpenChannel(ByVal channel As Integer)
        Try
            If channel = 1 Then
                comm.Write(Chr(31) & Chr(2))
                logMidcom("Chr(31) & Chr(2)", "A")
            End If
            If channel = 2 Then
                comm.Write(Chr(31) & Chr(3))
                logMidcom("Chr(31) & Chr(3)", "A")
            End If


            Thread.Sleep(1000)
        Catch ex As Exception
            Call BelmeNia.Helpers.ShowEx(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' "e" is written with no wait after it, and errors from that write are not caught in this
    ''' method.
    ''' </summary>
    Public Sub PrintShiftTicket(ByVal meter As Integer)
        OpenChannel(meter)
        comm.Write("e")
        logMidcom("e", "A")

    End Sub
    Public Sub StartLines()

        Try
            comm.Write("W")
            logMidcom("W", "A")
            Thread.Sleep(500)

        Catch ex As Exception
            Call BelmeNia.Helpers.ShowEx(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' Example: channel 1 and qty 12.5 give "E0100125101", i.e. "E", two-digit channel, five-digit
    ''' tenths, manual flag and "01"; qty 0 gives manual flag "0". meter picks the channel opened,
    ''' separately from channel.
    ''' </summary>
    Public Sub StartTicket(ByVal channel As Integer, ByVal meter As Integer, Optional ByVal qty As Double = 0)
        Dim strChannel As String = Format(channel, "00")
        ' Example: 12.34 becomes 123.4 tenths and is formatted as "00123"; over 9999.9 the field
        ' grows past five digits.
        Dim strQty As String = Format((qty * 10), "00000")
        Dim strPrice As String
        Dim strManualFlag As String

        If qty = 0 Then
            strManualFlag = "0"
        Else
            strManualFlag = "1"
        End If
        strPrice = "01"

        Try
            OpenChannel(meter)
            comm.Write("E" + strChannel + strQty + strManualFlag + strPrice)
            logMidcom("E" + strChannel + strQty + strManualFlag + strPrice, "A")
            Thread.Sleep(500)
            comm.Write("R")
            logMidcom("R", "A")
            Thread.Sleep(500)

        Catch ex As Exception
            Call BelmeNia.Helpers.ShowEx(ex, False)
        End Try

    End Sub
    ''' <summary>
    ''' The reply to "T" is not cleared here, so it stays in s until a reading method calls
    ''' ClearBuffer.
    ''' </summary>
    Public Sub StopTicket()
        Try
            comm.Write("N")
            logMidcom("N", "A")
            Thread.Sleep(500)
            comm.Write("T")
            logMidcom("T", "A")
            Thread.Sleep(500)

        Catch ex As Exception
            Call BelmeNia.Helpers.ShowEx(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Errors in a tick are dropped, and the next tick runs as usual.
    ''' </summary>
    Private Sub timer_tick(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles timer.Elapsed
        Try
            If comm.IsOpen Then
                ' Runs on a thread-pool thread, apart from the command methods that read s. Any
                ' nonzero buffer count counts as data, and it is added to s, so a reply spread
                ' across ticks is kept whole until ClearBuffer empties s for the next command.
                If comm.InBufferCount Then
                    comm.Read(comm.InBufferCount)
                    Dim got As String = comm.InputStreamString
                    s &= got
                    logMidcom(got, "M")


                End If
            Else
                ' A closed port is reopened on the next tick, ten times a second.
                Open()
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
