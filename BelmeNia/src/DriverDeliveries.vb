' Shows a delivery summary for one driver, or for all drivers when the driver box holds "0", over
' a chosen date range, and prints it to one of several printers. FillData runs grouped queries
' against the invoice tables. It fills dtID with totals per item and dtFT with totals per fuel
' type for tank deliveries, then writes the sums into four total boxes. The load handler, both
' date pickers and the driver box call FillData, so the tables hold the current selection when a
' print method reads them. ButtonPrint sends the report to the device printers when the print
' check box is enabled and ticked, and otherwise to a thermal printer or a page document. The page
' and thermal reports print both tables plus the totals read back from the text boxes; the device
' reports print only the per-item table.
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Mime.MediaTypeNames
Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports LCTEXTLib
Imports MySql.Data.MySqlClient

Public Class DriverDeliveries
    ''' <summary>
    ''' Per-item totals for the chosen range, bound to DataGridView. Its columns are added in the
    ''' load handler, and the code also spells it dtId, which VB treats as the same field.
    ''' </summary>
    Dim dtID As New DataTable
    ''' <summary>
    ''' Totals per fuel type and description, for detail lines whose tank matches a tank_master row.
    ''' It is bound to DataGridFuelType and refilled by FillData right after dtID.
    ''' </summary>
    Dim dtFT As New DataTable
    ''' <summary>
    ''' Set only in EnableNeptune, where the Finally block leaves it False by the time that method
    ''' returns.
    ''' </summary>
    Dim NeptuneStatus As Boolean
    ''' <summary>
    ''' Copied from the EnableNeptune setting in the load handler and used there to decide whether
    ''' the print check box is shown and ticked.
    ''' </summary>
    Dim NeptuneActive As Boolean
    ''' <summary>
    ''' True while the load handler runs, so the driver box's TextChanged handler does not query
    ''' before both tables have their columns.
    ''' </summary>
    Dim isLoading As Boolean = False
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click

        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes any open LC connection and reopens it with 1 and the LCMeters setting, then lets
    ''' EnableLC set the buttons from the resulting state. If opening throws, ShowEx reports it and
    ''' the buttons keep their previous state.
    ''' </summary>
    Private Sub ButtonLCConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLCConnect.Click

        Try

            IntL.CloseConnection()
            IntL.OpenConnection(1, My.Settings.LCMeters)
            EnableLC()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click

        ' Stores the range length in days so the next load rebuilds the same span. For example, a
        ' start seven days before the end saves 7, and the load handler then sets the start to
        ' today minus 7 days.
        My.Settings.EnergyDriverDelDefault = DateDiff(DateInterval.Day, DateTimeStart.Value, DateTimeEnd.Value)

        ' When the check box is enabled and ticked, the report goes to each enabled device printer
        ' in turn: LC, then Epson, then the serial register. Otherwise exactly one of the two
        ' printers below is used.
        If CheckPrintNS.Enabled And CheckPrintNS.Checked Then

            If (My.Settings.EnableLC) Then PrintLDDR()
            If (My.Settings.EnableEpson) Then PrintEDDR()
            If (My.Settings.EnableNeptune) Then PrintNDDR()

        Else

            ' A configured thermal printer name is used unless noEodToThermal is set. An empty
            ' name, or that flag, falls back to the page document.
            If My.Settings.ThermalPrinter <> "" And Not My.Settings.noEodToThermal Then
                PrintTDDR()
            Else

                PrintSDDR()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Configures the serial port, restores the saved driver and range, builds both table schemas,
    ''' loads the data and sets up the printer controls. The flag reset follows the Try block, so it
    ''' clears even if a step throws.
    ''' </summary>
    Private Sub DriverDeliveries_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            isLoading = True
            ' The Neptune register's port, as its setup saves it.
            SerialPort.PortName = "COM" & My.Settings.NeptuneCommPort
            SerialPort.BaudRate = My.Settings.NeptuneBaudRate
            TextBoxDriver.Text = My.Settings.EnergyDriver
            ' An empty saved driver becomes "0", which FillData and the reports treat as all
            ' drivers.
            If TextBoxDriver.Text = "" Then TextBoxDriver.Text = "0"


            ' Auto-generation is off, so neither grid adds a column of its own for each table
            ' column.
            DataGridView.AutoGenerateColumns = False
            DataGridView.DataSource = dtId

            DataGridFuelType.AutoGenerateColumns = False
            DataGridFuelType.DataSource = dtFt

            ' These names and types must match the aliases in FillData's queries. Fill then places
            ' results in these columns, and the totals loops read id_qty and id_amt as Double.
            dtId.Columns.Add("id_item", Type.GetType("System.String"))
            dtId.Columns.Add("id_desc", Type.GetType("System.String"))
            dtId.Columns.Add("id_qty", Type.GetType("System.Double"))
            dtId.Columns.Add("id_amt", Type.GetType("System.Double"))

            dtFT.Columns.Add("tm_fuel", Type.GetType("System.String"))
            dtFT.Columns.Add("id_desc", Type.GetType("System.String"))
            dtFT.Columns.Add("id_qty", Type.GetType("System.Double"))
            dtFT.Columns.Add("id_amt", Type.GetType("System.Double"))

            ' Setting the start date raises ValueChanged, which already reloads. The explicit call
            ' below still loads when the assignment leaves the picker's value unchanged.
            DateTimeStart.Value = Date.Now.AddDays(My.Settings.EnergyDriverDelDefault * -1)
            ' The dates are passed as short-date strings and converted back to Date for the
            ' parameters, which drops the time of day picked up from Date.Now.
            FillData(DateTimeStart.Value.ToShortDateString, DateTimeEnd.Value.ToShortDateString)

            NeptuneActive = My.Settings.EnableNeptune
            ' When LC printing is enabled, the check box starts from the saved LCPrint choice.
            ' EnableLC then leaves it enabled only if the LC connection is already up.
            If (My.Settings.EnableLC) Then
                CheckPrintNS.Text = "Print report to LC printer"
                CheckPrintNS.Enabled = True
                CheckPrintNS.Checked = My.Settings.LCPrint
                EnableLC()

            End If


            ' Epson or serial-register printing replaces the LC label and ticks the box. Because
            ' NeptuneActive was just copied from EnableNeptune, the second test depends on that
            ' setting alone.
            If My.Settings.enableEpson Or (My.Settings.EnableNeptune And NeptuneActive) Then
                CheckPrintNS.Text = "Print report to Epson printer"
                CheckPrintNS.Enabled = True
                CheckPrintNS.Checked = True

            End If

            ' With none of the three device printers enabled, the connect button and the print
            ' check box are hidden.
            If Not My.Settings.EnableLC And Not My.Settings.EnableEpson And Not NeptuneActive Then
                ButtonLCConnect.Visible = False
                CheckPrintNS.Visible = False
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
        isLoading = False
    End Sub

    ''' <summary>
    ''' Each change to either date reloads both tables, reading the range bounds fresh from both
    ''' pickers.
    ''' </summary>
    Private Sub DateTimeStart_ValueChanged(sender As Object, e As EventArgs) Handles DateTimeStart.ValueChanged

        Try
            FillData(DateTimeStart.Value.ToShortDateString, DateTimeEnd.Value.ToShortDateString)

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try


    End Sub


    Private Sub DateTimeEnd_ValueChanged(sender As Object, e As EventArgs) Handles DateTimeEnd.ValueChanged
        Try
            FillData(DateTimeStart.Value.ToShortDateString, DateTimeEnd.Value.ToShortDateString)

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Mirrors the LC connection state onto the controls. Connected enables the print check box and
    ''' disables the connect button; disconnected does the reverse and reports through LCError.
    ''' </summary>
    Private Sub EnableLC()

        Try


            If IntL.Connected Then

                CheckPrintNS.Enabled = True
                ButtonLCConnect.Enabled = False

            Else

                CheckPrintNS.Enabled = False
                ButtonLCConnect.Enabled = True

                LCError()
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the serial port configured at load and sends a fixed character sequence that ends in
    ''' ChrW(13). The port is left open afterwards; if opening fails, the error is shown and nothing
    ''' is written.
    ''' </summary>
    Private Sub EnableNeptune()

        Try

            SerialPort.Open()
            NeptuneStatus = True
            SerialPort.Write(ChrW(13) & ChrW(68) & ChrW(48) & ChrW(49) & ChrW(77) & ChrW(49) & ChrW(57) & ChrW(48) & ChrW(49) & ChrW(13))

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' Runs on success and failure alike, so NeptuneStatus is False when the method
            ' returns.
            NeptuneStatus = False
        End Try


    End Sub
    ''' <summary>
    ''' Clears and refills dtID and dtFT for the given date range, then sums their quantity and
    ''' amount columns into the four total boxes. Driver "0" runs the unfiltered queries; any other
    ''' text goes through CLng into the positional ? parameter. An empty or non-numeric driver
    ''' therefore throws right after dtID is cleared, leaving the item grid empty and the totals at
    ''' 0.00.
    ''' </summary>
    Private Sub FillData(ByVal d1 As Date, ByVal d2 As Date)

        Dim c As String, da1 As OleDb.OleDbDataAdapter, da2 As OleDb.OleDbDataAdapter
        Dim total1 As Double, total2 As Double, total3 As Double, total4 As Double

        Try


            If TextBoxDriver.Text <> "0" Then

                dtId.Clear()

                ' Joins detail to header on invoice number, account and date, drops headers whose
                ' status is 9, and groups by item and description. The bounds are embedded as
                ' #-delimited date literals, and BETWEEN includes both end days.
                c = "SELECT id_item, id_desc, sum(id_qty) AS id_qty, SUM(id_amt) AS id_amt FROM invoice_detail, invoice_header WHERE (id_invoice = ih_invoice) AND " & _
                    "(id_account = ih_account) AND (id_invdate = ih_invdate) AND (ih_status <> 9) AND (id_invdate BETWEEN #" & d1 & "# AND #" & d2 & "#) AND id_driver = ?" &
                    " GROUP BY id_item, id_desc ORDER BY id_desc"

                da1 = New OleDb.OleDbDataAdapter(c, My.Settings.dataConnectionString)
                da1.SelectCommand.Parameters.AddWithValue("?", CLng(TextBoxDriver.Text))
                da1.Fill(dtId)

                ' The totals are locals, so they start at zero in each call. After a Fill error
                ' they keep whatever was summed so far, which the Finally block still displays.
                For Each row As DataRow In dtId.Rows
                    total1 += row("id_qty")
                    total2 += row("id_amt")
                Next

                dtFT.Clear()

                ' Joins to tank_master by matching the tank's account against id_ddcno, and keeps
                ' only rows with a non-empty tm_fuel.
                c = "SELECT tm_fuel, id_desc, sum(id_qty) AS id_qty, SUM(id_amt) AS id_amt FROM invoice_detail, invoice_header, tank_master WHERE (id_ddcno = tm_account) AND " &
                    "(id_tank = tm_tank) AND (id_invoice = ih_invoice) AND (id_account = ih_account) AND (id_invdate = ih_invdate) AND (ih_status <> 9) AND (id_invdate " &
                    "BETWEEN #" & d1 & "# AND #" & d2 & "#) AND tm_fuel <> '' AND id_driver = ?  GROUP BY tm_fuel, id_desc ORDER BY tm_fuel"

                da2 = New OleDb.OleDbDataAdapter(c, My.Settings.dataConnectionString)
                da2.SelectCommand.Parameters.AddWithValue("?", CLng(TextBoxDriver.Text))
                da2.Fill(dtFT)

                ' If the id_ddcno match finds nothing, the same query is retried, matching the
                ' tank's account against the invoice's own id_account. An error in the retry is
                ' swallowed and leaves dtFT empty.
                If dtFt.Rows.Count = 0 Then
                    Try
                        dtFT.Clear()

                        c = "SELECT tm_fuel, id_desc, sum(id_qty) AS id_qty, SUM(id_amt) AS id_amt FROM invoice_detail, invoice_header, tank_master WHERE (id_account = tm_account) AND " &
                    "(id_tank = tm_tank) AND (id_invoice = ih_invoice) AND (id_account = ih_account) AND (id_invdate = ih_invdate) AND (ih_status <> 9) AND (id_invdate " &
                    "BETWEEN #" & d1 & "# AND #" & d2 & "#) AND tm_fuel <> '' AND id_driver = ?  GROUP BY tm_fuel, id_desc ORDER BY tm_fuel"

                        da2 = New OleDb.OleDbDataAdapter(c, My.Settings.dataConnectionString)
                        da2.SelectCommand.Parameters.AddWithValue("?", CLng(TextBoxDriver.Text))
                        da2.Fill(dtFT)

                    Catch ex As Exception

                    End Try
                End If


                For Each row As DataRow In dtFt.Rows
                    total3 += row("id_qty")
                    total4 += row("id_amt")
                Next

            Else

                ' For driver "0", the same three queries run without the id_driver filter, so all
                ' drivers' deliveries in the range are combined.
                dtId.Clear()

                c = "SELECT id_item, id_desc, sum(id_qty) AS id_qty, SUM(id_amt) AS id_amt FROM invoice_detail, invoice_header WHERE (id_invoice = ih_invoice) AND " & _
                    "(id_account = ih_account) AND (id_invdate = ih_invdate) AND (ih_status <> 9) AND (id_invdate BETWEEN #" & d1 & "# AND #" & d2 & "#)" &
                    " GROUP BY id_item, id_desc ORDER BY id_desc"

                da1 = New OleDb.OleDbDataAdapter(c, My.Settings.dataConnectionString)
                da1.Fill(dtId)

                For Each row As DataRow In dtId.Rows
                    total1 += row("id_qty")
                    total2 += row("id_amt")
                Next

                dtFT.Clear()

                c = "SELECT tm_fuel, id_desc, sum(id_qty) AS id_qty, SUM(id_amt) AS id_amt FROM invoice_detail, invoice_header, tank_master WHERE (id_ddcno = tm_account) AND " &
                    "(id_tank = tm_tank) AND (id_invoice = ih_invoice) AND (id_account = ih_account) AND (id_invdate = ih_invdate) AND (ih_status <> 9) AND (id_invdate " &
                    "BETWEEN #" & d1 & "# AND #" & d2 & "#) AND tm_fuel <> '' GROUP BY tm_fuel, id_desc ORDER BY tm_fuel"

                da2 = New OleDb.OleDbDataAdapter(c, My.Settings.dataConnectionString)
                da2.Fill(dtFT)

                If dtFt.Rows.Count = 0 Then
                    Try
                        dtFT.Clear()

                        c = "SELECT tm_fuel, id_desc, sum(id_qty) AS id_qty, SUM(id_amt) AS id_amt FROM invoice_detail, invoice_header, tank_master WHERE (id_account = tm_account) AND " &
                    "(id_tank = tm_tank) AND (id_invoice = ih_invoice) AND (id_account = ih_account) AND (id_invdate = ih_invdate) AND (ih_status <> 9) AND (id_invdate " &
                    "BETWEEN #" & d1 & "# AND #" & d2 & "#) AND tm_fuel <> '' GROUP BY tm_fuel, id_desc ORDER BY tm_fuel"

                        da2 = New OleDb.OleDbDataAdapter(c, My.Settings.dataConnectionString)
                        da2.Fill(dtFT)

                    Catch ex As Exception

                    End Try

                End If

                For Each row As DataRow In dtFt.Rows
                    total3 += row("id_qty")
                    total4 += row("id_amt")
                Next

            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' Runs even after an error, so the boxes are refreshed on each call. Amounts get a "$"
            ' prefix, and both use two decimals; for example, 1234.5 shows as 1,234.50 and
            ' $1,234.50 under a culture that groups thousands with commas.
            TextQuantity.Text = FormatNumber(total1, 2)
            TextAmount.Text = "$" & FormatNumber(total2, 2)
            TextQuantity2.Text = FormatNumber(total3, 2)
            TextAmount2.Text = "$" & FormatNumber(total4, 2)

        End Try
    End Sub

    ''' <summary>
    ''' Prints the per-item table to a serial printer through Rs232 at 8 data bits, no parity and
    ''' one stop bit, taking port and baud rate from the Epson settings. Each line ends with
    ''' ChrW(13) &amp; ChrW(10). If the port does not open, the method returns at once, and the
    ''' Finally block closes the port on every path.
    ''' </summary>
    Public Sub PrintEDDR()

        Dim comm As New Rs232
        Try

            With comm
                .BaudRate = My.Settings.EpsonBaudRate
                .Port = My.Settings.EpsonCommPort
                .DataBit = 8
                .Parity = Rs232.DataParity.Parity_None
                .StopBit = Rs232.DataStopBit.StopBit_1
                .Open()
            End With
            If Not comm.IsOpen Then Exit Sub
            ' Twenty-five spaces, used as left padding for the right-aligned value fields below.
            Dim space As String = "                         "
            Dim stuff As String

            ' RTS and DTR are raised before the first write.
            comm.Rts = True
            comm.Dtr = True

            If My.Settings.EpsonPrintCompany Then

                If My.Settings.CoName <> Nothing Then comm.Write(My.Settings.CoName & ChrW(13) & ChrW(10))
                If My.Settings.CoLocation <> Nothing Then comm.Write(My.Settings.CoLocation & ChrW(13) & ChrW(10))
                If My.Settings.CoAddress1 <> Nothing Then comm.Write(My.Settings.CoAddress1 & ChrW(13) & ChrW(10))
                If My.Settings.CoAddress2 <> Nothing Then comm.Write(My.Settings.CoAddress2 & ChrW(13) & ChrW(10))
                ' City, state and zip share one line, printed if any of them is set. Trim removes
                ' the spaces left by empty parts: an empty city with "AB" and "12345" gives " AB
                ' 12345", trimmed to "AB 12345".
                If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then comm.Write(Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip) & ChrW(13) & ChrW(10))
                If My.Settings.CoPhone <> Nothing Then comm.Write(My.Settings.CoPhone & ChrW(13) & ChrW(10))
                comm.Write(ChrW(13) & ChrW(10))

            End If

            comm.Write("DRIVER DELIVERIES REPORT" & ChrW(13) & ChrW(10))
            comm.Write(DateTimeStart.Value.ToShortDateString & " to " & DateTimeEnd.Value.ToShortDateString & ChrW(13) & ChrW(10))
            comm.Write(ChrW(13) & ChrW(10))

            ' Prefixing 25 spaces and taking Mid from position Length - 23 keeps the last 24
            ' characters, right-aligning the value in a 24-wide field. Driver "12" gives a
            ' 27-character string, and Mid from position 4 returns 22 spaces and "12". Values
            ' longer than 24 characters lose their leftmost characters.
            stuff = space & TextBoxDriver.Text
            stuff = Mid(stuff, stuff.Length - 23)
            comm.Write("DRIVER  " & stuff & ChrW(13) & ChrW(10))

            stuff = space & My.Settings.EnergyTruck
            stuff = Mid(stuff, stuff.Length - 23)
            comm.Write("TRUCK   " & stuff & ChrW(13) & ChrW(10))
            comm.Write("")
            ' Only dtID rows are printed. Each gets a description line, then QTY and AMT lines
            ' with the same 24-wide right alignment, then a blank line.
            For Each row As DataRow In dtId.Rows
                comm.Write(row("id_desc") & ChrW(13) & ChrW(10))

                stuff = space & FormatNumber(row("id_qty"), 2)
                stuff = Mid(stuff, stuff.Length - 23)
                comm.Write("QTY     " & stuff & ChrW(13) & ChrW(10))

                stuff = space & FormatNumber(row("id_amt"), 2)
                stuff = Mid(stuff, stuff.Length - 23)
                comm.Write("AMT     " & stuff & ChrW(13) & ChrW(10))
                comm.Write(ChrW(13) & ChrW(10))
            Next

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            comm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the same line layout as PrintEDDR through IntL.PrintLine, with 1 as the first
    ''' argument. If IntL is not connected, LCError is reported and nothing is printed; an error
    ''' mid-report stops the output and is shown by ShowEx.
    ''' </summary>
    Public Sub PrintLDDR()

        Try


            If Not IntL.Connected Then
                LCError()
                Exit Sub
            End If
            Dim space As String = "                         "
            Dim stuff As String

            ' Here the company header is controlled by LCPrintCompany, separately from the Epson
            ' flag.
            If My.Settings.LCPrintCompany Then

                If My.Settings.CoName <> Nothing Then IntL.PrintLine(1, My.Settings.CoName)
                If My.Settings.CoLocation <> Nothing Then IntL.PrintLine(1, My.Settings.CoLocation)
                If My.Settings.CoAddress1 <> Nothing Then IntL.PrintLine(1, My.Settings.CoAddress1)
                If My.Settings.CoAddress2 <> Nothing Then IntL.PrintLine(1, My.Settings.CoAddress2)
                If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then IntL.PrintLine(1, Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip))
                If My.Settings.CoPhone <> Nothing Then IntL.PrintLine(1, My.Settings.CoPhone)
                IntL.PrintLine(1, "")

            End If

            IntL.PrintLine(1, "DRIVER DELIVERIES REPORT")
            IntL.PrintLine(1, DateTimeStart.Value.ToShortDateString & " to " & DateTimeEnd.Value.ToShortDateString)
            IntL.PrintLine(1, "")

            stuff = space & TextBoxDriver.Text
            stuff = Mid(stuff, stuff.Length - 23)
            IntL.PrintLine(1, "DRIVER  " & stuff)

            stuff = space & My.Settings.EnergyTruck
            stuff = Mid(stuff, stuff.Length - 23)
            IntL.PrintLine(1, "TRUCK   " & stuff)
            IntL.PrintLine(1, "")

            For Each row As DataRow In dtId.Rows
                IntL.PrintLine(1, row("id_desc"))

                stuff = space & FormatNumber(row("id_qty"), 2)
                stuff = Mid(stuff, stuff.Length - 23)
                IntL.PrintLine(1, "QTY     " & stuff)

                stuff = space & FormatNumber(row("id_amt"), 2)
                stuff = Mid(stuff, stuff.Length - 23)
                IntL.PrintLine(1, "AMT     " & stuff)
                IntL.PrintLine(1, "")
            Next

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the LC report's lines to a fixed text file, each prefixed with "1 " to mirror
    ''' PrintLine's first argument; the title line, for example, becomes "1 DRIVER DELIVERIES
    ''' REPORT". The writer is created, overwriting the file, before the connection check, so the
    ''' file is rewritten even when IntL is not connected. The Finally block closes it on every
    ''' path, including the early Exit Sub.
    ''' </summary>
    Public Sub NewPrintLDDR()

        Dim file As StreamWriter = New StreamWriter("c:\lcddr.txt", False)
        Try


            If Not IntL.Connected Then
                LCError()
                Exit Sub
            End If
            Dim space As String = "                         "
            Dim stuff As String

            If My.Settings.LCPrintCompany Then

                If My.Settings.CoName <> Nothing Then file.WriteLine($"{1} {My.Settings.CoName}")
                If My.Settings.CoLocation <> Nothing Then file.WriteLine($"{1} {My.Settings.CoLocation}")
                If My.Settings.CoAddress1 <> Nothing Then file.WriteLine($"{1} {My.Settings.CoAddress1}")
                If My.Settings.CoAddress2 <> Nothing Then file.WriteLine($"{1} {My.Settings.CoAddress2}")
                If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then file.WriteLine($"{1} {Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip)}")
                If My.Settings.CoPhone <> Nothing Then file.WriteLine($"{1} {My.Settings.CoPhone}")
                ' The interpolation yields "1 " followed by nothing, matching the blank PrintLine
                ' in PrintLDDR.
                file.WriteLine($"{1} {""}")

            End If

            file.WriteLine($"{1} {"DRIVER DELIVERIES REPORT"}")
            file.WriteLine($"{1} {DateTimeStart.Value.ToShortDateString & " to " & DateTimeEnd.Value.ToShortDateString}")
            file.WriteLine($"{1} {""}")

            stuff = space & TextBoxDriver.Text
            stuff = Mid(stuff, stuff.Length - 23)
            file.WriteLine($"{1} {"DRIVER  " & stuff}")

            stuff = space & My.Settings.EnergyTruck
            stuff = Mid(stuff, stuff.Length - 23)
            file.WriteLine($"{1} {"TRUCK   " & stuff}")
            file.WriteLine($"{1} {""}")

            For Each row As DataRow In dtId.Rows
                file.WriteLine($"{1} {row("id_desc")}")

                stuff = space & FormatNumber(row("id_qty"), 2)
                stuff = Mid(stuff, stuff.Length - 23)
                file.WriteLine($"{1} {"QTY     " & stuff}")

                stuff = space & FormatNumber(row("id_amt"), 2)
                stuff = Mid(stuff, stuff.Length - 23)
                file.WriteLine($"{1} {"AMT     " & stuff}")
                file.WriteLine($"{1} {""}")
            Next

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            file.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Prints the per-item report to the serial port set up in the load handler, opening the port
    ''' if needed. Each line is sent as ChrW(13), the fixed prefix "D01M1019", the text and
    ''' ChrW(13), followed by a pause. The Finally block closes the port on every path, including
    ''' when opening failed.
    ''' </summary>
    Public Sub PrintNDDR()


        Try

            If Not SerialPort.IsOpen Then SerialPort.Open()
            If SerialPort.IsOpen Then
                Dim space As String = "                         "
                Dim stuff As String

                ' This header uses the Epson company flag, not the LC one.
                If My.Settings.EpsonPrintCompany Then

                    If My.Settings.CoName <> Nothing Then SerialPort.Write(ChrW(13) & "D01M1019" & My.Settings.CoName & ChrW(13))
                    ' These 100 ms pauses run after each company line even when the setting was
                    ' empty and nothing was written, so the header costs about 0.7 seconds
                    ' regardless.
                    Thread.Sleep(100)
                    If My.Settings.CoLocation <> Nothing Then SerialPort.Write(ChrW(13) & "D01M1019" & My.Settings.CoLocation & ChrW(13))
                    Thread.Sleep(100)
                    If My.Settings.CoAddress1 <> Nothing Then SerialPort.Write(ChrW(13) & "D01M1019" & My.Settings.CoAddress1 & ChrW(13))
                    Thread.Sleep(100)
                    If My.Settings.CoAddress2 <> Nothing Then SerialPort.Write(ChrW(13) & "D01M1019" & My.Settings.CoAddress2 & ChrW(13))
                    Thread.Sleep(100)
                    If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then SerialPort.Write(ChrW(13) & "D01M1019" & Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip) & ChrW(13))
                    Thread.Sleep(100)
                    If My.Settings.CoPhone <> Nothing Then SerialPort.Write(ChrW(13) & "D01M1019" & My.Settings.CoPhone & ChrW(13))
                    Thread.Sleep(100)
                    ' A line of 25 spaces serves as the blank line.
                    SerialPort.Write(ChrW(13) & "D01M1019" & space & ChrW(13)) : Thread.Sleep(100)

                End If

                SerialPort.Write(ChrW(13) & "D01M1019" & "DRIVER DELIVERIES REPORT" & ChrW(13)) : Thread.Sleep(100)
                SerialPort.Write(ChrW(13) & "D01M1019" & DateTimeStart.Value.ToShortDateString & " to " & DateTimeEnd.Value.ToShortDateString & ChrW(13)) : Thread.Sleep(100)
                SerialPort.Write(ChrW(13) & "D01M1019" & space & ChrW(13)) : Thread.Sleep(100)
                stuff = space & TextBoxDriver.Text
                stuff = Mid(stuff, stuff.Length - 23)
                SerialPort.Write(ChrW(13) & "D01M1019" & "DRIVER  " & stuff & ChrW(13)) : Thread.Sleep(100)

                stuff = space & My.Settings.EnergyTruck
                stuff = Mid(stuff, stuff.Length - 23)
                SerialPort.Write(ChrW(13) & "D01M1019" & "TRUCK   " & stuff & ChrW(13)) : Thread.Sleep(100)
                SerialPort.Write(ChrW(13) & "D01M1019" & space & ChrW(13)) : Thread.Sleep(100)

                ' Each product row sends four lines with a 1000 ms pause after each. Ten rows
                ' therefore add at least 40 seconds, during which the click handler's thread
                ' waits.
                For Each row As DataRow In dtId.Rows
                    SerialPort.Write(ChrW(13) & "D01M1019" & row("id_desc") & ChrW(13)) : Thread.Sleep(1000)

                    stuff = space & FormatNumber(row("id_qty"), 2)
                    stuff = Mid(stuff, stuff.Length - 23)
                    SerialPort.Write(ChrW(13) & "D01M1019" & "QTY     " & stuff & ChrW(13)) : Thread.Sleep(1000)

                    stuff = space & FormatNumber(row("id_amt"), 2)
                    stuff = Mid(stuff, stuff.Length - 23)
                    SerialPort.Write(ChrW(13) & "D01M1019" & "AMT     " & stuff & ChrW(13)) : Thread.Sleep(1000)
                    SerialPort.Write(ChrW(13) & "D01M1019" & space & ChrW(13)) : Thread.Sleep(1000)
                Next
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            SerialPort.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Builds a page report with Document: a company block or blank lines, then the title and
    ''' range, driver and truck, the per-item table and the fuel-type table. Each table closes with
    ''' a SUMMARY row taken from the total boxes, and the report is then printed.
    ''' </summary>
    Public Sub PrintSDDR()

        Helpers.jL.Alignment = StringAlignment.Near
        Helpers.jC.Alignment = StringAlignment.Center
        Helpers.jR.Alignment = StringAlignment.Far

        Try

            Dim doc As New Document

            ' The For range includes both ends, so this adds InvoiceHeaderSpaces + 1 empty lines;
            ' a setting of 5 adds 6.
            If My.Settings.InvoiceCustomHeader Then
                'for pre printed forms
                For lups As Integer = 0 To My.Settings.InvoiceHeaderSpaces
                    doc.Add("", Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, True)
                Next

            Else

                doc.Add(My.Settings.CoName, Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, True)
                If My.Settings.CoAddress1 <> Nothing Then doc.Add(My.Settings.CoAddress1, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
                If My.Settings.CoAddress2 <> Nothing Then doc.Add(My.Settings.CoAddress2, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
                If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then doc.Add(Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip), Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
                If My.Settings.CoPhone <> Nothing Then doc.Add(My.Settings.CoPhone, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
                doc.Add(15)

                ' The logo is drawn only on the non-custom header path.
                If My.Settings.LogoPath <> Nothing Then doc.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)
            End If

            doc.Add("DRIVER DELIVERIES REPORT", Helpers.fCN10b, Brushes.Black, 25, 750, Helpers.fCN10b.GetHeight, Helpers.jC)
            doc.Add(DateTimeStart.Value.ToShortDateString & " to " & DateTimeEnd.Value.ToShortDateString, Helpers.fCN10, Brushes.Black, 25, 750, Helpers.fCN10.GetHeight, Helpers.jC)
            doc.Add(15)


            ' "0" prints "All Drivers" in place of the DRIVER label and value, matching the
            ' unfiltered queries in FillData.
            If TextBoxDriver.Text = "0" Then

                doc.Add("All Drivers", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)

            Else

                doc.Add("DRIVER", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                doc.Add(TextBoxDriver.Text, Helpers.fCN10, Brushes.Black, 125, Helpers.fCN10.GetHeight, Helpers.jL, True)

            End If
            doc.Add("TRUCK", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
            doc.Add(My.Settings.EnergyTruck, Helpers.fCN10, Brushes.Black, 125, Helpers.fCN10.GetHeight, Helpers.jL, True)
            doc.Add(15)

            doc.Add("DELIVERIES BY PRODUCT", Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, True)
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)

            ' The header row places item at x 25, description at 175, and quantity and amount at
            ' 675 and 775 with jR, which was set to Far alignment above. Only the last of the four
            ' calls passes True.
            doc.Add("ITEM", Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, False)
            doc.Add("DESCRIPTION", Helpers.fCN10b, Brushes.Black, 175, Helpers.fCN10b.GetHeight, Helpers.jL, False)
            doc.Add("QUANTITY", Helpers.fCN10b, Brushes.Black, 675, Helpers.fCN10b.GetHeight, Helpers.jR, False)
            doc.Add("AMOUNT", Helpers.fCN10b, Brushes.Black, 775, Helpers.fCN10b.GetHeight, Helpers.jR, True)
            doc.Add(5)
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)

            For Each row As DataRow In dtId.Rows
                doc.Add(row("id_item"), Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                ' A null description is skipped, so that row shows only item, quantity and amount.
                If Not IsDBNull(row("id_desc")) Then doc.Add(row("id_desc"), Helpers.fCN10, Brushes.Black, 175, Helpers.fCN10.GetHeight, Helpers.jL, False)
                doc.Add(FormatNumber(row("id_qty"), 2), Helpers.fCN10, Brushes.Black, 675, Helpers.fCN10.GetHeight, Helpers.jR, False)
                doc.Add("$" & FormatNumber(row("id_amt"), 2), Helpers.fCN10, Brushes.Black, 775, Helpers.fCN10.GetHeight, Helpers.jR, True)
                doc.Add(5)
            Next

            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)

            doc.Add("SUMMARY", Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, False)
            ' The summary figures are reformatted from the text boxes FillData filled rather than
            ' recomputed, so the printout shows the same totals as the screen.
            doc.Add(FormatNumber(TextQuantity.Text, 2), Helpers.fCN10b, Brushes.Black, 675, Helpers.fCN10b.GetHeight, Helpers.jR, False)
            doc.Add(FormatNumber(TextAmount.Text, 2), Helpers.fCN10b, Brushes.Black, 775, Helpers.fCN10b.GetHeight, Helpers.jR, True)
            doc.Add(15)

            doc.Add("DELIVERIES BY FUEL TYPE - ONLY GALLONS GOING TO A TANK", Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, True)
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)

            doc.Add("FUEL TYPE", Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, False)
            doc.Add("DESCRIPTION", Helpers.fCN10b, Brushes.Black, 175, Helpers.fCN10b.GetHeight, Helpers.jL, False)
            doc.Add("QUANTITY", Helpers.fCN10b, Brushes.Black, 675, Helpers.fCN10b.GetHeight, Helpers.jR, False)
            doc.Add("AMOUNT", Helpers.fCN10b, Brushes.Black, 775, Helpers.fCN10b.GetHeight, Helpers.jR, True)
            doc.Add(5)
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)
            ' Unlike the item table, a null description is not skipped here.
            For Each row As DataRow In dtFT.Rows
                doc.Add(row("tm_fuel"), Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                doc.Add(row("id_desc"), Helpers.fCN10, Brushes.Black, 175, Helpers.fCN10.GetHeight, Helpers.jL, False)
                doc.Add(FormatNumber(row("id_qty"), 2), Helpers.fCN10, Brushes.Black, 675, Helpers.fCN10.GetHeight, Helpers.jR, False)
                doc.Add("$" & FormatNumber(row("id_amt"), 2), Helpers.fCN10, Brushes.Black, 775, Helpers.fCN10.GetHeight, Helpers.jR, True)
                doc.Add(5)
            Next

            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)
            doc.Add("SUMMARY", Helpers.fCN10b, Brushes.Black, 25, Helpers.fCN10b.GetHeight, Helpers.jL, False)
            doc.Add(FormatNumber(TextQuantity2.Text, 2), Helpers.fCN10b, Brushes.Black, 675, Helpers.fCN10b.GetHeight, Helpers.jR, False)
            doc.Add(FormatNumber(TextAmount2.Text, 2), Helpers.fCN10b, Brushes.Black, 775, Helpers.fCN10b.GetHeight, Helpers.jR, True)
            doc.Add(30)
            ' Passes the copy count from EnergyPrintCopies, with the second argument set to the
            ' inverse of EnergyPrintDefault.
            doc.Print(My.Settings.EnergyPrintCopies, Not My.Settings.EnergyPrintDefault, Nothing, False, False)

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Lays out the same content as PrintSDDR for the named thermal printer. Each piece is placed
    ''' with an explicit x position and a running y that grows downward, and the page is printed as
    ''' one copy.
    ''' </summary>
    Public Sub PrintTDDR()

        Dim thermalPrinter As New Printer
        'set alignment
        Helpers.jL.Alignment = StringAlignment.Near
        Helpers.jC.Alignment = StringAlignment.Center
        Helpers.jR.Alignment = StringAlignment.Far

        Try

            Dim doc As New Document
            ' xL is the x used for centered titles and summary lines; xL1 to xL4 are the item,
            ' description, quantity and amount columns.
            Dim xL As Long = 175
            Dim xL1 As Long = 5
            Dim xL2 As Long = 75
            Dim xL3 As Long = 250
            Dim xL4 As Long = 375

            ' y is the vertical position of the next piece. Company lines advance it by 10, and
            ' report lines mostly by 15.
            Dim y As Integer = 0

            'add header

            y += 10
            With My.Settings

                thermalPrinter.AddText(My.Settings.CoName, Helpers.fCN10b, Brushes.Black, xL, y, Helpers.jC)
                y += 10
                If .CoAddress1 <> Nothing Then thermalPrinter.AddText(.CoAddress1, Helpers.fCN10b, Brushes.Black, xL, y, Helpers.jC) : y += 10
                If .CoAddress2 <> Nothing Then thermalPrinter.AddText(.CoAddress2, Helpers.fCN10b, Brushes.Black, xL, y, Helpers.jC) : y += 10
                If .CoCity <> Nothing Or .CoState <> Nothing Or .CoZip <> Nothing Then thermalPrinter.AddText(Trim(.CoCity & " " & .CoState & " " & .CoZip), Helpers.fCN10b, Brushes.Black, xL, y, Helpers.jC) : y += 10
                If .CoPhone <> Nothing Then thermalPrinter.AddText(.CoPhone, Helpers.fCN10b, Brushes.Black, xL, y, Helpers.jC) : y += 10

            End With


            If My.Settings.LogoPath <> Nothing Then

                ' The logo is added only when the file exists, and y then advances by 90.
                If System.IO.File.Exists(My.Settings.LogoPath) Then
                    thermalPrinter.AddImage(My.Settings.LogoPath, 85, y, 200, 150)
                    y += 90
                End If
            End If

            y += 15
            ' add report title and info
            thermalPrinter.AddText("DRIVER DELIVERIES REPORT", Helpers.fCN10b, Brushes.Black, xL, y, Helpers.jC)
            y += 15 : thermalPrinter.AddText(DateTimeStart.Value.ToShortDateString & " to " & DateTimeEnd.Value.ToShortDateString, Helpers.fCN10b, Brushes.Black, xL, y, Helpers.jC)
            y += 15
            If TextBoxDriver.Text = "0" Then

                thermalPrinter.AddText("All Drivers", Helpers.fCN10b, Brushes.Black, xL, y, Helpers.jC)

            Else


                thermalPrinter.AddText("DRIVER: " & TextBoxDriver.Text, Helpers.fCN10b, Brushes.Black, xL, y, Helpers.jC)
            End If
            y += 15 : thermalPrinter.AddText("TRUCK: " & My.Settings.EnergyTruck, Helpers.fCN10b, Brushes.Black, xL, y, Helpers.jC)

            y += 25 : thermalPrinter.AddText("DELIVERIES BY PRODUCT", Helpers.fCN8b, Brushes.Black, xL, y, Helpers.jC)
            ' The rule is drawn at the same y as the section title.
            thermalPrinter.AddLine(Pens.Gray, 5, y, 400, y)
            y += 15
            thermalPrinter.AddText("ITEM", Helpers.fCN8b, Brushes.Black, xL1, y, Helpers.jL)
            thermalPrinter.AddText("DESCRIPTION", Helpers.fCN8b, Brushes.Black, xL2, y, Helpers.jL)
            thermalPrinter.AddText("QUANTITY", Helpers.fCN8b, Brushes.Black, xL3, y, Helpers.jC)
            thermalPrinter.AddText("AMOUNT", Helpers.fCN8b, Brushes.Black, xL4, y, Helpers.jR)
            y += 15
            thermalPrinter.AddLine(Pens.Gray, 5, y, 400, y)
            y += 15


            For Each row As DataRow In dtId.Rows
                thermalPrinter.AddText(row("id_item"), Helpers.fCN8b, Brushes.Black, xL1, y, Helpers.jL)
                If Not IsDBNull(row("id_desc")) Then
                    ' Descriptions containing "tank check", in any letter case, are drawn in full
                    ' at the item column. Others are cut to fit the description column.
                    If row("id_desc").ToString.ToLower.Contains("tank check") Then
                        thermalPrinter.AddText(row("id_desc"), Helpers.fCN8b, Brushes.Black, xL1, y, Helpers.jL)

                    Else
                        ' Padding to 20 first lets Substring(0, 15) work on short text. "Heating
                        ' Oil" (11 characters) becomes "Heating Oil" plus four spaces, and
                        ' "Premium Diesel Blend" becomes "Premium Diesel ".
                        thermalPrinter.AddText(row("id_desc").ToString.PadRight(20, Chr(32)).Substring(0, 15), Helpers.fCN8b, Brushes.Black, xL2, y, Helpers.jL)

                    End If
                End If
                thermalPrinter.AddText(FormatNumber(row("id_qty"), 2), Helpers.fCN8b, Brushes.Black, xL3, y, Helpers.jC)
                thermalPrinter.AddText("$" & FormatNumber(row("id_amt"), 2), Helpers.fCN8b, Brushes.Black, xL4, y, Helpers.jR)
                y += 15
            Next
            y += 15
            thermalPrinter.AddLine(Pens.Gray, 5, y, 400, y)
            y += 15
            thermalPrinter.AddText("SUMMARY", Helpers.fCN8b, Brushes.Black, xL, y, Helpers.jC)
            y += 15
            ' The summary lines reuse the total boxes, centered one per line.
            thermalPrinter.AddText(FormatNumber(TextQuantity.Text, 2), Helpers.fCN8b, Brushes.Black, xL, y, Helpers.jC)
            y += 15
            thermalPrinter.AddText(FormatNumber(TextAmount.Text, 2), Helpers.fCN8b, Brushes.Black, xL, y, Helpers.jC)
            y += 30

            thermalPrinter.AddText("DELIVERIES BY FUEL TYPE - ONLY GALLONS GOING TO A TANK", Helpers.fCN8b, Brushes.Black, xL1, y, Helpers.jL)
            y += 15
            thermalPrinter.AddLine(Pens.Gray, 5, y, 400, y)

            thermalPrinter.AddText("FUEL TYPE", Helpers.fCN8b, Brushes.Black, xL1, y, Helpers.jL)
            thermalPrinter.AddText("DESCRIPTION", Helpers.fCN8b, Brushes.Black, xL2, y, Helpers.jL)
            thermalPrinter.AddText("QUANTITY", Helpers.fCN8b, Brushes.Black, xL3, y, Helpers.jC)
            thermalPrinter.AddText("AMOUNT", Helpers.fCN8b, Brushes.Black, xL4, y, Helpers.jR)
            y += 15
            thermalPrinter.AddLine(Pens.Gray, 5, y, 400, y)
            y += 15

            For Each row As DataRow In dtFT.Rows

                thermalPrinter.AddText(row("tm_fuel"), Helpers.fCN8b, Brushes.Black, xL1, y, Helpers.jL)
                ' Unlike the item loop, a null description here becomes an empty string through
                ' ToString and prints as 15 spaces.
                thermalPrinter.AddText(row("id_desc").ToString.PadRight(20, Chr(32)).Substring(0, 15), Helpers.fCN8b, Brushes.Black, xL2, y, Helpers.jL)
                thermalPrinter.AddText(FormatNumber(row("id_qty"), 2), Helpers.fCN8b, Brushes.Black, xL3, y, Helpers.jC)
                thermalPrinter.AddText("$" & FormatNumber(row("id_amt"), 2), Helpers.fCN8b, Brushes.Black, xL4, y, Helpers.jR)
                y += 15

            Next

            y += 15 : thermalPrinter.AddLine(Pens.Gray, 5, y, 400, y)
            y += 15
            thermalPrinter.AddText("SUMMARY", Helpers.fCN8b, Brushes.Black, xL, y, Helpers.jC)
            y += 15
            thermalPrinter.AddText(FormatNumber(TextQuantity2.Text, 2), Helpers.fCN8b, Brushes.Black, xL, y, Helpers.jC)
            y += 15
            thermalPrinter.AddText(FormatNumber(TextAmount2.Text, 2), Helpers.fCN8b, Brushes.Black, xL, y, Helpers.jC)
            y += 30
            ' Sends the laid-out page to the printer named in ThermalPrinter, one copy.
            thermalPrinter.Print(My.Settings.ThermalPrinter, 1, False, False)

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads for the driver number as it is typed, except while the load handler sets the saved
    ''' value. A partial or non-numeric entry fails inside FillData, which clears the item grid and
    ''' shows zero totals.
    ''' </summary>
    Private Sub TextBoxDriver_TextChanged(sender As Object, e As EventArgs) Handles TextBoxDriver.TextChanged
        If isLoading Then Return
        FillData(DateTimeStart.Value.ToShortDateString, DateTimeEnd.Value.ToShortDateString)
    End Sub
End Class
