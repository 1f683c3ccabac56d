' Connects and disconnects the form's serial devices (a GPS receiver, LC meters, E-Count and
' Midcom meters, a Neptune port and an EMH port) and switches their controls on or off to match.
' Each connect routine applies the port settings from My.Settings, opens the device, and enables
' that device's controls only when the open reports success; otherwise it shows an error box and,
' for LC, E-Count and Midcom, re-enables the connect button so the user can retry. The GPS
' routines also drive the status and eight satellite panels and keep the gpsOpen flag in step.
' Neptune and EMH readings arrive as text that is placed into text boxes for use.
Imports BelmeNia.EnergyHelpers

Partial Public Class RemoteInvoicing
    Inherits System.Windows.Forms.Form

#Region "GPS Methods"
    ''' <summary>
    ''' Paints the connection panel red or green, then lights one panel per satellite from Panel1
    ''' upward, so 3 satellites gives Panel1 to Panel3 green and Panel4 to Panel8 silver.
    ''' </summary>
    Private Sub ColorGPSPanels(ByVal connected As Boolean, ByVal satellites As Integer)
        Select Case connected
            Case False
                PanelStatus.BackColor = Color.Firebrick
            Case True
                PanelStatus.BackColor = Color.GreenYellow
        End Select
        Select Case satellites
            Case 0
                Panel1.BackColor = Color.Silver
                Panel2.BackColor = Color.Silver
                Panel3.BackColor = Color.Silver
                Panel4.BackColor = Color.Silver
                Panel5.BackColor = Color.Silver
                Panel6.BackColor = Color.Silver
                Panel7.BackColor = Color.Silver
                Panel8.BackColor = Color.Silver
            Case 1
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.Silver
                Panel3.BackColor = Color.Silver
                Panel4.BackColor = Color.Silver
                Panel5.BackColor = Color.Silver
                Panel6.BackColor = Color.Silver
                Panel7.BackColor = Color.Silver
                Panel8.BackColor = Color.Silver
            Case 2
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.Silver
                Panel4.BackColor = Color.Silver
                Panel5.BackColor = Color.Silver
                Panel6.BackColor = Color.Silver
                Panel7.BackColor = Color.Silver
                Panel8.BackColor = Color.Silver
            Case 3
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.GreenYellow
                Panel4.BackColor = Color.Silver
                Panel5.BackColor = Color.Silver
                Panel6.BackColor = Color.Silver
                Panel7.BackColor = Color.Silver
                Panel8.BackColor = Color.Silver
            Case 4
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.GreenYellow
                Panel4.BackColor = Color.GreenYellow
                Panel5.BackColor = Color.Silver
                Panel6.BackColor = Color.Silver
                Panel7.BackColor = Color.Silver
                Panel8.BackColor = Color.Silver
            Case 5
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.GreenYellow
                Panel4.BackColor = Color.GreenYellow
                Panel5.BackColor = Color.GreenYellow
                Panel6.BackColor = Color.Silver
                Panel7.BackColor = Color.Silver
                Panel8.BackColor = Color.Silver
            Case 6
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.GreenYellow
                Panel4.BackColor = Color.GreenYellow
                Panel5.BackColor = Color.GreenYellow
                Panel6.BackColor = Color.GreenYellow
                Panel7.BackColor = Color.Silver
                Panel8.BackColor = Color.Silver
            Case 7
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.GreenYellow
                Panel4.BackColor = Color.GreenYellow
                Panel5.BackColor = Color.GreenYellow
                Panel6.BackColor = Color.GreenYellow
                Panel7.BackColor = Color.GreenYellow
                Panel8.BackColor = Color.Silver
            Case 8
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.GreenYellow
                Panel4.BackColor = Color.GreenYellow
                Panel5.BackColor = Color.GreenYellow
                Panel6.BackColor = Color.GreenYellow
                Panel7.BackColor = Color.GreenYellow
                Panel8.BackColor = Color.GreenYellow
            ' Nine or more satellites light all eight panels, and so does any negative count,
            ' since it also matches no case above.
            Case Else 'Think of this as an else or a catch all
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.GreenYellow
                Panel4.BackColor = Color.GreenYellow
                Panel5.BackColor = Color.GreenYellow
                Panel6.BackColor = Color.GreenYellow
                Panel7.BackColor = Color.GreenYellow
                Panel8.BackColor = Color.GreenYellow
        End Select
    End Sub
    ''' <summary>
    ''' Turns on the GPS text boxes, both start and stop buttons and all nine panels; it sets no
    ''' colours and opens no port.
    ''' </summary>
    Private Sub EnableGPS()
        Try
            TextLat.Enabled = True
            TextLong.Enabled = True
            ButtonStart.Enabled = True
            ButtonStop.Enabled = True
            PanelStatus.Enabled = True
            Panel1.Enabled = True
            Panel2.Enabled = True
            Panel3.Enabled = True
            Panel4.Enabled = True
            Panel5.Enabled = True
            Panel6.Enabled = True
            Panel7.Enabled = True
            Panel8.Enabled = True
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The title is reset before the setting check, so it changes even when GPS is turned off in
    ''' settings.
    ''' </summary>
    Private Sub GPS_End()
        Me.Text = "Delivery & Invoicing"
        ' This exit is outside the Try, so with GPS disabled the Finally below does not run and
        ' the panels and gpsOpen keep their current values.
        If My.Settings.EnableGPS = False Then Exit Sub
        Try
            ' The timer is stopped before the port is closed.
            GPSTimer.Stop()
            Me.GPS.Close()
            ButtonStart.Enabled = True
            ButtonStop.Enabled = False
            TextLat.Text = Nothing
            TextLong.Text = Nothing
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' In Finally so the panels go back to red and silver and gpsOpen becomes False even if
            ' stopping or closing threw.
            PanelStatus.BackColor = Color.Firebrick
            Panel1.BackColor = Color.Silver
            Panel2.BackColor = Color.Silver
            Panel3.BackColor = Color.Silver
            Panel4.BackColor = Color.Silver
            Panel5.BackColor = Color.Silver
            Panel6.BackColor = Color.Silver
            Panel7.BackColor = Color.Silver
            Panel8.BackColor = Color.Silver
            gpsOpen = False
        End Try
    End Sub
    ''' <summary>
    ''' Builds a new GPS object on every call, so settings changed since the last start are applied
    ''' to a fresh instance rather than the old one.
    ''' </summary>
    Private Sub GPS_Start()
        If My.Settings.EnableGPS = False Then Exit Sub
        GPS = New GPS
        Try
            With Me.GPS
                .BaudRate = My.Settings.GPSBaudRate
                .CommPort = My.Settings.GPSCommPort
                .Buffer = My.Settings.GPSBuffer
                .Open()
            End With
            ' The timer starts only on a real connection; on failure the user sees the error box
            ' but no timer runs.
            If Me.GPS.Connected = True Then
                GPSTimer.Start()
                Me.Text = String.Format("Delivery & Invoicing - GPS Connected | Searching for signal...")
            Else
                MessageBox.Show("Unable to connect the GPS receiver." & vbNewLine &
                                "Please check your settings and try again.",
                                My.Application.Info.Title,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error
                                )
            End If
            ' Runs whether or not the connection succeeded, leaving Start disabled and Stop
            ' enabled, so after a failure the user presses Stop before Start can be used again.
            ButtonStart.Enabled = False
            ButtonStop.Enabled = True
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' The panels are painted from the object's own state, so a failed open shows red with
            ' the satellite count it reports, and gpsOpen is set True even after a failure or
            ' exception.
            ColorGPSPanels(Me.GPS.Connected, Me.GPS.Satellites)
            gpsOpen = True
        End Try
    End Sub
#End Region

#Region "LC Methods"
    ''' <summary>
    ''' Disables the connect button first and re-enables it only when IntL is not connected, which
    ''' prevents a second connect while the first succeeded.
    ''' </summary>
    Private Sub EnableLCInterface()
        Try
            ButtonLCConnect.Enabled = False
            If IntL.Connected = True Then
                ' Only 1 or 2 meters are recognised; any other value enables no meter controls,
                ' yet the quantity type is still read and LCTimer still starts.
                If My.Settings.LCMeters = 1 Then
                    EnableLC1()
                End If
                If My.Settings.LCMeters = 2 Then
                    EnableLC1()
                    EnableLC2()
                End If
                ' Keeps only the first character of the setting, so a value of "Gallons" stores
                ' "G".
                LCQtyType = Mid(My.Settings.LCQtyType, 1, 1)
                LCTimer.Start()
            Else
                EnergyHelpers.LCError()
                ButtonLCConnect.Enabled = True
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub EnableLC1()
        Try
            TextLCMax1.Enabled = True
            ButtonLCStart1.Enabled = True
            ButtonLCStop1.Enabled = True
            ButtonLCUse1.Enabled = True
            TextLCQty1.Enabled = True
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub EnableLC2()
        Try
            TextLCMax2.Enabled = True
            ButtonLCStart2.Enabled = True
            ButtonLCStop2.Enabled = True
            ButtonLCUse2.Enabled = True
            TextLCQty2.Enabled = True
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
#End Region

#Region "eCount Methods"
    ''' <summary>
    ''' Applies the baud rate and port from the Midcom settings, then opens IntE and checks
    ''' Connected right after Open.
    ''' </summary>
    Private Sub EnableECountInterface()
        Try
            ButtonECountConnect.Enabled = False
            With IntE
                .BaudRate = My.Settings.MidcomBaudRate
                .CommPort = My.Settings.MidcomCommPort
                .Open()
                If .Connected = True Then
                    EnableECount()
                Else
                    MessageBox.Show("A connection to the E-Count meter could not be established." & vbNewLine &
                                    "Please try connecting again or contact support for assistance.",
                                    My.Application.Info.Title,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error
                                    )
                    ButtonECountConnect.Enabled = True
                End If
            End With
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Disables the connect button again, which keeps this routine correct when it is called on its
    ''' own.
    ''' </summary>
    Private Sub EnableECount()
        Try
            ButtonECountConnect.Enabled = False
            ButtonECountEnd.Enabled = True
            ButtonECountQuantity.Enabled = True
            ButtonECountStart.Enabled = True
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
#End Region

#Region "MIDCOM Methods"
    ''' <summary>
    ''' The buffer size is set as well as the baud rate and port before Open, unlike the E-Count
    ''' routine.
    ''' </summary>
    Private Sub EnableMidcomInterface()
        Try
            ButtonMidcomConnect.Enabled = False
            With IntM
                .BaudRate = My.Settings.MidcomBaudRate
                .CommPort = My.Settings.MidcomCommPort
                .Buffer = My.Settings.MidcomBuffer
                .Open()
                If .Connected = True Then
                    EnableMidcom()
                Else
                    MessageBox.Show("A connection to the Midcom meter could not be established." & vbNewLine &
                                    "Please try connecting again or contact support for assistance.",
                                    My.Application.Info.Title,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error
                                    )
                    ButtonMidcomConnect.Enabled = True
                End If
            End With
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub EnableMidcom()
        Try
            ButtonMidcomGetQty1.Enabled = True
            ButtonMidcomGetQty2.Enabled = True
            TextMidcomLine.Enabled = True
            ButtonMidcomPrintLine.Enabled = True
            ButtonPrintInvHeader.Enabled = True
            ' The start and end buttons are enabled only when the interface setting is exactly
            ' this string; every other interface gets only the quantity, line and header controls.
            If My.Settings.MidcomInterface = "MID:COM 8000" Then
                ButtonMidcomStart.Enabled = True
                ButtonMidcomEnd.Enabled = True
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
#End Region

#Region "Neptune Methods"
    ''' <summary>
    ''' Opens SerialPort with whatever settings it already holds; Open throws when the port cannot
    ''' be opened, so that failure goes to the Catch rather than the message box.
    ''' </summary>
    Private Sub EnableNeptune()
        Try
            With SerialPort
                .Open()
                If .IsOpen Then
                    ButtonStartNeptune.Enabled = True
                    TextNeptuneGallons.Enabled = True
                    ButtonNeptuneUseGallons.Enabled = True
                Else
                    MessageBox.Show("Unable to establish a connection to Neptune.",
                                    My.Application.Info.Title,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error
                                    )
                End If
            End With
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Sends one of two fixed commands each tick, chosen by the NeptuneNorG setting; any value
    ''' other than G or N sends nothing.
    ''' </summary>
    Private Sub NeptuneTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NeptuneTimer.Tick
        Try
            Select Case My.Settings.NeptuneNorG
                Case "G"
                    SerialPort.Write(vbCr & "D01v0106" & vbCr)
                Case "N"
                    SerialPort.Write(vbCr & "D01v0107" & vbCr)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The SerialPort raises this on a worker thread, so the text box is updated through
    ''' BeginInvoke on the UI thread instead of directly.
    ''' </summary>
    Private Sub SerialPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort.DataReceived
        ' While printing, ReadExisting is not called, so incoming bytes stay in the port buffer
        ' and are read with the next chunk after printing ends.
        If isPrinting = False Then
            Dim data As String = SerialPort.ReadExisting()
            ' Each chunk replaces the text box contents rather than adding to it, so a reply split
            ' across two events shows only its last part.
            Me.BeginInvoke(Sub() TextNeptuneGallons.Text = data)
        End If
    End Sub
#End Region

#Region "EMH Methods"
    ''' <summary>
    ''' Configures the port as 8 data bits, no parity and one stop bit before opening; Dtr and Rts
    ''' are raised only after Open, because they act on the open line.
    ''' </summary>
    Private Sub EnableEMHInterface()
        Try
            With EMH
                .Port = My.Settings.EMHCommPort
                .BaudRate = My.Settings.EMHBaudRate
                .DataBit = 8
                .Parity = Rs232.DataParity.Parity_None
                .StopBit = Rs232.DataStopBit.StopBit_1
                .Timeout = 250
            End With
            EMH.Open()
            EMH.Dtr = True
            EMH.Rts = True
            If EMH.IsOpen = True Then
                ButtonEMH.Enabled = True
                TextEMHBuffer.Enabled = True
                TextEMHGallons.Enabled = True
                ButtonEMHStart.Enabled = True
            Else
                MessageBox.Show("Unable to establish a connection to EMH.",
                                My.Application.Info.Title,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error
                                )
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Splits the accumulated buffer text and, once enough fields are present, takes field 8
    ''' divided by 10 as the gallons value.
    ''' </summary>
    Private Sub GetEMHGallons()
        Dim results As Object()
        results = SplitEMH(TextEMHBuffer.Text)
        ' UBound above 8 needs at least ten fields, so a reply of exactly nine fields is treated
        ' as incomplete and the buffer is kept for more data.
        If UBound(results) > 8 Then
            ' Field 8 "12345" gives 1234.5; the buffer is cleared and the timer stopped only after
            ' a value is taken, so a short reply leaves polling running.
            TextEMHGallons.Text = results(8) / 10
            TextEMHBuffer.Text = Nothing
            EMHTimer.Stop()
            ButtonEMHStart.Enabled = True
        End If
    End Sub
#End Region

End Class
