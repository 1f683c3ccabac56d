' Connects the delivery and invoicing form to its field devices: a GPS receiver, LC meters,
' E-Count and Midcom meters, a Neptune register and an EMH register. Ports and rates come from
' My.Settings, and each device's controls are turned on only once its connection reports success.
' Every routine traps its own exceptions and passes them to ShowEx, so a failed connect leaves the
' form running with that device's controls still disabled. Readings arrive through timers and the
' serial DataReceived event and land in text boxes. AddLineItem and AddLinePayment read the entry
' controls, pass a line to AddItem, and leave the entry area and invoice header set for the next
' line.
Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form

#Region "DELIVERY and INVOICE"

#Region "GPS"
    ''' <summary>
    ''' Does nothing unless GPS is enabled in settings. Otherwise it replaces any earlier GPS object
    ''' with a new one configured from settings and starts GPSTimer only on a successful open.
    ''' </summary>
    Private Sub GPS_Start()
        If My.Settings.EnableGPS Then
            GPS = New GPS

            Try
                With GPS
                    .BaudRate = My.Settings.GPSBaudRate
                    .CommPort = My.Settings.GPSCommPort
                    .Buffer = My.Settings.GPSBuffer
                    .Open()
                End With

                If GPS.Connected Then
                    Me.GPSTimer.Start()
                    Me.Text = String.Format("Delivery & Invoicing - " &
                                            "GPS Connected | " &
                                            "Searching for signal...")
                Else
                    MessageBox.Show("Unable to connect the GPS receiver." & vbCrLf &
                                    "Please check your settings and try again.",
                                    My.Application.Info.Title,
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Error)
                End If

                ' These lines also run after a failed connect, once the error box is closed. Only
                ' an exception from Open or from the settings skips them, which leaves Start
                ' enabled.
                ButtonStart.Enabled = False
                ButtonStop.Enabled = True
            Catch ex As Exception
                ShowEx(ex, False, Nothing)
            Finally
                ' The Finally block runs even after an exception. The panels are colored from the
                ' new object's state, and gpsOpen is set True on every path, including a failed
                ' connect.
                ColorGPSPanels(GPS.Connected, GPS.Satellites)
                gpsOpen = True
            End Try
        End If
    End Sub
#End Region

#Region "LC INTERFACE"

    ''' <summary>
    ''' Acts only when IntL already reports Connected. It then closes the link and reopens it with
    ''' the current LCMeters setting. When not connected, it re-enables the connect button and
    ''' returns without starting LCTimer.
    ''' </summary>
    Private Sub EnableLCInterface()
        Try
            If IntL.Connected Then
                IntL.CloseConnection()
                IntL.OpenConnection(1, My.Settings.LCMeters)
                ButtonLCConnect.Enabled = False
            Else
                ButtonLCConnect.Enabled = True
                Exit Sub
            End If

            If IntL.Connected Then
                ' A meter count of 1 enables only the first meter's controls, and 2 enables both.
                ' Any other value enables none, but the quantity type and LCTimer are still set up
                ' below.
                If My.Settings.LCMeters = 1 Then EnableLC1()
                If My.Settings.LCMeters = 2 Then
                    EnableLC1()
                    EnableLC2()
                End If
                ' Keeps only the first character of the quantity-type setting, e.g. "Liters" gives
                ' "L"; an empty setting gives an empty string.
                LCQtyType = Mid(My.Settings.LCQtyType, 1, 1)
                LCTimer.Start()
            Else
                ' Runs when the reopen fails. The connect button is re-enabled so the user can
                ' retry.
                LCError()
                ButtonLCConnect.Enabled = True
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Enables the entry and control widgets for the first LC meter; EnableLC2 does the same for
    ''' the second. Nothing in this file disables them again.
    ''' </summary>
    Private Sub EnableLC1()
        Try
            TextLCMax1.Enabled = True
            ButtonLCStart1.Enabled = True
            ButtonLCStop1.Enabled = True
            ButtonLCUse1.Enabled = True
            TextLCQty1.Enabled = True
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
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
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
#End Region

#Region "MIDCOM INTERFACE"

    ''' <summary>
    ''' The connect button is disabled before any attempt. It is re-enabled only when the open
    ''' reports failure, so an exception leaves it disabled.
    ''' </summary>
    Private Sub EnableECountInterface()
        Try
            ButtonECountConnect.Enabled = False

            ' newComms picks the driver. When False, IntE is opened with the Midcom baud rate and
            ' port from settings. When True, IntMS is opened with whatever configuration it
            ' already holds.
            If newComms = False Then
                With IntE
                    .BaudRate = My.Settings.MidcomBaudRate
                    .CommPort = My.Settings.MidcomCommPort
                    .Open()
                    If .Connected Then
                        EnableECount()
                        ' _eCountStarted is set only after a confirmed connection, whichever
                        ' driver is used.
                        _eCountStarted = True
                    Else
                        MessageBox.Show("A connection to the E-Count meter could not be established." & vbCrLf &
                                        "Please try connecting again or contact support for assistance.",
                                        My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)

                        ButtonECountConnect.Enabled = True
                    End If
                End With
            Else
                With IntMS
                    .Open()
                    If .Connected Then
                        EnableECount()
                        _eCountStarted = True
                    Else
                        MessageBox.Show("A connection to the E-Count meter could not be established." & vbCrLf &
                                "Please try connecting again or contact support for assistance.",
                                My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)

                        ButtonECountConnect.Enabled = True
                    End If
                    ' IntMS is closed right after the connection test, on success and failure
                    ' alike, so this path only checks that it can connect. IntE stays open on its
                    ' path.
                    .Close()
                End With
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Swaps the connect button for the E-Count start, quantity and end buttons.
    ''' </summary>
    Private Sub EnableECount()
        Try
            ButtonECountConnect.Enabled = False
            ButtonECountEnd.Enabled = True
            ButtonECountQuantity.Enabled = True
            ButtonECountStart.Enabled = True
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the E-Count pattern on the IntM driver, using baud rate, port and buffer size from
    ''' the Midcom settings. IntM stays open after a successful connect.
    ''' </summary>
    Private Sub EnableMidcomInterface()
        Try
            ButtonMidcomConnect.Enabled = False

            With IntM
                .BaudRate = My.Settings.MidcomBaudRate
                .CommPort = My.Settings.MidcomCommPort
                .Buffer = My.Settings.MidcomBuffer
                .Open()
                If .Connected Then
                    EnableMidcom()
                Else
                    MessageBox.Show("A connection to the Midcom meter could not be established." & vbCrLf &
                                    "Please try connecting again or contact support for assistance.",
                                    My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    ButtonMidcomConnect.Enabled = True
                End If
            End With
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub EnableMidcom()
        Try
            ButtonMidcomGetQty1.Enabled = True
            ButtonMidcomGetQty2.Enabled = True
            TextMidcomLine.Enabled = True
            ButtonMidcomPrintLine.Enabled = True
            ButtonPrintInvHeader.Enabled = True
            ' The start, end and maximum-gallons controls are enabled only when the interface
            ' setting equals "MID:COM 8000". Other settings get only the quantity, line-print and
            ' header-print controls.
            If My.Settings.MidcomInterface = "MID:COM 8000" Then
                TextMidcomMaxGals.Enabled = True
                ButtonMidcomStart.Enabled = True
                ButtonMidcomEnd.Enabled = True
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

#End Region

#Region "NEPTUNE INTERFACE"

    ''' <summary>
    ''' Builds the port name by prefixing the setting with "COM", e.g. a setting of 3 opens "COM3".
    ''' SerialPort.Open throws when the port cannot be opened or is already open, so such failures
    ''' reach ShowEx rather than the message box. NeptuneTimer is not started here.
    ''' </summary>
    Private Sub EnableNeptune()
        Try
            SerialPort.PortName = "COM" & My.Settings.NeptuneCommPort
            SerialPort.BaudRate = My.Settings.NeptuneBaudRate
            SerialPort.Open()
            If SerialPort.IsOpen Then
                ButtonStartNeptune.Enabled = True
                TextNeptuneGallons.Enabled = True
                ButtonNeptuneUseGallons.Enabled = True
            Else
                MessageBox.Show("Unable to establish a connection to Neptune.",
                                My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Polls the Neptune register by writing one request per tick. On .NET the reply is not read
    ''' here; it arrives through SerialPort_DataReceived, which writes it into the gallons text box.
    ''' </summary>
    Private Sub NeptuneTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeptuneTimer.Tick
        Try
            ' Only "G" and "N" send a request, and any other setting makes the tick do nothing.
            ' Write errors are swallowed, so the timer keeps ticking when the port is closed.
            ' Mono never raises SerialPort.DataReceived: there the reply to the last request is read here.
            If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso SerialPort.BytesToRead > 0 Then SerialPort_DataReceived(SerialPort, Nothing)
            Select Case My.Settings.NeptuneNorG
                Case "G"
                    '-------------------Returns current total at values, positve cooresponds to gallons
                    'SERIAL PORT COMMUNICATION
                    SerialPort.Write(vbCr & "D01v0106" & vbCr)

                Case "N"
                    SerialPort.Write(vbCr & "D01v0107" & vbCr)
            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' On .NET this handler runs on a secondary thread, so the text box is updated on the UI thread
    ''' through BeginInvoke, using a value captured in a local first. While isPrinting is True
    ''' nothing is read, so incoming bytes stay buffered and come out with the first read after
    ''' printing ends.
    ''' </summary>
    Private Sub SerialPort_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort.DataReceived
        If isPrinting = False Then
            Dim data As String = SerialPort.ReadExisting()
            ' ReadExisting returns whatever has arrived so far. The box therefore holds only the
            ' latest chunk, and a reply split across two events shows only its second part.
            Me.BeginInvoke(Sub() TextNeptuneGallons.Text = data)
        End If
    End Sub

#End Region

#Region "EMH INTERFACE"

    ''' <summary>
    ''' Configures the port as 8 data bits, no parity and one stop bit, with port, rate and timeout
    ''' set before Open. DTR and RTS are raised after Open. The EMH controls are enabled only when
    ''' IsOpen confirms the connection, and EMHTimer is not started here.
    ''' </summary>
    Private Sub EnableEMHInterface()
        Try
            With EMH
                .Port = My.Settings.EMHCommPort
                .BaudRate = My.Settings.EMHBaudRate
                .DataBit = 8
                .Parity = Rs232.DataParity.Parity_None
                .StopBit = Rs232.DataStopBit.StopBit_1
                ' Increase timeout
                .Timeout = 250
            End With

            EMH.Open()
            EMH.Dtr = True
            EMH.Rts = True

            If EMH.IsOpen Then
                ButtonEMH.Enabled = True
                TextEMHBuffer.Enabled = True
                TextEMHGallons.Enabled = True
                ButtonEMHStart.Enabled = True
            Else
                MessageBox.Show("Unable to establish a connection to EMH.",
                                My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Parses the buffered EMH text with SplitEMH and acts only once at least ten fields exist
    ''' (upper bound above 8). It then divides field 8 by 10, e.g. "1234" becomes 123.4.
    ''' </summary>
    Private Sub GetEMHGallons()
        Dim output As Object() = SplitEMH(TextEMHBuffer.Text)
        If UBound(output) > 8 Then
            TextEMHGallons.Text = output(8) / 10
            ' Clearing the buffer, stopping EMHTimer and re-enabling Start end one reading. With
            ' fewer fields nothing changes, and the timer and buffer are left as they were.
            TextEMHBuffer.Text = Nothing
            EMHTimer.Stop()
            ButtonEMHStart.Enabled = True
        End If
    End Sub

#End Region

#Region "ADD LINE ITEM"

    ''' <summary>
    ''' Chooses one of three paths from two check boxes. The note-line box adds one line per
    ''' split_detail row, the delivery-document box adds a single line for the selected item, and
    ''' with neither checked it calls LookupContracts. Only the last path disables the invoice
    ''' header.
    ''' </summary>
    Private Sub AddLineItem()
        Dim iRow As data.item_masterRow
        Dim cRow As data.contract_masterRow

        Try
            ' >> SPLIT INVOICE
            If CheckNoteLine.Checked Then
                ' ADD MULTIPLE LINE ITEMS
                For Each iRow2 As DataRow In split_detail.Rows
                    ' Set inside the loop, so the invoice is marked split only when split_detail
                    ' has at least one row. An empty table adds no lines but still resets the item
                    ' below.
                    isSplitInvoice = True
                    Dim item As String = ""
                    Dim description As String
                    ' Each split line takes its description from the item box text, upper-cased
                    ' when ForceUpperCase is on. Quantity, amount, tank and meter fields stay zero
                    ' or empty.
                    If ForceUpperCase Then description = UCase(ComboItem.Text) Else description = ComboItem.Text
                    Dim so As String = ""
                    Dim po As String = ""
                    Dim tank As String = ""
                    Dim gallons As Double = 0D
                    Dim qty As Double = 0D
                    Dim amount As Double = 0D
                    Dim contract As Double = 0D
                    Dim percent As Double = 0
                    Dim surcharge As Double = 0
                    Dim register As Integer = 0
                    Dim tran As String
                    ' A prepay invoice uses transaction code 9 for every split line instead of the
                    ' selected code.
                    If isPrepay Then tran = 9 Else tran = ComboTranCode.SelectedValue
                    Dim action As String = ComboTranType.SelectedValue
                    Dim control As String = ""
                    Dim term As Integer = ComboTerm.SelectedValue
                    ' TextLocation and TextDriver are converted implicitly. Non-numeric text
                    ' throws, ShowEx reports it, and the loop stops, but lines added for earlier
                    ' rows remain.
                    Dim loc As Integer = TextLocation.Text
                    Dim subloc As Integer = 0
                    Dim driver As Integer = TextDriver.Text
                    Dim bucket As Integer = 0
                    Dim temp As Double = 0
                    ' The round trip through the short date string drops the time of day, so only
                    ' the calendar date reaches AddItem.
                    Dim invdate As Date = DateTimeInv.Value.ToShortDateString
                    Dim duedate As Date = DateTimeDue.Value.ToShortDateString
                    Dim intvl As Integer = 0
                    Dim isDeposit As Boolean = CheckDeposit.Checked
                    Dim meter1 As Double = 0D
                    Dim meter2 As Double = 0D
                    Dim serial1 As String = ""
                    Dim serial2 As String = ""

                    ' acct
                    Dim account As Long
                    ' Uses the sd_account column when it holds a number, otherwise the column at
                    ' index 3 of the same row, so each split line can carry its own account.
                    If IsNumeric(iRow2("sd_account")) Then account = iRow2("sd_account") Else account = iRow2(3)
                    ' add line item
                    AddItem(item,
                            description,
                            gallons,
                            amount,
                            contract,
                            register,
                            so,
                            po,
                            "",
                            percent,
                            tran,
                            action,
                            control,
                            invdate,
                            duedate,
                            term,
                            loc,
                            subloc,
                            driver,
                            bucket,
                            intvl,
                            isDeposit,
                            meter1,
                            meter2,
                            temp,
                            serial1,
                            serial2,
                            tank,
                            surcharge,
                            account,
                            "")
                Next

                ' RESET ITEM
                ResetItem()
                ' Returning here skips InvHeaderEnabled(False) at the end, so the header keeps its
                ' state after split lines are added.
                Exit Sub

            ElseIf CheckDeliveryDocument.Checked Then
                ' RESET CHECKBOX
                CheckDeliveryDocument.Enabled = False

                ' ADD ITEM
                Dim item As String = ComboItem.SelectedValue
                ' The delivery line uses the item's internal-only description and the typed
                ' quantity as gallons. TextQTY must hold a number, or the conversion throws and no
                ' line is added.
                Dim description As String = ItemDescription(item, ItemDescriptionType.InternalOnly)
                Dim so As String = ""
                Dim po As String = ""
                Dim tank As String = ""
                Dim gallons As Double = TextQTY.Text
                Dim qty As Double = 0D
                Dim amount As Double = 0D
                Dim contract As Double = 0D
                Dim percent As Double = 0
                Dim surcharge As Double = 0
                Dim register As Integer = 0
                Dim tran As String = ComboTranCode.SelectedValue
                Dim action As String = ComboTranType.SelectedValue
                Dim control As String = ""
                Dim term As Integer = ComboTerm.SelectedValue
                Dim loc As Integer = TextLocation.Text

                ' With leaveTankOpenOnDeliveryDocs off, the override box is forced checked,
                ' because the delivery-document box is checked on this path; this zeroes the tank
                ' and percent below. With it on, the box is shown and its current state decides.
                If My.Settings.leaveTankOpenOnDeliveryDocs = False Then
                    CheckOverrideTank.Checked = CheckDeliveryDocument.Checked
                Else
                    CheckOverrideTank.Visible = True
                End If

                Dim subloc As Integer
                Dim pct As Integer
                ' An overridden tank sends tank 0 and percent 0. Otherwise the selected tank and
                ' the typed percent full are sent, and the percent must be numeric. pct fills the
                ' argument slot where the split path passes bucket 0.
                If CheckOverrideTank.Checked Then
                    subloc = 0
                    pct = 0
                Else
                    subloc = ComboTank.SelectedValue
                    pct = TextPercentFull.Text()
                End If
                Dim driver As Integer = TextDriver.Text
                Dim temp As Double = 0
                Dim invdate As Date = DateTimeInv.Value.ToShortDateString
                Dim duedate As Date = DateTimeDue.Value.ToShortDateString
                Dim intvl As Integer = 0
                Dim isDeposit As Boolean = CheckDeposit.Checked
                Dim meter1 As Double = 0D
                Dim meter2 As Double = 0D
                Dim serial1 As String = ""
                Dim serial2 As String = ""
                ' addSurcharge is cleared before the delivery line goes to AddItem.
                addSurcharge = False

                AddItem(item,
                        description,
                        gallons,
                        amount,
                        contract,
                        register,
                        so,
                        po,
                        "",
                        percent,
                        tran,
                        action,
                        control,
                        invdate,
                        duedate,
                        term,
                        loc,
                        subloc,
                        driver,
                        pct,
                        intvl,
                        isDeposit,
                        meter1,
                        meter2,
                        temp,
                        serial1,
                        serial2,
                        tank,
                        surcharge,
                        ComboAccount.SelectedValue,
                        "")
                ' Returns without ResetItem or InvHeaderEnabled, so the entry controls keep the
                ' delivered item and quantity. The delivery-document box stays disabled from
                ' above.
                Exit Sub

            ElseIf Not CheckNoteLine.Checked And Not CheckDeliveryDocument.Checked Then
                ' load contract items automatically
                Call LookupContracts()

            End If

            ' Reached only when neither box is checked, after LookupContracts. The header is
            ' locked and the item entry cleared for the next line.
            InvHeaderEnabled(False)
            ResetItem()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)

        Finally
            iRow = Nothing
            cRow = Nothing
        End Try
    End Sub

#End Region

#Region "ADD LINE PAYMENT"

    ''' <summary>
    ''' Adds a payment line with the typed amount and selected pay type, leaving item, quantity and
    ''' contract empty or zero.
    ''' </summary>
    Private Sub AddLinePayment()
        Try
            Dim item As String = ""
            Dim description As String = ""
            Dim so As String = ""
            Dim po As String = ""
            Dim qty As Double = 0D
            Dim contract As Double = 0D
            Dim amount As Double

            ' The sign depends on the interface type. "iSeries" stores the amount negated, e.g. 50
            ' becomes -50; "Agris 9" stores it as typed; any other type leaves it at 0. Under
            ' either named type, non-numeric text throws and reaches ShowEx with no line added.
            If My.Settings.InterfaceType = "iSeries" Then amount = TextAMT.Text * -1
            If My.Settings.InterfaceType = "Agris 9" Then amount = TextAMT.Text

            Dim surcharge As Double = 0
            Dim register As Integer = 0
            Dim tran As String = ComboTranCode.SelectedValue
            Dim action As String = ComboTranType.SelectedValue
            Dim pay As String = ComboPayType.SelectedValue
            Dim term As Integer = ComboTerm.SelectedValue
            Dim loc As Integer = TextLocation.Text
            Dim subloc As Integer = 0
            Dim driver As Integer = TextDriver.Text
            Dim bucket As Integer = 0
            Dim temp As Double = 0
            Dim invdate As Date = DateTimeInv.Value.ToShortDateString
            Dim duedate As Date = DateTimeDue.Value.ToShortDateString
            Dim intvl As Integer = 0
            Dim isDeposit As Boolean = False
            Dim meter1 As Double = 0D
            Dim meter2 As Double = 0D

            ' Transaction code 3 sets the description to the configured ROA message; every other
            ' code adds the payment with an empty description.
            If ComboTranCode.SelectedValue = 3 Then
                description = My.Settings.ROAMessage
            End If

            AddItem(item,
                    description,
                    qty,
                    contract,
                    amount,
                    register,
                    so,
                    po,
                    "",
                    surcharge,
                    tran,
                    action,
                    pay,
                    invdate,
                    duedate,
                    term,
                    loc,
                    subloc,
                    driver,
                    bucket,
                    intvl,
                    isDeposit,
                    meter1,
                    meter2,
                    temp,
                    "",
                    "",
                    "", 0R, ComboAccount.SelectedValue,
                    "")
            ' After the line is added, item entry is reopened, the tank override locked, the
            ' amount cleared and ROA mode ended. An exception in AddItem skips all of this and
            ' leaves _roaMode as it was.
            ComboItem.Enabled = True
            CheckNoteLine.Enabled = True
            CheckOverrideTank.Enabled = False
            TextAMT.Enabled = True
            TextAMT.Text = Nothing
            _roaMode = False
            InvHeaderEnabled(False)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

#End Region

#End Region

End Class
