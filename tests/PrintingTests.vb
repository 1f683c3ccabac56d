Imports BelmeNia

''' <summary>
''' Prints through the printer stand-in (stubs/Printer, which tests/run starts): cups-pdf turns each
''' job into a PDF: those of the default queue, PDF, in ~/PDF, those of Thermal in ~/PDF/Thermal.
''' Document and Printer send each page as one image, so pdftotext finds no text in it; the page is
''' read back with tesseract instead.
''' </summary>
Public Class PrintingTests

    Private Shared ReadOnly Folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
    ''' <summary>
    ''' Fixed delivery moment used by every test: its date part keys the invoice and goes to the
    ''' print helpers, while the full value fills the update and detail timestamps.
    ''' </summary>
    Private Shared ReadOnly Day As Date = #3/2/2026 9:30:00 AM#

    ''' <summary>
    ''' Saves invoice 4711 of account 1001, delivered on Day, as the delivery screen saves one: a
    ''' header and its lines, through the typed dataset. Propane is a tracked item.
    ''' </summary>
    Private Shared Sub SaveInvoice()
        ' Resetting first gives each test the same master rows and the one invoice, so rows left
        ' by earlier tests can't change the totals read back.
        Db.Reset()
        ' The item is inserted with both the metered and tracked columns set to 1; both end-of-day
        ' tests expect it listed in their report.
        Db.Execute(Db.Local, "INSERT INTO item_master (im_item, im_desc, im_display, im_metered, im_track, im_manualitem) VALUES (?, ?, ?, 1, 1, 'N')", "PROPANE", "PROPANE BULK", "1")
        Db.Execute(Db.Local, "INSERT INTO account_master (am_account, am_firstname, am_lastname, am_address1, am_address2, am_city, am_state, am_zip) VALUES (?, ?, ?, ?, '', ?, ?, ?)", 1001, "ANNA", "MILLER", "12 ELM ROAD", "VERONA", "WI", 53593)
        Dim headers As New data.invoice_headerDataTable
        Dim h = headers.Newinvoice_headerRow
        ' Invoice number, account and date here match the detail rows below and the arguments the
        ' tests pass to the print helpers.
        h.ih_invoice = 4711 : h.ih_account = 1001 : h.ih_invdate = Day.Date : h.ih_loc = 10 : h.ih_driver = 7
        h.ih_duedate = Day.Date.AddDays(30) : h.ih_billthru = 0 : h.ih_check = "" : h.ih_delivery = 0 : h.ih_status = 0
        h.ih_comment1 = "GATE CODE 4455" : h.ih_comment2 = "" : h.ih_comment3 = "" : h.ih_updated = Day
        headers.Rows.Add(h)
        Dim lines As New data.invoice_detailDataTable
        ' Each array holds sequence, item, description, quantity and unit price, in that order,
        ' read back by index below.
        For Each line In {New Object() {1, "PROPANE", "PROPANE BULK", 150.0, 2.5}, New Object() {2, "FEE", "DELIVERY FEE", 1.0, 25.0}}
            Dim d = lines.Newinvoice_detailRow
            d.id_invoice = 4711 : d.id_account = 1001 : d.id_invdate = Day.Date : d.id_seq = line(0) : d.id_ddcno = 1001
            ' The amount is quantity times unit price: 150 × 2.5 = 375 and 1 × 25 = 25, which sum
            ' to the 400.00 total the tests expect.
            d.id_item = line(1) : d.id_desc = line(2) : d.id_qty = line(3) : d.id_upr = line(4) : d.id_amt = line(3) * line(4)
            d.id_code = "N" : d.id_term = 1 : d.id_paytype = "" : d.id_trancode = "2" : d.id_trantype = "R" : d.id_driver = 7
            d.id_ctype = "" : d.id_contract = 0 : d.id_discount = 0 : d.id_tank = 0 : d.id_meter = 150.0 : d.id_full = 0
            d.id_duedate = h.ih_duedate : d.id_idate = Day
            lines.Rows.Add(d)
        Next
        Using taHeader As New dataTableAdapters.invoice_headerTableAdapter, taDetail As New dataTableAdapters.invoice_detailTableAdapter
            ' The header is written before its detail lines, and the Using block disposes both
            ' adapters afterwards.
            taHeader.Update(headers)
            taDetail.Update(lines)
        End Using
        ' These go on the shared default settings object, so they stay in force for the print that
        ' follows.
        BelmeNia.My.MySettings.Default.EnergyPrintDefault = True
        BelmeNia.My.MySettings.Default.EnergyPrintCopies = 1
    End Sub

    ''' <summary>
    ''' Runs print and gives the text of the PDF that it adds to the stand-in's folder: the new one
    ''' that shows mark, as other prints may land there too.
    ''' </summary>
    Friend Shared Function Printed(print As Action, mark As String, Optional queue As String = "") As String
        ' With an empty queue this is the root folder itself; "Thermal" gives its subfolder.
        Dim pdfs = Path.Combine(Folder, queue)
        ' Creating the folder lets GetFiles work even before the first job lands.
        Directory.CreateDirectory(pdfs)
        ' Snapshot of existing PDFs, so only files written after print are examined.
        Dim seen As New HashSet(Of String)(Directory.GetFiles(pdfs, "*.pdf"))
        UI.AnswerMessages()
        print()
        ' Any message in UI.Messages fails the test at once instead of waiting out the poll.
        Assert.Empty(UI.Messages)
        ' Polls every half second for up to 30 seconds.
        Dim until = Date.Now.AddSeconds(30)
        Do While Date.Now < until
            Threading.Thread.Sleep(500)
            ' A file is taken only once the pdfinfo run returns something; otherwise it stays
            ' unseen and is retried on the next pass.
            For Each pdf In Directory.GetFiles(pdfs, "*.pdf").Where(Function(f) Not seen.Contains(f) AndAlso Run("pdfinfo", f) IsNot Nothing)
                ' Marking it seen first means a PDF without the mark is not rendered and read
                ' again.
                seen.Add(pdf)
                Dim page = Path.Combine(Path.GetTempPath, "belmenia-printed")
                ' Renders at 250 dpi in gray; -singlefile writes only the first page, to page plus
                ' ".png", without a page-number suffix.
                Run("pdftoppm", "-r", "250", "-gray", "-png", "-singlefile", pdf, page)
                ' Page segmentation mode 6 reads the image as one uniform text block, keeping a
                ' row's columns on one line for the regex assertions.
                Dim text = Run("tesseract", page & ".png", "-", "--psm", "6")
                If text.Contains(mark) Then Return text
            Next
        Loop
        Throw New Xunit.Sdk.XunitException("No PDF showing " & mark & " came out of the printer.")
    End Function

    <Fact>
    Public Sub DeliveryTicketPrintsItsLinesAndTotals()
        SaveInvoice()
        Dim text = Printed(Sub() EnergyHelpers.PrintSEI(4711, 1001, Day.Date), "4711")
        Assert.Matches("INVOICE +4711", text)
        Assert.Contains("ANNA MILLER", text)
        ' Each "." before a price matches whatever single character OCR reads ahead of the amount.
        Assert.Matches("PROPANE +N +PROPANE BULK +150\.00 +.2\.50000 +.375\.00", text)
        Assert.Matches("FEE +N +DELIVERY FEE +1\.00 +.25\.00000 +.25\.00", text)
        Assert.Matches("INVOICE TOTAL +.400\.00", text)
        Assert.Matches("AMOUNT DUE +.400\.00", text)
        Assert.Contains("GATE CODE 4455", text)
    End Sub

    <Fact>
    Public Sub ThermalTicketPrintsOnTheThermalPrinter()
        SaveInvoice()
        ' The thermal printer name is cleared again in Finally, so other tests print to the
        ' default queue.
        BelmeNia.My.MySettings.Default.ThermalPrinter = "Thermal"
        Try
            Dim text = Printed(Sub() EnergyHelpers.PrintTEI(4711, 1001, Day.Date), "4711", "Thermal")
            Assert.Contains("ANNA MILLER", text)
            Assert.Matches("1\.00 +DELIVERY FEE +.25\.00000 +.25\.00", text)
            Assert.Matches("INVOICE TOTAL +.400\.00", text)
        Finally
            BelmeNia.My.MySettings.Default.ThermalPrinter = ""
        End Try
    End Sub

    <Fact>
    Public Sub EndOfDayReportPrintsTheDaysItems()
        SaveInvoice()
        ' The company name is saved and restored in Finally, so the assertions run only after the
        ' setting is back.
        Dim company = BelmeNia.My.MySettings.Default.CoName
        BelmeNia.My.MySettings.Default.CoName = "VERONA COOP"
        Dim text As String
        Try
            ' The mark is the delivery date in the current culture's short format.
            text = Printed(Sub() EnergyHelpers.PrintTEOD(Day.Date, True), Day.ToShortDateString)
        Finally
            BelmeNia.My.MySettings.Default.CoName = company
        End Try
        Assert.StartsWith("VERONA COOP", text)
        Assert.Contains("END OF DAY INVENTORY REPORT", text)
        Assert.Contains("PROPANE - PROPANE BULK", text)
        ' 150.00 is the propane quantity saved by SaveInvoice, and -150.00 is that same amount
        ' negated.
        Assert.Matches("0\.00 +150\.00 +-150\.00 +NA +NA", text)
    End Sub

    <Fact>
    Public Sub PageEndOfDayReportKeepsEachItemsColumnsOnOneLine()
        SaveInvoice()
        Dim text = Printed(Sub() EnergyHelpers.PrintSEOD(Day.Date, True), "END OF DAY")
        ' " ?" lets OCR read the last heading with or without a space after the slash.
        Assert.Matches("ITEM +PREVIOUS +RECEIVED +UNLOADED +DELIVERED +COMPUTED +ACTUAL +OVER/ ?SHORT", text)
        Assert.Matches("PROPANE +0\.00 +0\.00 +0\.00 +150\.00 +-150\.00 +NA +NA", text)
    End Sub

End Class
