' Sets up and tests the GPS serial connection, saves the chosen port, baud rate, buffer text and
' debug flag to My.Settings, and logs parsed GGA fixes to gps.txt on the desktop. CheckDebug picks
' the path for open, polling and close: the Rs232 wrapper when clear, a SerialPort when checked.
' Opening starts the Timer, and each Tick reads what has arrived. In debug mode each tick also
' appends a five-line block to the log. The writer is opened when the form is created and closed
' by OK or Disposed.
Imports System.IO.Ports

Public Class SetupGPS
    Dim Comm2 As SerialPort
    Dim Comm As New Rs232
    ''' <summary>
    ''' Opened in append mode when the form is created, and closed by OK or when the form is disposed.
    ''' </summary>
    Dim sw As New System.IO.StreamWriter(My.Computer.FileSystem.SpecialDirectories.Desktop & "\gps.txt", True)

    ''' <summary>
    ''' The checkbox state at close time, not at open time, decides which connection is closed.
    ''' Errors from Close are swallowed, and Finally sets the buttons from the port's actual open
    ''' state.
    ''' </summary>
    Private Sub CloseGPSTest()
        Try
            If CheckDebug.Checked = False Then
                Timer.Stop()
                Comm.Close()
            Else
                Timer.Stop()
                Comm2.Close()
            End If
        Catch ex As Exception
        Finally
            TextOutput.Text = "Connection Closed"
            If CheckDebug.Checked = False Then
                ButtonClose.Enabled = Comm.IsOpen
                ButtonOpen.Enabled = Not Comm.IsOpen
            Else
                ButtonClose.Enabled = Comm2.IsOpen
                ButtonOpen.Enabled = Not Comm2.IsOpen
            End If
        End Try
    End Sub

    Private Sub OpenGPSTest()
        ' Each open builds a fresh Rs232, so settings from an earlier attempt don't carry over;
        ' the previous instance is replaced without being closed here.
        Comm = New Rs232
        Try
            With Comm
                ' These values come from the ValueMember of the tables bound in SetupGPS_Load.
                .Port = ComboGPSComm.SelectedValue
                .BaudRate = ComboGPSBaud.SelectedValue
                .DataBit = 8
                .Parity = Rs232.DataParity.Parity_None
                .StopBit = Rs232.DataStopBit.StopBit_1
                .Timeout = 1000
            End With
            ' Dtr and Rts are raised only after Open succeeds; if Open throws, Finally leaves Open
            ' enabled and the timer not started.
            Comm.Open()
            Comm.Dtr = True
            Comm.Rts = True
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ButtonClose.Enabled = Comm.IsOpen
            ButtonOpen.Enabled = Not Comm.IsOpen
            If Comm.IsOpen = True Then
                Timer.Start()
            End If
            TextOutput.Text = "Connecting..."
        End Try
    End Sub

    Private Sub OpenSerialGPSTest()
        Try
            ' A selected value of 3 gives "COM3". The port opens below with these settings, which
            ' raises RTS and DTR and starts the timer.
            Comm2 = New SerialPort("COM" & CStr(ComboGPSComm.SelectedValue))
            ' The 10-second ReadTimeout limits how long each ReadLine in Timer_Tick can wait; on
            ' timeout the tick's Catch shows the error text.
            Comm2.ReadTimeout = 10000
            With Comm2
                .BaudRate = ComboGPSBaud.SelectedValue
                .DataBits = 8
                .Parity = IO.Ports.Parity.None
                .StopBits = IO.Ports.StopBits.One
            End With
            If Comm2.IsOpen = False Then
                Comm2.Open()
                Comm2.RtsEnable = True
                Comm2.DtrEnable = True
                With Timer
                    .Interval = 1000
                    .Start()
                End With
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ButtonClose.Enabled = Comm2.IsOpen
            ButtonOpen.Enabled = Not Comm2.IsOpen
            If Comm2.IsOpen = True Then
                Timer.Start()
            End If
            TextOutput.Text = "Connecting..."
        End Try
    End Sub

    ''' <summary>
    ''' In Rs232 mode a tick only displays the wrapper's input. In SerialPort mode it parses GGA
    ''' sentences and logs the last usable one.
    ''' </summary>
    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick

        Try
            Dim bytes() As Byte

            If CheckDebug.Checked = False Then
                Comm.Read(TextGPSBuffer.Text)
                TextOutput.Text = Comm.InputStreamString
                bytes = Comm.InputStream
            Else
                ' A line and every line waiting behind it, so the lines sent since the last tick are
                ' all read and the latest GGA is logged.
                Dim validLines() As String = (Comm2.ReadLine() & Comm2.ReadExisting()).Split(ControlChars.CrLf)
                ' If no complete GGA arrives in a tick, sats and both coordinates log as 0 and
                ' both directions as empty.
                Dim ggaNumSat As Integer = 0

                Dim lat As Double
                Dim Latdir As String
                Dim longi As Double
                Dim Longdir As String

                For index As Integer = 0 To UBound(validLines)
                    ' Skips fragments too short to hold a sentence tag, such as blanks between
                    ' line breaks.
                    If validLines(index).Length < 7 Then
                        Continue For
                    End If
                    If validLines(index).Contains("$GPGGA") = True Then

                        Dim validsplits() As String = Split(validLines(index), ",")
                        ' Fourteen as the upper bound means 15 fields, so a sentence cut short by
                        ' the read is skipped. Example:
                        ' $GPGGA,123519,4807.038,N,01131.000,E,1,08,0.9,545.4,M,46.9,M,,*47 has 15
                        ' fields; field 2 is 4807.038 and field 7 gives 8 satellites.
                        If UBound(validsplits) = 14 Then
                            ggaNumSat = CInt(validsplits(7))
                            ' With no fix the latitude field is empty, and in VB an empty string
                            ' equals Nothing.
                            If validsplits(2) <> Nothing Then

                                ' FormatNumber rounds the string from cLatLong to six places, so
                                ' 4807.038 N logs as 48.1173.
                                lat = FormatNumber(CDbl(cLatLong(CDbl(validsplits(2)), validsplits(3))), 6)
                                Latdir = validsplits(3)

                                longi = FormatNumber(CDbl(cLatLong(CDbl(validsplits(4)), validsplits(5))), 6)
                                Longdir = validsplits(5)
                            Else
                                ' no sats shows no lat long - set to 0
                                lat = "0.0"
                                Latdir = Nothing
                                longi = "0.0"
                                Longdir = Nothing

                            End If


                        End If


                    End If

                Next

                ' A block is written on every tick, even when no GGA was found.
                sw.WriteLine("Lat = " & lat)
                sw.WriteLine("Long = " & longi)
                sw.WriteLine("dLong = " & Longdir)
                sw.WriteLine("dLat = " & Latdir)
                sw.WriteLine("sats = " & ggaNumSat)
                ' Flushing puts each block on disk while the form stays open.
                sw.Flush()
                ' This is a further ReadLine, so the box shows the line after the batch just
                ' parsed, and it can wait up to the read timeout.
                TextOutput.Text = Comm2.ReadLine()

            End If
        Catch ex As Exception
            TextOutput.Text = "Communication Error: " & ex.Message & vbNewLine & vbNewLine & "Please check that a GPS device is connected, powered on, and locked onto satellites.  Contact support for more assistance."
        End Try
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Try
            CloseGPSTest()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        With My.Settings
            .GPSCommPort = ComboGPSComm.SelectedValue
            .GPSBaudRate = ComboGPSBaud.SelectedValue
            .GPSBuffer = TextGPSBuffer.Text
            .debugGPS = CheckDebug.Checked
        End With
        ' Disposed closes the writer again, which does nothing to a writer that is already closed.
        sw.Close()
        Me.Close()
    End Sub

    Private Sub ButtonOpen_Click(sender As Object, e As EventArgs) Handles ButtonOpen.Click
        Try
            ' The checkbox picks the wrapper or the SerialPort path, and CloseGPSTest must see the
            ' same state.
            If CheckDebug.Checked Then
                Call OpenSerialGPSTest()
            Else
                Call OpenGPSTest()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkTestGPSPort_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkTestGPSPort.LinkClicked

        Try
            ' Any exception from the availability check gets the generic hardware message instead
            ' of the error text.
            If Rs232.IsPortAvailable(ComboGPSComm.SelectedValue) Then
                MessageBox.Show("Comm " & ComboGPSComm.SelectedValue & " is available and ready to use.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Else
                MessageBox.Show("Comm " & ComboGPSComm.SelectedValue & " is unavailable." & vbCrLf & "Please try another comm port or contact support for assistance.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("Port test failed. This usually reflects a problem with your hardware.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub SetupGPS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Closing goes through CloseGPSTest, so the timer stops before the form goes away.
            CloseGPSTest()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub SetupGPS_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        sw.Close()
    End Sub

    Private Sub SetupGPS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'load our comboboxes
            ComboGPSComm.DataSource = GetDTComm()
            ' The numbers become the member names "1" and "0"; SelectedValue elsewhere reads the
            ' member named "0".
            ComboGPSComm.DisplayMember = 1
            ComboGPSComm.ValueMember = 0

            ComboGPSBaud.DataSource = GetDTBaud()
            ComboGPSBaud.DisplayMember = 1
            ComboGPSBaud.ValueMember = 0


            'populate fields
            With My.Settings
                ' Settings are applied after binding so they select rows that already exist.
                ComboGPSComm.SelectedValue = .GPSCommPort
                ComboGPSBaud.SelectedValue = .GPSBaudRate
                TextGPSBuffer.Text = .GPSBuffer
                CheckDebug.Checked = .debugGPS
            End With

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Converts NMEA ddmm.mmmm or dddmm.mmmm to decimal degrees as a string. Example: 4807.038 with
    ''' "N" gives "48" and 7.038 / 60 = 0.1173, so "48.1173"; south and west come out negative.
    ''' </summary>
    Private Function cLatLong(ByVal coord As Double, Optional dir As String = Nothing) As String
        'convert degrees and minutes (ddmm.mmmm) to decimal degrees

        If coord <> 0 And dir <> Nothing Then
            ' The format pads to four integer digits and drops trailing zeros, so 4807.038 stays
            ' "4807.038".
            Dim coor As String = Format(coord, "0000.##########")   'ddmm.mmmm  or ddmm.mmm, its leading zeros put back

            ' Four integer digits mean two degree digits and five mean three. A longitude under
            ' 100 loses its leading zero in CDbl, so 01131.000 becomes "1131" and takes the
            ' four-digit branch: 11 and 31 / 60, about 11.516667.
            Select Case Len(Split(coor, ".")(0))
                Case 4   'dddd
                    Dim d = coor.Substring(0, 2)
                    Dim m = CDbl(coor.Substring(2, Len(coor) - 2)) / 60
                    Dim mstr = Split(m, ".")
                    Dim m2 = mstr(1)
                    ' Only the digits after the point of minutes / 60 are appended to the degrees,
                    ' so this holds only while minutes are below 60.
                    Return If(dir = "S" Or dir = "W", "-", "") & d & "." & m2

                Case 5   'ddddd
                    Dim d = coor.Substring(0, 3)
                    Dim m = CDbl(coor.Substring(3, Len(coor) - 3)) / 60
                    Dim mstr = Split(m, ".")
                    Dim m2 = mstr(1)
                    Return If(dir = "S" Or dir = "W", "-", "") & d & "." & m2

                Case Else
                    ' Integer parts of other lengths give "0".
                    Return 0
            End Select
        Else
            ' A zero coordinate or a missing direction also gives "0".
            Return 0
        End If
    End Function

End Class
