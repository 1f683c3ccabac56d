' Builds today's end-of-day figures for the configured driver: a printed deliveries report, plus
' formatted fuel and invoice total strings. PrintDriverActivity reads today's invoice detail
' through a typed table adapter and OleDb aggregate queries, sums quantity and amount, lays the
' results out in a Document, and either prints it or, when reports are saved, routes it to the PDF
' printer. Where isOSSupported is false, UpdatePrinterSettings must run before that print so the
' PDF printer's settings file names the output file. SetFuelTotals and SetInvoiceTotals each
' return a dash-separated string of totals and hand failures to ShowEx instead of throwing.
Imports System.Data.OleDb
Imports System.Threading
Imports System.IO

Module Helpers

    ''' <summary>
    ''' Builds and prints the driver deliveries report for today's date. Any exception from the
    ''' queries, the layout or printing is caught at the end and passed to ShowEx, so the caller
    ''' never sees it, and since Print is the last step nothing prints once an earlier step fails.
    ''' </summary>
    Private Sub PrintDriverActivity()
        Dim dddta As New dataTableAdapters.invoice_detailTableAdapter
        Dim ddt As New data.invoice_detailDataTable
        Dim dr As DataRow
        ' totqty and tottot total the per-product section from ddt; fqty and ftot total the
        ' per-fuel section from dt. Both pairs start at zero and print as 0.00 when their table is
        ' empty.
        Dim totqty, tottot As Double
        Dim fqty, ftot As Double
        Dim cmd As String
        Dim dadapter As OleDbDataAdapter
        Dim dt As New DataTable
        Dim dt2 As New DataTable
        ' The columns are declared up front with fixed types so the aliased SUM results land in
        ' Double columns that the loops below can add directly.
        dt.Columns.Add("tm_fuel", Type.GetType("System.String"))
        dt.Columns.Add("id_desc", Type.GetType("System.String"))
        dt.Columns.Add("id_qty", Type.GetType("System.Double"))
        dt.Columns.Add("id_amt", Type.GetType("System.Double"))
        dt2.Columns.Add("id_item", Type.GetType("System.String"))
        dt2.Columns.Add("id_desc", Type.GetType("System.String"))
        dt2.Columns.Add("id_qty", Type.GetType("System.Double"))
        dt2.Columns.Add("id_amt", Type.GetType("System.Double"))
        ' CDate of Today.ToShortDateString gives today at midnight; ddt then supplies both the
        ' per-product rows and the totqty and tottot sums.
        dddta.Fill_Date(ddt, CDate(Today.ToShortDateString))
        ' jL, jC and jR are set here before any Add call below uses them for alignment.
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        Try

            ' uses all transactions regardless of tank selected on 5/26/11
            dt2.Clear()
            ' Groups non-void detail lines (ih_status other than 9) by item, joining the header on
            ' invoice, account and date. OleDb placeholders are positional, so the parameters must
            ' be added in the order of the ? marks; their names are ignored.
            cmd = "SELECT id_item, id_desc, sum(id_qty) AS id_qty, SUM(id_amt) AS id_amt FROM invoice_detail, invoice_header " & _
           "WHERE (id_invoice = ih_invoice) AND (id_account = ih_account) AND (id_invdate = ih_invdate) AND (ih_status <> 9) " & _
           "AND (id_invdate BETWEEN ? AND ?) GROUP BY id_item, id_desc ORDER BY id_desc"
            Dim aadapter As New OleDbDataAdapter(cmd, My.Settings.dataConnectionString)
            ' Both bounds are today at midnight, so BETWEEN matches only rows whose id_invdate
            ' equals that exact value; SetFuelTotals instead extends the upper bound to 23:59:59.
            aadapter.SelectCommand.Parameters.Add("@date1", OleDbType.Date).Value = Today
            aadapter.SelectCommand.Parameters.Add("@date2", OleDbType.Date).Value = Today
            aadapter.Fill(dt2)

            For Each dr In ddt.Rows
                totqty = totqty + dr.Item("id_qty")
                tottot = tottot + dr.Item("id_amt")
            Next dr

            dt.Clear()
            ' Fuel-type totals count only lines whose tank has a tank_master entry with a
            ' non-empty tm_fuel; this first attempt matches the tank's account against id_ddcno.
            cmd = "SELECT tm_fuel, id_desc, sum(id_qty) AS id_qty, SUM(id_amt) AS id_amt FROM invoice_detail, invoice_header, tank_master " & _
                  "WHERE (id_ddcno = tm_account) AND (id_tank = tm_tank) AND (id_invoice = ih_invoice) AND (id_account = ih_account) " & _
                  "AND (id_invdate = ih_invdate) AND (ih_status <> 9) " & _
                  "AND (id_invdate BETWEEN ? AND ?) AND tm_fuel <> '' GROUP BY tm_fuel, id_desc ORDER BY tm_fuel"
            dadapter = New OleDbDataAdapter(cmd, My.Settings.dataConnectionString)
            dadapter.SelectCommand.Parameters.Add("@date1", OleDbType.Date).Value = Today
            dadapter.SelectCommand.Parameters.Add("@date2", OleDbType.Date).Value = Today
            dadapter.Fill(dt)

            ' If nothing matched through id_ddcno, the same query is retried matching the tank's
            ' account against id_account, after clearing dt so the retry starts empty. If the
            ' retry also returns no rows, the fuel section prints only its headings and a 0.00
            ' summary.
            If dt.Rows.Count = 0 Then
                Try
                    dt.Clear()
                    cmd = "SELECT tm_fuel, id_desc, sum(id_qty) AS id_qty, SUM(id_amt) AS id_amt FROM invoice_detail, invoice_header, tank_master " & _
                          "WHERE (id_account = tm_account) AND (id_tank = tm_tank) AND (id_invoice = ih_invoice) AND (id_account = ih_account) " & _
                          "AND (id_invdate = ih_invdate) AND (ih_status <> 9) " & _
                          "AND (id_invdate BETWEEN ? AND ?) AND tm_fuel <> '' GROUP BY tm_fuel, id_desc ORDER BY tm_fuel"
                    dadapter = New OleDbDataAdapter(cmd, My.Settings.dataConnectionString)
                    dadapter.SelectCommand.Parameters.Add("@date1", OleDbType.Date).Value = Today
                    dadapter.SelectCommand.Parameters.Add("@date2", OleDbType.Date).Value = Today
                    dadapter.Fill(dt)
                Catch ex As Exception
                    ' Rethrows unchanged, so a failure in the retry reaches the outer Catch and
                    ' ShowEx like any other error.
                    Throw
                End Try
            End If

            For Each dr In dt.Rows
                fqty = fqty + dr.Item("id_qty")
                ftot = ftot + dr.Item("id_amt")
            Next dr

            Dim doc As New Document

            ' With a custom header only blank lines are added, InvoiceHeaderSpaces + 1 of them
            ' because the loop bound is inclusive (3 gives 4 lines); otherwise the company block
            ' and the optional logo are printed.
            If My.Settings.InvoiceCustomHeader Then
                For i = 0 To My.Settings.InvoiceHeaderSpaces
                    doc.Add("", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                Next
            Else
                doc.Add(My.Settings.CoName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                If My.Settings.CoAddress1 <> Nothing Then doc.Add(My.Settings.CoAddress1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If My.Settings.CoAddress2 <> Nothing Then doc.Add(My.Settings.CoAddress2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                ' Printed when any of city, state or zip is set; Trim removes the outer spaces
                ' left by empty parts at either end, but an empty state still leaves two spaces
                ' between city and zip.
                If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then
                    doc.Add(Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End If
                If My.Settings.CoPhone <> Nothing Then doc.Add(My.Settings.CoPhone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                doc.Add(15)

                If My.Settings.LogoPath <> Nothing Then
                    doc.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)
                End If
            End If
            ' The range line shows today at both ends, matching the parameters given to the
            ' queries.
            doc.Add("DRIVER DELIVERIES REPORT", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            doc.Add(Today.ToShortDateString & " to " & Today.ToShortDateString, fCN10, Brushes.Black, 25, 750, fCN10.GetHeight, jC)
            doc.Add(15)
            ' Each printed row is a run of Add calls whose last argument is False, closed by one
            ' whose last argument is True; each label and value pair here follows that pattern.
            doc.Add("DRIVER", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            doc.Add(CStr(My.Settings.EnergyDriver), fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, True)
            doc.Add("TRUCK", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            doc.Add(CStr(My.Settings.EnergyTruck), fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, True)
            doc.Add(15)

            doc.Add("DELIVERIES BY PRODUCT", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)
            doc.Add("ITEM", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            doc.Add("DESCRIPTION", fCN10b, Brushes.Black, 175, fCN10b.GetHeight, jL, False)
            ' QUANTITY and AMOUNT use jR at x 675 and 775, the same positions the data and summary
            ' rows use, so the headings and numbers share those right-aligned columns.
            doc.Add("QUANTITY", fCN10b, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
            doc.Add("AMOUNT", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            doc.Add(5)
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)

            ' Rows come from ddt, the same table totqty and tottot were summed from, so the
            ' summary below matches the listed lines.
            For Each dr In ddt.Rows
                doc.Add(CStr(dr.Item("id_item")), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                doc.Add(CStr(dr.Item("id_desc")), fCN10, Brushes.Black, 175, fCN10.GetHeight, jL, False)
                doc.Add(FormatNumber(dr.Item("id_qty"), 2), fCN10, Brushes.Black, 675, fCN10.GetHeight, jR, False)
                doc.Add("$" & FormatNumber(dr.Item("id_amt"), 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                doc.Add(5)
            Next dr

            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)
            doc.Add("SUMMARY", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            ' Summary totals print without the $ prefix that the detail amounts carry.
            doc.Add(FormatNumber(totqty, 2), fCN10b, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
            doc.Add(FormatNumber(tottot, 2), fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            doc.Add(15)

            doc.Add("DELIVERIES BY FUEL TYPE - ONLY GALLONS GOING TO A TANK", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)
            doc.Add("FUEL TYPE", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            doc.Add("DESCRIPTION", fCN10b, Brushes.Black, 175, fCN10b.GetHeight, jL, False)
            doc.Add("QUANTITY", fCN10b, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
            doc.Add("AMOUNT", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            doc.Add(5)
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)

            ' Rows come from dt, whichever of the two fuel queries filled it, and match fqty and
            ' ftot.
            For Each dr In dt.Rows
                doc.Add(CStr(dr.Item("tm_fuel")), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                doc.Add(CStr(dr.Item("id_desc")), fCN10, Brushes.Black, 175, fCN10.GetHeight, jL, False)
                doc.Add(FormatNumber(dr.Item("id_qty"), 2), fCN10, Brushes.Black, 675, fCN10.GetHeight, jR, False)
                doc.Add("$" & FormatNumber(dr.Item("id_amt"), 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                doc.Add(5)
            Next dr

            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)
            doc.Add("SUMMARY", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            doc.Add(FormatNumber(fqty, 2), fCN10b, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
            doc.Add(FormatNumber(ftot, 2), fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            doc.Add(30)
            ' When reports are saved, the file name joins the driver and today as yyyyMMdd, e.g.
            ' driver 7 gives "Driver Activity - 7 - " followed by the eight-digit date.
            If My.Settings.EODSaveRepots Then
                Dim effName As String = String.Format("Driver Activity - {0} - {1}", My.Settings.EnergyDriver, Today.ToString("yyyyMMdd"))
                ' If isOSSupported, the name goes to doc.eodFileName and Print's last argument is
                ' True; otherwise the name reaches the PDF printer through its settings file,
                ' written before Print with a half-second pause between them. Without saving,
                ' Print receives Nothing as the printer.
                If isOSSupported() Then
                    doc.eodFileName = effName
                    doc.Print(My.Settings.EnergyPrintCopies, False, My.Settings.PDFPrinter, False, True)
                Else
                    UpdatePrinterSettings(effName)
                    Thread.Sleep(500)
                    doc.Print(My.Settings.EnergyPrintCopies, False, My.Settings.PDFPrinter, False, False)
                End If
            Else
                doc.Print(My.Settings.EnergyPrintCopies, False, Nothing, False, False)
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sums today's quantity and amount for lines on tanks with a tank_master entry delivered by
    ''' the configured driver, returned as "qty - amount". For example, rows with quantities 100.5
    ''' and 50 and amounts 300 and 150 give "150.50 - 450.00". If Fill fails, ShowEx receives the
    ''' error and both totals stay 0, giving "0.00 - 0.00".
    ''' </summary>
    Private Function SetFuelTotals()
        Dim dadapter As OleDbDataAdapter
        Dim dt As New DataTable
        Dim cmd As String
        Dim totqty, tottot As Double
        Dim dat1, dat2 As Date
        Dim dr As DataRow
        Try
            dat1 = Today
            ' dat2 is the last second of today, so the range covers the whole day whether or not
            ' id_invdate carries a time.
            dat2 = Today.Add(New TimeSpan(23, 59, 59))

            dt.Columns.Add("tm_fuel", Type.GetType("System.String"))
            dt.Columns.Add("id_desc", Type.GetType("System.String"))
            dt.Columns.Add("id_qty", Type.GetType("System.Double"))
            dt.Columns.Add("id_amt", Type.GetType("System.Double"))

            dt.Clear()
            ' Unlike the report's first query, this one matches tanks on id_account and adds a
            ' third positional ? for id_driver, so the parameters must be added as date1, date2,
            ' driver.
            cmd = "SELECT tm_fuel, id_desc, sum(id_qty) AS id_qty, SUM(id_amt) AS id_amt FROM invoice_detail, invoice_header, tank_master " & _
                  "WHERE (id_account = tm_account) AND (id_tank = tm_tank) AND (id_invoice = ih_invoice) AND (id_account = ih_account) " & _
                  "AND (id_invdate = ih_invdate) AND (ih_status <> 9) " & _
                  "AND (id_invdate BETWEEN ? AND ?) AND id_driver = ? GROUP BY tm_fuel, id_desc ORDER BY tm_fuel"
            dadapter = New OleDbDataAdapter(cmd, My.Settings.dataConnectionString)
            dadapter.SelectCommand.Parameters.Add("@date1", OleDbType.Date).Value = dat1
            dadapter.SelectCommand.Parameters.Add("@date2", OleDbType.Date).Value = dat2
            dadapter.SelectCommand.Parameters.AddWithValue("@driver", My.Settings.EnergyDriver)
            dadapter.Fill(dt)

            For Each dr In dt.Rows
                totqty = totqty + dr.Item("id_qty")
                tottot = tottot + dr.Item("id_amt")
            Next dr
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
        Return String.Format("{0} - {1}", FormatNumber(totqty, 2), FormatNumber(tottot, 2))
    End Function

    ''' <summary>
    ''' Collects today's invoice totals for the configured driver from InvoiceTotals and returns
    ''' eight values joined by " - " in the fixed order amount, cash, discounts, charges, prepay, on
    ''' account, invoices, voids. Any value not reached before an exception keeps its starting 0.
    ''' </summary>
    Private Function SetInvoiceTotals()
        Dim invTot As InvoiceTotals
        Dim totalAmount, totalCash, totalOnAccount, totalDiscounts, totalPrepay, totalCharges As Double
        Dim totalInvoices As Object = 0, totalVoids As Object = 0
        Try
            'uses date saved when transaction is added to tank
            invTot = New InvoiceTotals(CDate(Today.ToShortDateString), My.Settings.EnergyDriver)

            ' Each money total is rounded to two places by formatting and parsing back, e.g.
            ' 12.3456 becomes 12.35; the returned string then uses default Double formatting, so
            ' 12.5 appears as "12.5", not "12.50".
            totalAmount = CDbl(FormatNumber(invTot.TotalAmount, 2))
            totalCash = CDbl(FormatNumber(invTot.TotalCash, 2))
            totalDiscounts = CDbl(FormatNumber(invTot.TotalDiscounts, 2))
            totalCharges = CDbl(FormatNumber(invTot.TotalCharge, 2))
            totalPrepay = CDbl(FormatNumber(invTot.TotalPrepay, 2))
            totalOnAccount = CDbl(FormatNumber(invTot.TotalROA, 2))
            ' The invoice and void counts are kept as Object and go into the string as
            ' InvoiceTotals returns them, without rounding.
            totalInvoices = invTot.TotalInvoices
            totalVoids = invTot.TotalVoids

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

        Return String.Format("{0} - {1} - {2} - {3} - {4} - {5} - {6} - {7}",
            totalAmount, totalCash, totalDiscounts, totalCharges, totalPrepay, totalOnAccount, totalInvoices, totalVoids)

    End Function


    ''' <summary>
    ''' Overwrites the PDF printer's settings.ini under the user's application data tree so the next
    ''' print job is written to EODSavePath as fileName plus .pdf without dialogs. If the
    ''' application data path does not contain the company folder name, IndexOf returns -1 and
    ''' Substring throws ArgumentOutOfRangeException to the caller. Returns no value.
    ''' </summary>
    Public Function UpdatePrinterSettings(ByVal fileName As String)
        Dim UserAppDataPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData
        ' Keeps everything before the company folder name (the program's Company), so the path
        ' still ends in a backslash.
        UserAppDataPath = UserAppDataPath.Substring(0, UserAppDataPath.IndexOf("AldeRia Software, Inc"))
        UserAppDataPath += "PDF Writer\Bullzip PDF Printer"
        ' Append is False, so each call replaces the whole file rather than adding another
        ' section.
        Dim sw As New StreamWriter(String.Format("{0}\settings.ini", UserAppDataPath), False)

        With sw
            .WriteLine("[PDF Printer]")
            ' Trim keeps stray spaces in the EODSavePath setting out of the output path; fileName
            ' is used as given, with .pdf appended.
            .WriteLine(String.Format("  output={0}\{1}.pdf", My.Settings.EODSavePath.Trim, fileName))
            ' These keys turn off overwrite prompts, save-as and settings dialogs and opening the
            ' result, so the print does not stop for user input.
            .WriteLine("  confirmoverwrite=no")
            .WriteLine("  appendifexists=no")
            .WriteLine("  rememberlastfilename=no")
            .WriteLine("  rememberlastfoldername=no")
            .WriteLine("  openfolder=no")
            .WriteLine("  showpdf=no")
            .WriteLine("  showsaveas=never")
            .WriteLine("  showsettings=never")
            .WriteLine("  suppresserrors=yes")
            .WriteLine("  device=pdfwrite")
            .WriteLine("  resx=150")
            .WriteLine("  resy=150")
            .WriteLine("  textalphabits=4")
            .WriteLine("  graphicsalphabits=4")
            .WriteLine("  author=")
            .WriteLine("  title=")
            .WriteLine("  subject=")
            .WriteLine("  keywords=")
            .WriteLine("  usedefaultauthor=no")
            .WriteLine("  usedefaulttitle=no")
            .WriteLine("  target=default")
            .WriteLine("  compatibilitylevel=1.5")
            .WriteLine("  zoom=fitall")
            .WriteLine("  format=")
            .WriteLine("  linearize=no")
            .WriteLine("  usethumbs=no")
            .WriteLine("  watermarktext=")
            .WriteLine("  watermarkfontsize=")
            .WriteLine("  watermarkrotation=c2c")
            .WriteLine("  watermarkcolor=")
            .WriteLine("  watermarkfontname=arial.ttf")
            .WriteLine("  watermarkoutlinewidth=2")
            .WriteLine("  watermarklayer=top")
            .WriteLine("  watermarkverticalposition=center")
            .WriteLine("  watermarkhorizontalposition=center")
            .WriteLine("  watermarkverticaladjustment=")
            .WriteLine("  watermarkhorizontaladjustment=")
            .WriteLine("  mergefile=")
            .WriteLine("  mergeposition=bottom")
            .WriteLine("  superimpose=")
            .WriteLine("  superimposeresolution=")
            .WriteLine("  superimposelayer=bottom")
            .WriteLine("  ownerpassword=")
            .WriteLine("  userpassword=")
            .WriteLine("  keylength=128")
            .WriteLine("  permissions=")
            ' Flush and Close write out and release the file before control returns to the caller,
            ' which prints immediately afterwards.
            .Flush()
            .Close()
        End With
    End Function

End Module
