' Inventory Maintenance

Partial Public Class InventoryMaintenance
    Inherits System.Windows.Forms.Form

#Region "State Declarations"
#End Region ' State Declarations
#Region "Form Subs"
    ''' <summary>
    ''' Only flags the field through the ErrPro error provider and never sets e.Cancel, so focus can
    ''' still leave a non-numeric quantity. Passing Nothing as the message clears an icon set by an
    ''' earlier failed check.
    ''' </summary>
    Private Sub TextQtyEOD_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextQtyEOD.Validating
        If Not IsNumeric(TextQtyEOD.Text) Then
            ErrPro.SetError(TextQtyEOD, "Quantity is required and must be a number.")
        Else
            ErrPro.SetError(TextQtyEOD, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Prints a bill of lading over the Rs232 port for every inventory_received row that matches
    ''' the receipt date and transaction number. The layout is the same as PrintLIR and PrintNIR: an
    ''' optional company header, the first row's date, invoice and vendor, then one block per row.
    ''' No result is returned, and every error is shown through Helpers.ShowEx instead of being
    ''' passed to the caller.
    ''' </summary>
    Private Sub PrintEIR(irdate As Date, tran As Integer)
        Dim buf As String
        Dim printstring As String
        Dim Epson As New Rs232
        Dim taIR As New dataTableAdapters.inventory_receivedTableAdapter
        Dim tblIR As New data.inventory_receivedDataTable
        Dim rowIR As data.inventory_receivedRow

        Try
            ' Port settings come from My.Settings, while data bits, parity and stop bits are fixed
            ' at 8-N-1.
            With Epson
                .BaudRate = My.Settings.EpsonBaudRate
                .Port = My.Settings.EpsonCommPort
                .DataBit = 8
                .Parity = Rs232.DataParity.Parity_None
                .StopBit = Rs232.DataStopBit.StopBit_1
                .Open()
            End With
            ' Leaves quietly if the port did not open, before any data is loaded. Finally still
            ' runs Close and disposes the adapter and table.
            If Not Epson.IsOpen Then Exit Sub
            taIR.Fill_Date_Tran(tblIR, irdate, tran)
            ' Twenty-five spaces used as left padding, so the quantity columns below can be cut to
            ' a fixed width.
            printstring = "                         "
            ' Printing Control 
            Epson.Rts = True
            ' RTS and DTR are both raised before the first Write.
            Epson.Dtr = True
            ' The company header is printed only when EpsonPrintCompany is set. Because VB
            ' compares a string to Nothing as an empty string, empty settings are skipped as well.
            If My.Settings.EpsonPrintCompany Then
                If My.Settings.CoName <> Nothing Then Epson.Write(My.Settings.CoName & vbCrLf)
                If My.Settings.CoLocation <> Nothing Then Epson.Write(My.Settings.CoLocation & vbCrLf)
                If My.Settings.CoAddress1 <> Nothing Then Epson.Write(My.Settings.CoAddress1 & vbCrLf)
                If My.Settings.CoAddress2 <> Nothing Then Epson.Write(My.Settings.CoAddress2 & vbCrLf)
                ' Or evaluates all three tests, and the line is printed if any part is set. Trim
                ' removes only the outer spaces, so city "Austin", state "", zip "78701" prints as
                ' "Austin  78701" with two spaces in the middle.
                If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then
                    Epson.Write(Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip) & vbCrLf)
                End If
                If My.Settings.CoPhone <> Nothing Then Epson.Write(My.Settings.CoPhone & vbCrLf)
                Epson.Write(vbCrLf)
            End If
            ' The first row supplies the date, invoice and vendor for the whole document. If the
            ' fill returned no rows, this throws after the header has already gone out, and the
            ' Catch reports the error.
            rowIR = tblIR.Rows(0)
            Epson.Write("BILL OF LADING" & vbCrLf)
            Epson.Write(rowIR.ir_date.ToShortDateString & vbCrLf)
            Epson.Write(vbCrLf)
            If rowIR.ir_invoice <> Nothing Then Epson.Write("INV#   " & rowIR.ir_invoice & vbCrLf)
            If rowIR.ir_vendor <> Nothing Then Epson.Write("" & rowIR.ir_vendor & vbCrLf)
            Epson.Write("DRIVER " & My.Settings.EnergyDriver & vbCrLf)
            Epson.Write("TRUCK  " & My.Settings.EnergyTruck & vbCrLf)
            Epson.Write("")
            ' Reuses rowIR as the loop variable, which replaces the first row read above.
            For Each rowIR In tblIR.Rows
                Epson.Write("" & rowIR.ir_desc & vbCrLf)

                ' Padding and then taking Mid from Length-23 always leaves the last 24 characters,
                ' which right-aligns the number. For example, 12.5 formats as "12.50", giving 30
                ' characters; Mid starts at 7 and returns 19 spaces plus "12.50". A formatted
                ' number longer than 24 characters would lose its leftmost digits.
                buf = printstring & FormatNumber(rowIR.ir_qty, 2)
                buf = Mid(buf, buf.Length - 23)
                Epson.Write("LOADED  " & buf & vbCrLf)

                buf = printstring & FormatNumber(rowIR.ir_balance, 2)
                buf = Mid(buf, buf.Length - 23)
                Epson.Write("BALANCE " & buf & vbCrLf)

                Epson.Write(vbCrLf)
            Next
            Epson.Write(vbCrLf)
            Epson.Write(vbCrLf)
            Epson.Write("_____________________________" & vbCrLf)
            Epson.Write("" & "SIGNATURE" & vbCrLf)
        Catch ex As Exception
            ' The error is shown and swallowed, so the caller cannot tell whether anything
            ' printed.
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' Runs on every path, including a failed open or an empty table.
            Epson.Close()
            taIR.Dispose()
            tblIR.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sends the same bill of lading through EnergyHelpers.IntL line by line instead of raw serial
    ''' writes. Unlike the other two printers, the company header here is printed regardless of
    ''' EpsonPrintCompany.
    ''' </summary>
    Private Sub PrintLIR(irdate As Date, tran As Integer)
        Dim buf As String
        Dim printstring As String
        Dim taIR As New dataTableAdapters.inventory_receivedTableAdapter
        Dim tblIR As New data.inventory_receivedDataTable
        Dim rowIR As data.inventory_receivedRow
        Dim tblHazard As New data.item_hazardDataTable

        Try
            ' The data is loaded before checking the connection. If Connected returns False, the
            ' fill still happens, but nothing prints and no message appears.
            taIR.Fill_Date_Tran(tblIR, irdate, tran)
            If EnergyHelpers.IntL.Connected() Then
                printstring = "                         "
                ' Printing Control 

                If My.Settings.CoName <> Nothing Then EnergyHelpers.IntL.PrintLine(1, My.Settings.CoName)
                If My.Settings.CoLocation <> Nothing Then EnergyHelpers.IntL.PrintLine(1, My.Settings.CoLocation)
                If My.Settings.CoAddress1 <> Nothing Then EnergyHelpers.IntL.PrintLine(1, My.Settings.CoAddress1)
                If My.Settings.CoAddress2 <> Nothing Then EnergyHelpers.IntL.PrintLine(1, My.Settings.CoAddress2)
                If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then
                    EnergyHelpers.IntL.PrintLine(1, Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip))
                End If
                If My.Settings.CoPhone <> Nothing Then EnergyHelpers.IntL.PrintLine(1, My.Settings.CoPhone)
                EnergyHelpers.IntL.PrintLine(1, "")

                ' An empty result throws here, after the header lines have been sent, and the
                ' Catch reports it.
                rowIR = tblIR.Rows(0)
                EnergyHelpers.IntL.PrintLine(1, "BILL OF LADING")
                EnergyHelpers.IntL.PrintLine(1, rowIR.ir_date.ToShortDateString)
                EnergyHelpers.IntL.PrintLine(1, "")
                If rowIR.ir_invoice <> Nothing Then EnergyHelpers.IntL.PrintLine(1, "INV#   " & rowIR.ir_invoice)
                If rowIR.ir_vendor <> Nothing Then EnergyHelpers.IntL.PrintLine(1, "" & rowIR.ir_vendor)
                EnergyHelpers.IntL.PrintLine(1, "DRIVER " & My.Settings.EnergyDriver)
                EnergyHelpers.IntL.PrintLine(1, "TRUCK  " & My.Settings.EnergyTruck)
                EnergyHelpers.IntL.PrintLine(1, "")
                For Each rowIR In tblIR.Rows
                    EnergyHelpers.IntL.PrintLine(1, rowIR.ir_desc)

                    ' Right-aligns the value into 24 characters by the same padding and Mid step
                    ' used in PrintEIR.
                    buf = printstring & FormatNumber(rowIR.ir_qty, 2)
                    buf = Mid(buf, buf.Length - 23)
                    EnergyHelpers.IntL.PrintLine(1, "LOADED  " & buf)

                    buf = printstring & FormatNumber(rowIR.ir_balance, 2)
                    buf = Mid(buf, buf.Length - 23)
                    EnergyHelpers.IntL.PrintLine(1, "BALANCE " & buf)
                    EnergyHelpers.IntL.PrintLine(1, "")
                Next
                EnergyHelpers.IntL.PrintLine(1, "")
                EnergyHelpers.IntL.PrintLine(1, "")

                EnergyHelpers.IntL.PrintLine(1, "_____________________________")
                EnergyHelpers.IntL.PrintLine(1, "" & "SIGNATURE")
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' Only the adapter and the receipt table are disposed here.
            taIR.Dispose()
            tblIR.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Drives the Neptune register through the form's SerialPort component. Each line is framed as
    ''' a carriage return, the fixed "D01M1019" prefix, the text and another carriage return. A
    ''' sleep follows each write to pace the device, and the company header again depends on
    ''' EpsonPrintCompany.
    ''' </summary>
    Private Sub PrintNIR(irdate As Date, tran As Integer)
        Dim buf As String
        Dim printstring As String
        Dim taIR As New dataTableAdapters.inventory_receivedTableAdapter
        Dim tblIR As New data.inventory_receivedDataTable
        Dim rowIR As data.inventory_receivedRow

        Try
            ' The Neptune register's port, as its setup saves it. Exiting here still runs Finally,
            ' which calls Close.
            SerialPort.PortName = "COM" & My.Settings.NeptuneCommPort
            SerialPort.BaudRate = My.Settings.NeptuneBaudRate
            ' Open throws if the port is missing or busy. Control then goes to the Catch and
            ' Finally without loading any data.
            SerialPort.Open()
            If Not SerialPort.IsOpen Then Exit Sub
            taIR.Fill_Date_Tran(tblIR, irdate, tran)
            printstring = "                         "
            ' Printing Control 
            If My.Settings.EpsonPrintCompany Then
                If My.Settings.CoName <> Nothing Then SerialPort.Write(vbCr & "D01M1019" & My.Settings.CoName & vbCr)
                ' The 100 ms pauses run even when the preceding line was skipped for an empty
                ' setting, so the header takes a fixed time to send.
                System.Threading.Thread.Sleep(100)
                If My.Settings.CoLocation <> Nothing Then SerialPort.Write(vbCr & "D01M1019" & My.Settings.CoLocation & vbCr)
                System.Threading.Thread.Sleep(100)
                If My.Settings.CoAddress1 <> Nothing Then SerialPort.Write(vbCr & "D01M1019" & My.Settings.CoAddress1 & vbCr)
                System.Threading.Thread.Sleep(100)
                If My.Settings.CoAddress2 <> Nothing Then SerialPort.Write(vbCr & "D01M1019" & My.Settings.CoAddress2 & vbCr)
                System.Threading.Thread.Sleep(100)
                If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then
                    SerialPort.Write(vbCr & "D01M1019" & Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip) & vbCr)
                End If
                System.Threading.Thread.Sleep(100)
                If My.Settings.CoPhone <> Nothing Then SerialPort.Write(vbCr & "D01M1019" & My.Settings.CoPhone & vbCr)
                System.Threading.Thread.Sleep(100)
                ' A line of only the 25 padding spaces is how this device gets a blank line.
                SerialPort.Write(vbCr & "D01M1019" & printstring & vbCr)
                System.Threading.Thread.Sleep(100)
            End If
            ' An empty result throws here and is shown by the Catch. With EpsonPrintCompany set,
            ' the header has already been sent by then.
            rowIR = tblIR.Rows(0)
            SerialPort.Write(vbCr & "D01M1019" & "BILL OF LADING" & vbCr)
            System.Threading.Thread.Sleep(100)
            SerialPort.Write(vbCr & "D01M1019" & rowIR.ir_date.ToShortDateString & vbCr)
            System.Threading.Thread.Sleep(100)
            SerialPort.Write(vbCr & "D01M1019" & printstring & vbCr)
            System.Threading.Thread.Sleep(100)
            If rowIR.ir_invoice <> Nothing Then SerialPort.Write(vbCr & "D01M1019" & "INV#   " & rowIR.ir_invoice & vbCr)
            System.Threading.Thread.Sleep(100)
            If rowIR.ir_vendor <> Nothing Then SerialPort.Write(vbCr & "D01M1019" & rowIR.ir_vendor & vbCr)
            System.Threading.Thread.Sleep(100)
            SerialPort.Write(vbCr & "D01M1019" & "DRIVER " & My.Settings.EnergyDriver & vbCr)
            System.Threading.Thread.Sleep(100)
            SerialPort.Write(vbCr & "D01M1019" & "TRUCK  " & My.Settings.EnergyTruck & vbCr)
            System.Threading.Thread.Sleep(100)
            ' Sends the prefix without a closing carriage return, unlike the other writes.
            SerialPort.Write(vbCr & "D01M1019")
            System.Threading.Thread.Sleep(100)
            For Each rowIR In tblIR.Rows
                ' Each row waits a full second after each of its four writes. The calling thread
                ' is therefore blocked about four seconds per received row, plus about 1.5 seconds
                ' of fixed pauses for the header and footer lines.
                SerialPort.Write(vbCr & "D01M1019" & rowIR.ir_desc & vbCr)
                System.Threading.Thread.Sleep(1000)

                ' Right-aligns the value into 24 characters by the same padding and Mid step used
                ' in PrintEIR.
                buf = printstring & FormatNumber(rowIR.ir_qty, 2)
                buf = Mid(buf, buf.Length - 23)
                SerialPort.Write(vbCr & "D01M1019" & "LOADED  " & buf & vbCr)
                System.Threading.Thread.Sleep(1000)

                buf = printstring & FormatNumber(rowIR.ir_balance, 2)
                buf = Mid(buf, buf.Length - 23)
                SerialPort.Write(vbCr & "D01M1019" & "BALANCE " & buf & vbCr)
                System.Threading.Thread.Sleep(1000)

                SerialPort.Write(vbCr & "D01M1019" & printstring & vbCr)
                System.Threading.Thread.Sleep(1000)
            Next
            SerialPort.Write(vbCr & "D01M1019" & printstring & vbCr)
            System.Threading.Thread.Sleep(100)
            SerialPort.Write(vbCr & "D01M1019" & printstring & vbCr)
            System.Threading.Thread.Sleep(100)
            SerialPort.Write(vbCr & "D01M1019" & "_____________________________" & vbCr)
            System.Threading.Thread.Sleep(100)
            SerialPort.Write(vbCr & "D01M1019" & "SIGNATURE" & vbCr)
            System.Threading.Thread.Sleep(100)

        Catch ex As Exception
            ' The error is shown and swallowed; the port is still closed below.
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' Closes the form-level port; the next call opens it again.
            SerialPort.Close()
            ' Disposing the adapter and table after Close ensures both are released even when the
            ' print fails partway.
            taIR.Dispose()
            tblIR.Dispose()
        End Try
    End Sub

#End Region ' Form Subs

End Class
