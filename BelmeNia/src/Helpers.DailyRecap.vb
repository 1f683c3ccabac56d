' Prints a daily recap of the current driver's day in one of two forms. PrintNDRR writes
' fixed-width text lines to a serial port. PrintSDRR builds a paged Document that lists each of
' today's invoices and then prints it. Both call SetFuelTotals and SetInvoiceTotals, split the
' returned strings on single spaces and read the parts by position, so both depend on the order in
' which those functions write their values. Company, driver, truck, port and printer details come
' from My.Settings, and any exception is passed to ShowEx instead of being raised to the caller.
Option Strict Off
Option Explicit On

Imports System.Math
Imports Microsoft.VisualBasic
Imports LineControls
Imports System.Data.SqlClient
Imports Microsoft.Win32

Partial Module Helpers

    ''' <summary>
    ''' Writes the recap as a series of short lines over the serial port. Each line is framed by
    ''' carriage returns and carries the same "D01M1019" prefix. A pause follows every write, and
    ''' the port is closed in Finally even when a write or a lookup fails.
    ''' </summary>
    Private Sub PrintNDRR()

        Dim Message As String
        Dim BlankLine As String
        ' The port starts out unopened. Opening and writing happen inside the Try so that a
        ' missing or busy port ends up in Catch and not in the caller.
        Dim cPort As New System.IO.Ports.SerialPort

        Try
            ' The port name is built from the numeric setting, so a NeptuneCommPort of 3 opens
            ' "COM3".
            cPort.PortName = "COM" & My.Settings.NeptuneCommPort
            cPort.BaudRate = My.Settings.NeptuneBaudRate

            If cPort.IsOpen = False Then
                cPort.Open()
            End If

            Dim fuelTotalStr As String = SetFuelTotals()
            ' Totals are read later by position: fuel part 0, and invoice parts 0, 2, 4, 6, 8, 10,
            ' 12 and 14. A totals string with fewer parts throws IndexOutOfRangeException partway
            ' through, and any lines already sent stay printed.
            Dim fuelTotals() As String = fuelTotalStr.Split(CType(" ", Char))

            Dim invoiceTotalsStr As String = SetInvoiceTotals()
            Dim invoiceTotals() As String = invoiceTotalsStr.Split(CType(" ", Char))


            If cPort.IsOpen = True Then
                ' These 25 spaces serve both as the blank spacer line and as the left padding that
                ' right-justifies each value.
                BlankLine = "                         "
                ' The company block prints only when EpsonPrintCompany is set, and each empty
                ' field is skipped. City, state and zip share one line and are trimmed, so an
                ' empty city with state "TX" and zip "75001" prints "TX 75001".
                If My.Settings.EpsonPrintCompany Then
                    If My.Settings.CoName <> vbNullString Then _
                        cPort.Write(Chr(13) & "D01M1019" & My.Settings.CoName & Chr(13))
                    System.Threading.Thread.Sleep(100)
                    If My.Settings.CoLocation <> vbNullString Then _
                        cPort.Write(Chr(13) & "D01M1019" & My.Settings.CoLocation & Chr(13))
                    System.Threading.Thread.Sleep(100)
                    If My.Settings.CoAddress1 <> vbNullString Then _
                        cPort.Write(Chr(13) & "D01M1019" & My.Settings.CoAddress1 & Chr(13))
                    System.Threading.Thread.Sleep(100)
                    If My.Settings.CoAddress2 <> vbNullString Then _
                        cPort.Write(Chr(13) & "D01M1019" & My.Settings.CoAddress2 & Chr(13))
                    System.Threading.Thread.Sleep(100)

                    If My.Settings.CoCity <> vbNullString Or My.Settings.CoState <> vbNullString Or My.Settings.CoZip <> vbNullString Then _
                        cPort.Write(Chr(13) & "D01M1019" & Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip) & Chr(13))
                    System.Threading.Thread.Sleep(100)
                    If My.Settings.CoPhone <> vbNullString Then _
                        cPort.Write(Chr(13) & "D01M1019" & My.Settings.CoPhone & Chr(13))
                    System.Threading.Thread.Sleep(100)
                    cPort.Write(Chr(13) & "D01M1019" & BlankLine & Chr(13))
                    System.Threading.Thread.Sleep(100)
                End If

                cPort.Write(Chr(13) & "D01M1019" & "DAILY RECAP REPORT" & Chr(13))
                System.Threading.Thread.Sleep(100)
                cPort.Write(Chr(13) & "D01M1019" & Today.ToShortDateString & Chr(13))
                System.Threading.Thread.Sleep(100)

                cPort.Write(Chr(13) & "D01M1019" & BlankLine & Chr(13))
                System.Threading.Thread.Sleep(100)
                Message = BlankLine & My.Settings.EnergyDriver
                ' Padding with 25 spaces and then taking Mid from Length-23 keeps the last 24
                ' characters. For example, driver "12" gives a 27-character string, and Mid(...,4)
                ' returns 22 spaces followed by "12". Values longer than 24 characters lose their
                ' leftmost characters.
                Message = Mid(Message, Message.Length - 23)
                cPort.Write(Chr(13) & "D01M1019" & "DRIVER  " & Message & Chr(13))
                System.Threading.Thread.Sleep(100)
                Message = BlankLine & My.Settings.EnergyTruck
                Message = Mid(Message, Message.Length - 23)
                cPort.Write(Chr(13) & "D01M1019" & "TRUCK   " & Message & Chr(13))
                System.Threading.Thread.Sleep(100)
                cPort.Write(Chr(13) & "D01M1019" & BlankLine & Chr(13))
                System.Threading.Thread.Sleep(100)

                ' Invoice part 12 is printed as the ticket count and part 14 as the void count,
                ' without any number formatting.
                Message = BlankLine & invoiceTotals(12)
                Message = Mid(Message, Message.Length - 23)
                cPort.Write(Chr(13) & "D01M1019" & "TICKETS " & Message & Chr(13))
                System.Threading.Thread.Sleep(100)

                cPort.Write(Chr(13) & "D01M1019" & BlankLine & Chr(13))
                System.Threading.Thread.Sleep(100)
                Message = BlankLine & invoiceTotals(14)
                Message = Mid(Message, Message.Length - 23)
                cPort.Write(Chr(13) & "D01M1019" & "VOIDS   " & Message & Chr(13))
                System.Threading.Thread.Sleep(100)

                cPort.Write(Chr(13) & "D01M1019" & BlankLine & Chr(13))
                System.Threading.Thread.Sleep(100)
                ' Gallons come from fuel part 0 and are printed exactly as returned, with no "$"
                ' and no decimal formatting.
                Message = BlankLine & fuelTotals(0)
                Message = Mid(Message, Message.Length - 23)
                cPort.Write(Chr(13) & "D01M1019" & "GALLONS " & Message & Chr(13))
                System.Threading.Thread.Sleep(100)

                cPort.Write(Chr(13) & "D01M1019" & BlankLine & Chr(13))
                System.Threading.Thread.Sleep(100)
                ' FormatNumber converts the string part to a number and rounds it to two decimals
                ' before the "$" is added. A part that is not numeric throws and is reported
                ' through the Catch.
                Message = BlankLine & "$" & FormatNumber(invoiceTotals(0), 2)
                Message = Mid(Message, Message.Length - 23)
                cPort.Write(Chr(13) & "D01M1019" & "TOTAL   " & Message & Chr(13))
                System.Threading.Thread.Sleep(100)

                Message = BlankLine & "$" & FormatNumber(invoiceTotals(2), 2)
                Message = Mid(Message, Message.Length - 23)
                cPort.Write(Chr(13) & "D01M1019" & "CASH    " & Message & Chr(13))
                System.Threading.Thread.Sleep(100)

                cPort.Write(Chr(13) & "D01M1019" & BlankLine & Chr(13))
                System.Threading.Thread.Sleep(100)

                Message = BlankLine & "$" & FormatNumber(invoiceTotals(4), 2)
                Message = Mid(Message, Message.Length - 23)
                cPort.Write(Chr(13) & "D01M1019" & "DISC.   " & Message & Chr(13))
                ' Starting with the discount line, the pause after each value line grows to 200
                ' ms. The blank spacer lines still wait 100 ms.
                System.Threading.Thread.Sleep(200)

                cPort.Write(Chr(13) & "D01M1019" & BlankLine & Chr(13))
                System.Threading.Thread.Sleep(100)
                Message = BlankLine & "$" & FormatNumber(invoiceTotals(6), 2)
                Message = Mid(Message, Message.Length - 23)
                cPort.Write(Chr(13) & "D01M1019" & "CHARGE  " & Message & Chr(13))
                System.Threading.Thread.Sleep(200)

                cPort.Write(Chr(13) & "D01M1019" & BlankLine & Chr(13))
                System.Threading.Thread.Sleep(100)
                Message = BlankLine & "$" & FormatNumber(invoiceTotals(8), 2)
                Message = Mid(Message, Message.Length - 23)
                cPort.Write(Chr(13) & "D01M1019" & "PREPAY  " & Message & Chr(13))
                System.Threading.Thread.Sleep(200)

                cPort.Write(Chr(13) & "D01M1019" & BlankLine & Chr(13))
                System.Threading.Thread.Sleep(100)
                Message = BlankLine & "$" & FormatNumber(invoiceTotals(10), 2)
                Message = Mid(Message, Message.Length - 23)
                cPort.Write(Chr(13) & "D01M1019" & "ROA     " & Message & Chr(13))
                System.Threading.Thread.Sleep(200)

            End If

        Catch ex As Exception
            ' Errors are shown to the user instead of propagated, so a caller cannot tell whether
            ' the recap printed.
            ShowEx(ex, False, Nothing)
        Finally
            cPort.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the full-page recap in this order: header, driver and truck, a column-heading row,
    ''' one row per invoice dated today for the configured driver, totals, and the payment-type
    ''' breakdown. The result goes either to the configured PDF printer or to the default printer.
    ''' </summary>
    Private Sub PrintSDRR()
        Dim pd As Document, tmp As String
        Dim GallonTotalStr As String
        Dim GallonTotals() As String
        Dim InvoiceTotalStr As String
        Dim InvoiceTotals() As String
        Dim trancode As Integer
        Dim paytype As String = Nothing

        Dim invoicerow As data.invoice_headerRow
        Dim InvoicetbTmp As New data.invoice_headerDataTable

        Dim detailrow As data.invoice_detailRow
        Dim DetailTbTmp As New data.invoice_detailDataTable

        Dim acctTa As New BelmeNia.dataTableAdapters.account_masterTableAdapter
        Dim detailTa As New BelmeNia.dataTableAdapters.invoice_detailTableAdapter
        Dim invoiceTa As New BelmeNia.dataTableAdapters.invoice_headerTableAdapter

        Dim i As Integer

        ' These alignment objects are shared and are reset here before any text uses them.
        jL.Alignment = StringAlignment.Near ' Left
        jC.Alignment = StringAlignment.Center ' Center
        jR.Alignment = StringAlignment.Far  ' Right

        Try
            pd = New Document()
            GallonTotalStr = SetFuelTotals()
            GallonTotals = GallonTotalStr.Split(CType(" ", Char))

            InvoiceTotalStr = SetInvoiceTotals()
            InvoiceTotals = InvoiceTotalStr.Split(CType(" ", Char))

            If My.Settings.InvoiceCustomHeader Then
                ' The loop runs from 0 to the setting inclusive, so InvoiceHeaderSpaces = 3 adds
                ' four blank lines in place of the company header.
                For i = 0 To My.Settings.InvoiceHeaderSpaces
                    pd.Add("", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                Next
            Else
                pd.Add(My.Settings.CoName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                If My.Settings.CoAddress1 <> vbNullString Then pd.Add(My.Settings.CoAddress1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If My.Settings.CoAddress2 <> vbNullString Then pd.Add(My.Settings.CoAddress2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If My.Settings.CoCity <> vbNullString Or My.Settings.CoState <> vbNullString Or My.Settings.CoZip <> vbNullString _
                    Then pd.Add(Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If My.Settings.CoPhone <> vbNullString Then pd.Add(My.Settings.CoPhone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                pd.Add(15)
                ' The logo is placed at a fixed position and size, independent of how many header
                ' lines were printed above it.
                If My.Settings.LogoPath <> vbNullString Then pd.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)

            End If

            pd.Add("DAILY RECAP REPORT", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            pd.Add(Today.ToShortDateString, fCN10, Brushes.Black, 25, 750, fCN10.GetHeight, jC)
            pd.Add(15)
            pd.Add("Version# " & My.Application.Info.Version.ToString, fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            pd.Add(15)
            ' Calls that pass False are followed by more columns on the same row, and the row's
            ' last call passes True. The x values (25, 125, 200, 400, 475, 545, 675, 775) set the
            ' column positions used by every invoice row below.
            pd.Add("DRIVER", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            pd.Add(My.Settings.EnergyDriver, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, True)
            pd.Add("TRUCK", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            pd.Add(My.Settings.EnergyTruck, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, True)
            pd.Add(5)
            pd.Add(Pens.Gray, 25, 775, 0)
            pd.Add(5)
            pd.Add("INVOICE", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            pd.Add("ACCOUNT", fCN10b, Brushes.Black, 125, fCN10b.GetHeight, jL, False)
            pd.Add("NAME", fCN10b, Brushes.Black, 200, fCN10b.GetHeight, jL, False)
            pd.Add("BILL TO", fCN10b, Brushes.Black, 400, fCN10b.GetHeight, jL, False)
            pd.Add("TRAN", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
            pd.Add("PAY", fCN10b, Brushes.Black, 545, fCN10b.GetHeight, jL, False)
            pd.Add("DUE DATE", fCN10b, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
            pd.Add("AMOUNT", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            pd.Add(5)
            pd.Add(Pens.Gray, 25, 775, 0)
            pd.Add(5)

            ' Only invoices for the configured driver with today's short-date string are loaded.
            ' The detail rows, the name lookup and the bill-to number are then fetched one invoice
            ' at a time.
            invoiceTa.Fill_Date_Driver(InvoicetbTmp, My.Settings.EnergyDriver, Today.ToShortDateString)
            For Each invoicerow In InvoicetbTmp.Rows
                ' The detail table is reused for every invoice and cleared first, so the pay-type
                ' scan below sees only this invoice's rows.
                DetailTbTmp.Rows.Clear()

                ' An empty driver setting and a driver of "0" both use the detail query without a
                ' driver filter. Any other value restricts the detail rows to that driver.
                If My.Settings.EnergyDriver = vbNullString Then
                    detailTa.Fill_invoice_Account_Date(DetailTbTmp, invoicerow.ih_invoice, invoicerow.ih_account, invoicerow.ih_invdate)
                Else
                    If My.Settings.EnergyDriver <> "0" Then
                        detailTa.Fill_Invoice_Account_Date_Driver(DetailTbTmp, invoicerow.ih_invoice, invoicerow.ih_account, invoicerow.ih_invdate, My.Settings.EnergyDriver)
                    Else
                        detailTa.Fill_invoice_Account_Date(DetailTbTmp, invoicerow.ih_invoice, invoicerow.ih_account, invoicerow.ih_invdate)
                    End If
                End If

                ' Only the last detail row's pay type and transaction code are kept. With no
                ' detail rows paytype is Nothing and trancode 0.
                paytype = Nothing
                trancode = 0
                For Each detailrow In DetailTbTmp.Rows
                    paytype = detailrow.id_paytype
                    trancode = detailrow.id_trancode
                Next

                pd.Add(invoicerow.ih_invoice, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                pd.Add(invoicerow.ih_account, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, False)
                ' The name is padded to 50 characters before taking 22, so a short name cannot
                ' make Substring throw and a long one stops before the BILL TO column at 400.
                pd.Add(acctTa.LookupName(invoicerow.ih_account).ToString.PadRight(50, CType(" ", Char)).Substring(0, 22), fCN10, Brushes.Black, 200, fCN10.GetHeight, jL, False)
                ' The bill-to column is left blank when the value is null or 0.
                If invoicerow.Isih_billthruNull = False AndAlso invoicerow.ih_billthru <> 0 Then
                    pd.Add(invoicerow.ih_billthru, fCN10, Brushes.Black, 400, fCN10b.GetHeight, jL, False)
                End If
                ' These two columns use the values from the scan above, so with no detail rows
                ' they print 0 and Nothing.
                pd.Add(trancode, fCN10, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                pd.Add(paytype, fCN10, Brushes.Black, 545, fCN10b.GetHeight, jL, False)
                pd.Add(invoicerow.ih_duedate.ToShortDateString, fCN10, Brushes.Black, 675, fCN10.GetHeight, jR, False)
                pd.Add("$" & FormatNumber(invoicerow.ih_amount, 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)

                ' An invoice with status 9 is still listed with its amount, and a bold voided
                ' notice is added on its own line beneath it.
                If invoicerow.ih_status = 9 Then pd.Add("*** INV# " & invoicerow.ih_invoice & " HAS BEEN VOIDED ***", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)

                pd.Add(5)

            Next
            pd.Add(Pens.Gray, 25, 775, 0)
            pd.Add(5)

            pd.Add("TOTAL AMOUNT", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            ' The totals come from the same invoice parts (0, 2, 4, 6, 8, 10) and fuel part 0 that
            ' the serial recap uses, not from the rows printed above.
            pd.Add("$" & FormatNumber(InvoiceTotals(0), 2), fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            pd.Add(5)
            pd.Add("TOTAL FUEL (GAL) - ONLY GALS GOING TO A TANK", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            pd.Add(GallonTotals(0), fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)

            pd.Add(5)
            pd.Add(Pens.Gray, 25, 775, 0)
            pd.Add(5)

            pd.Add("CASH", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
            pd.Add("$" & FormatNumber(InvoiceTotals(2), 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
            pd.Add("DISCOUNTS", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
            pd.Add("$" & FormatNumber(InvoiceTotals(4), 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
            pd.Add("CHARGE", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
            pd.Add("$" & FormatNumber(InvoiceTotals(6), 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
            pd.Add("PREPAY", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
            pd.Add("$" & FormatNumber(InvoiceTotals(8), 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
            pd.Add("ROA", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
            pd.Add("$" & FormatNumber(InvoiceTotals(10), 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)

            pd.Add(30)

            If My.Settings.EODSaveRepots Then
                ' The saved name combines the driver and today's date as yyyyMMdd, so driver "7"
                ' gives "Daily Recap - 7 - " followed by the eight-digit date.
                tmp = $"Daily Recap - {My.Settings.EnergyDriver} - {Today.ToString("yyyyMMdd")}"

                If isOSSupported() Then
                    pd.eodFileName = tmp ' Use Windows Printer To PDF
                    ' On a supported OS the file name travels with the document, and the last
                    ' argument is True. Otherwise the name is passed through
                    ' UpdatePrinterSettings, followed by a half-second wait before printing.
                    pd.Print(My.Settings.EnergyPrintCopies, False, My.Settings.PDFPrinter, False, True)
                Else
                    UpdatePrinterSettings(tmp) : Threading.Thread.Sleep(500) ' Use Free Bullzip PDF Printer App
                    pd.Print(My.Settings.EnergyPrintCopies, False, My.Settings.PDFPrinter, False, False)
                End If

            Else

                ' When reports are not saved, a Nothing printer name is passed in place of the PDF
                ' printer, and EnergyPrintCopies still controls how many copies print.
                pd.Print(My.Settings.EnergyPrintCopies, False, Nothing, False, False)

            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

End Module
