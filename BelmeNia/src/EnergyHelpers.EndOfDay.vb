' Builds and prints a date's end-of-day or inventory balance report for every tracked item, either
' as a wide page (PrintSEOD) or as a narrow 6-point layout with each item over two lines
' (PrintTEOD). Both methods fill the item master and inventory balance tables, then for each item
' use the stored balance row for that date when there is one, otherwise figures from EnergyItemInv
' with actual and over/short shown as NA. Text, rules and gaps are queued on a Document, and Print
' is called only after every row is added. In the Add calls used here, the trailing Boolean is
' True only on the last cell of a line.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Threading.Thread

Partial Module EnergyHelpers
    ''' <summary>
    ''' Wide report. When EODSaveRepots is set it can save through the configured PDF printer;
    ''' otherwise it prints directly.
    ''' </summary>
    Sub PrintSEOD(eoddate As Date, iseod As Boolean)
        Dim taItems As dataTableAdapters.item_masterTableAdapter = New dataTableAdapters.item_masterTableAdapter
        Dim taInventBalance As dataTableAdapters.inventory_balanceTableAdapter = New dataTableAdapters.inventory_balanceTableAdapter
        Dim itemsDt As data.item_masterDataTable = New data.item_masterDataTable
        Dim itemBalanceDt As data.inventory_balanceDataTable = New data.inventory_balanceDataTable
        ' jL, jC and jR are shared module fields, so their alignments are set again on each call
        ' before any text is queued.
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        Dim itemRow As data.item_masterRow
        Dim balanceRow As data.inventory_balanceRow
        Dim eii As EnergyItemInv
        Try
            ' Fill_Date receives the date as a short date string. Rows.Find below searches by
            ' eoddate.Date and item number, so it depends on the balance table's primary key being
            ' date then item, in that order.
            taItems.Fill_TrackedItems(itemsDt)
            taInventBalance.Fill_Date(itemBalanceDt, eoddate.ToShortDateString)

            Dim document As Document = New Document
            If My.Settings.InvoiceCustomHeader Then
                ' The loop bounds are inclusive, so an InvoiceHeaderSpaces value of 3 adds four
                ' blank lines in place of the company block.
                For k = 0 To My.Settings.InvoiceHeaderSpaces Step 1
                    document.Add("", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                Next
            Else
                document.Add(My.Settings.CoName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                ' In VB a string compared with Nothing is treated as empty, so both unset and
                ' empty settings are skipped.
                If My.Settings.CoAddress1 <> Nothing Then document.Add(My.Settings.CoAddress1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If My.Settings.CoAddress2 <> Nothing Then document.Add(My.Settings.CoAddress2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                ' Trim only removes the outer spaces. A city "X" with no state and zip "1" prints
                ' as "X  1", with two spaces inside.
                If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then
                    document.Add(Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End If
                If My.Settings.CoPhone <> Nothing Then document.Add(My.Settings.CoPhone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                document.Add(15)
                If My.Settings.LogoPath <> Nothing Then
                    ' The logo is drawn at a fixed spot (x 575, y 40, 200 by 150). Its position
                    ' does not depend on how many header lines were added.
                    document.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)
                End If
            End If

            If iseod Then
                ' This overload also takes a width of 750 from x 25, so jC centers the title
                ' across the printed area.
                document.Add("END OF DAY INVENTORY REPORT", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            Else
                document.Add("INVENTORY BALANCE REPORT", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            End If

            document.Add(eoddate.ToShortDateString, fCN10, Brushes.Black, 25, 750, fCN10.GetHeight, jC)
            document.Add(15)

            document.Add("DRIVER", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            document.Add(My.Settings.EnergyDriver, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, True)
            document.Add("TRUCK", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            document.Add(My.Settings.EnergyTruck, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, True)

            document.Add(5)
            ' A gray rule from x 25 to 775 with 5-unit gaps above and below, matching the width of
            ' the columns.
            document.Add(Pens.Gray, 25, 775, 0)
            document.Add(5)

            ' Each item takes two lines: the description alone, then the item number and six
            ' right-aligned figure columns spaced 100 apart.
            document.Add("DESCRIPTION", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            document.Add("ITEM", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            document.Add("PREVIOUS", fCN10b, Brushes.Black, 175, fCN10b.GetHeight, jR, False)
            document.Add("RECEIVED", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jR, False)
            document.Add("UNLOADED", fCN10b, Brushes.Black, 375, fCN10b.GetHeight, jR, False)
            document.Add("DELIVERED", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
            document.Add("COMPUTED", fCN10b, Brushes.Black, 575, fCN10b.GetHeight, jR, False)
            document.Add("ACTUAL", fCN10b, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
            document.Add("OVER/SHORT", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)

            document.Add(5)
            document.Add(Pens.Gray, 25, 775, 0)
            document.Add(5)

            For Each itemRow In itemsDt.Rows
                Dim itemNumber As String = itemRow.im_item
                ' With transfer items on, a non-empty im_transfer replaces the item number for the
                ' printed number, the EnergyItemInv figures and the balance lookup.
                If My.Settings.InventoryTransferItems = True Then
                    If itemRow.im_transfer <> "" Then itemNumber = itemRow.im_transfer
                End If
                ' EnergyItemInv is built for every item, even when a stored balance row is found
                ' and its values go unused.
                eii = New EnergyItemInv(itemNumber, eoddate)
                ' Find returns Nothing when no balance was saved for this item on this date. That
                ' selects the computed fallback branch.
                balanceRow = CType(itemBalanceDt.Rows.Find(New Object() {eoddate.Date, itemNumber}), data.inventory_balanceRow)

                document.Add(itemRow.im_desc, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                If Not balanceRow Is Nothing Then
                    document.Add(itemNumber, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    document.Add(FormatNumber(balanceRow.ie_previous, 2), fCN10, Brushes.Black, 175, fCN10.GetHeight, jR, False)
                    document.Add(FormatNumber(balanceRow.ie_loaded, 2), fCN10, Brushes.Black, 275, fCN10.GetHeight, jR, False)
                    document.Add(FormatNumber(balanceRow.ie_unloaded, 2), fCN10, Brushes.Black, 375, fCN10.GetHeight, jR, False)
                    document.Add(FormatNumber(balanceRow.ie_delivered, 2), fCN10, Brushes.Black, 475, fCN10.GetHeight, jR, False)
                    document.Add(FormatNumber(balanceRow.ie_computed, 2), fCN10, Brushes.Black, 575, fCN10.GetHeight, jR, False)
                    document.Add(FormatNumber(balanceRow.ie_actual, 2), fCN10, Brushes.Black, 675, fCN10.GetHeight, jR, False)
                    ' Over/short is actual minus computed. With actual 98 and computed 100 it
                    ' prints -2.00, a shortage.
                    document.Add(FormatNumber(balanceRow.ie_actual - balanceRow.ie_computed, 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                Else
                    document.Add(itemNumber, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    document.Add(FormatNumber(eii.InvBalance, 2), fCN10, Brushes.Black, 175, fCN10.GetHeight, jR, False)
                    document.Add(FormatNumber(eii.InvReceived, 2), fCN10, Brushes.Black, 275, fCN10.GetHeight, jR, False)
                    document.Add(FormatNumber(eii.InvUnloaded, 2), fCN10, Brushes.Black, 375, fCN10.GetHeight, jR, False)
                    document.Add(FormatNumber(eii.InvDeliveries, 2), fCN10, Brushes.Black, 475, fCN10.GetHeight, jR, False)
                    ' Computed is balance minus deliveries minus unloaded plus received. For
                    ' example, 500 - 120 - 30 + 200 = 550. Actual and over/short are not available
                    ' without a stored row.
                    document.Add(FormatNumber(eii.InvBalance - eii.InvDeliveries - eii.InvUnloaded + eii.InvReceived, 2), fCN10, Brushes.Black, 575, fCN10.GetHeight, jR, False)
                    document.Add("NA", fCN10, Brushes.Black, 675, fCN10.GetHeight, jR, False)
                    document.Add("NA", fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                End If
                ' Both references are cleared so nothing from this item carries into the next
                ' pass.
                balanceRow = Nothing
                eii = Nothing

                document.Add(5)
                document.Add(Pens.LightGray, 25, 775, 0)
                document.Add(5)
            Next

            'jump lines for signature
            document.Add(30)
            document.Add("SIGNATURE: ____________________________________", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)

            ' Saving goes through My.Settings.PDFPrinter. The branch below picks how the file name
            ' reaches it.
            If My.Settings.EODSaveRepots Then
                'use pdf to print
                Dim reporttype = If(iseod, "END OF DAY INVENTORY REPORT", "INVENTORY BALANCE REPORT")
                ' The name uses Today, not eoddate, so a report for an earlier date carries the
                ' date it was produced.
                Dim filename As String = String.Format("{0} - {1} - {2}", reporttype, My.Settings.EnergyDriver, Today.ToString("yyyyMMdd"))

                ' On Windows 10 or 11 the name is set on the Document and Print's last argument is
                ' True. Other systems update the printer settings with the name instead.
                If My.Computer.Info.OSFullName.Contains("Microsoft Windows 10") Or My.Computer.Info.OSFullName.Contains("Microsoft Windows 11") Then
                    'use win10 pdf savetopdf feature
                    document.eodFileName = filename
                    document.Print(My.Settings.EnergyPrintCopies, False, My.Settings.PDFPrinter, False, True)
                Else
                    'use external pdf printer
                    UpdatePrinterSettings(filename)
                    ' Pauses 500 ms after UpdatePrinterSettings before sending the job to the PDF
                    ' printer.
                    Sleep(500)
                    document.Print(My.Settings.EnergyPrintCopies, False, My.Settings.PDFPrinter, False, False)
                End If
            Else
                'direct print (default external printer)
                document.Print(My.Settings.EnergyPrintCopies, Not My.Settings.EnergyPrintDefault, Nothing, False, False)
            End If

        Catch ex As Exception
            ' Any failure, including a failed fill or lookup, is reported through ShowEx. Nothing
            ' is printed if it happens before Print.
            ShowEx(ex, False, Nothing)
        Finally
            balanceRow = Nothing
            itemRow = Nothing
            ' Finally disposes the tables and adapters whether or not printing succeeded.
            itemsDt.Dispose()
            itemBalanceDt.Dispose()
            taInventBalance.Dispose()
            taItems.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Narrow report in 6-point fonts, always sent to the printer. Item numbers are used as stored,
    ''' with no transfer substitution.
    ''' </summary>
    Sub PrintTEOD(eoddate As Date, iseod As Boolean)
        Dim taItems As dataTableAdapters.item_masterTableAdapter = New dataTableAdapters.item_masterTableAdapter
        Dim taInventBalance As dataTableAdapters.inventory_balanceTableAdapter = New dataTableAdapters.inventory_balanceTableAdapter
        Dim itemsDt As data.item_masterDataTable = New data.item_masterDataTable
        Dim itemBalanceDt As data.inventory_balanceDataTable = New data.inventory_balanceDataTable
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        Dim itemRow As data.item_masterRow
        Dim balanceRow As data.inventory_balanceRow
        Dim eii As EnergyItemInv
        Try
            taItems.Fill_TrackedItems(itemsDt)
            taInventBalance.Fill_Date(itemBalanceDt, eoddate.ToShortDateString)

            Dim document As Document = New Document
            ' pageY counts header height only to place the logo under the company lines. The
            ' Document keeps its own vertical position.
            Dim pageY As Integer = 0

            ' The x values set the header layout. PREV and RCVD sit on the first line, while UNLD
            ' through O/S start again at x 25 on a second line. x9 (260) also sets the width of
            ' the rules.
            Dim x1 As Long = 25
            Dim x2 As Long = 25
            Dim x3 As Long = 160
            Dim x4 As Long = 200
            Dim x5 As Long = 25
            Dim x6 As Long = 80
            Dim x7 As Long = 150
            Dim x8 As Long = 200
            Dim x9 As Long = 260

            'second row sub items
            Dim xs3 As Long = x3
            ' Data rows use the xs positions, all left-aligned, so figures start slightly left of
            ' some header labels (xs7 125 against x7 150).
            Dim xs4 As Long = 200
            Dim xs5 As Long = 25
            Dim xs6 As Long = 80
            Dim xs7 As Long = 125
            Dim xs8 As Long = 175
            Dim xs9 As Long = 235

            'add header
            If My.Settings.InvoiceCustomHeader Then
                ''add blank lines if custom header
                For k = 0 To My.Settings.InvoiceHeaderSpaces Step 1
                    ' Only pageY grows here. No blank lines are added to the document in this
                    ' branch.
                    pageY += 10
                Next

            Else
                ''add company information
                With My.Settings
                    'Add Company Name and Address
                    document.Add(.CoName, fCN6b, Brushes.Black, 175, fCN6b.GetHeight, jC, True)
                    ' Each company line adds 10 to pageY, so name, address1 and phone give 30.
                    pageY += 10
                    If .CoLocation <> Nothing Then
                        document.Add(.CoLocation, fCN6b, Brushes.Black, 175, fCN6b.GetHeight, jC, True)
                        pageY += 10
                    End If
                    If .CoAddress1 <> Nothing Then
                        document.Add(.CoAddress1, fCN6b, Brushes.Black, 175, fCN6b.GetHeight, jC, True)
                        pageY += 10
                    End If
                    If .CoAddress2 <> Nothing Then
                        document.Add(.CoAddress2, fCN6b, Brushes.Black, 175, fCN6b.GetHeight, jC, True)
                        pageY += 10
                    End If
                    If .CoCity <> Nothing Or .CoState <> Nothing Or .CoZip <> Nothing Then
                        document.Add(Trim(.CoCity & " " & .CoState & " " & .CoZip), fCN6b, Brushes.Black, 175, fCN6b.GetHeight, jC, True)
                        pageY += 10
                    End If
                    If .CoPhone <> Nothing Then
                        document.Add(.CoPhone, fCN6b, Brushes.Black, 175, fCN6b.GetHeight, jC, True)
                        pageY += 10
                    End If
                End With

                ''move down a little for picture
                If My.Settings.LogoPath <> Nothing Then
                    'add company picture below the lines above, which start at the document's top margin of 25
                    document.AddImage(My.Settings.LogoPath, 85, pageY + 25, 200, 150)
                    ' pageY and the document both move down 90, leaving room for the logo. With
                    ' pageY 30 the image is drawn at y 55.
                    pageY += 90
                    document.Add(90)
                Else
                    pageY += 15
                    document.Add(15)
                End If

            End If

            If iseod Then
                ' Title, date, driver and truck are left-aligned at x 25 and not centered as in
                ' the wide report.
                document.Add("END OF DAY INVENTORY REPORT", fCN6b, Brushes.Black, 25, fCN6b.GetHeight, jL, True)
            Else
                document.Add("INVENTORY BALANCE REPORT", fCN6b, Brushes.Black, 25, fCN6b.GetHeight, jL, True)
            End If

            ' The bold font is drawn with the regular font's line height, which keeps these lines
            ' tighter.
            document.Add(eoddate.ToShortDateString, fCN6b, Brushes.Black, 25, fCN6.GetHeight, jL, True)
            document.Add(10)
            document.Add($"DRIVER: {My.Settings.EnergyDriver}", fCN6b, Brushes.Black, 25, fCN6.GetHeight, jL, True)
            document.Add($"TRUCK: {My.Settings.EnergyTruck}", fCN6b, Brushes.Black, 25, fCN6.GetHeight, jL, True)
            document.Add(5)
            ' Rule from x 25 to x9, the width of the narrow layout.
            document.Add(Pens.Gray, 25, x9, 0)
            document.Add(5)

            ' Header spans two lines, ending after RCVD and after O/S, to match the two lines of
            ' figures under each item.
            document.Add("ITEM - DESCRIPTION", fCN6b, Brushes.Black, x1, fCN6b.GetHeight, jL, False)
            document.Add("PREV", fCN6b, Brushes.Black, x3, fCN6b.GetHeight, jL, False)
            document.Add("RCVD", fCN6b, Brushes.Black, x4, fCN6b.GetHeight, jL, True)
            document.Add("UNLD", fCN6b, Brushes.Black, x5, fCN6b.GetHeight, jL, False)
            document.Add("DEL", fCN6b, Brushes.Black, x6, fCN6b.GetHeight, jL, False)
            document.Add("COMP", fCN6b, Brushes.Black, x7, fCN6b.GetHeight, jR, False)
            document.Add("ACTUAL", fCN6b, Brushes.Black, x8, fCN6b.GetHeight, jR, False)
            document.Add("O/S", fCN6b, Brushes.Black, x9, fCN6b.GetHeight, jR, True)

            document.Add(5)
            document.Add(Pens.Gray, 25, x9, 0)
            document.Add(5)

            For Each itemRow In itemsDt.Rows
                ' im_item is used for both lookups here, so transfer item numbers are never
                ' substituted.
                eii = New EnergyItemInv(itemRow.im_item, eoddate)
                balanceRow = CType(itemBalanceDt.Rows.Find(New Object() {eoddate.Date, itemRow.im_item}), data.inventory_balanceRow)

                ' Padding to 12 before Substring keeps short descriptions from failing. "Propane
                ' Cylinder" becomes "Propane Cyli", while "Gas" stays "Gas" after Trim.
                document.Add($"{itemRow.im_item} - {itemRow.im_desc.PadRight(12, " "c).Substring(0, 12).Trim} ", fCN6b, Brushes.Black, x1, fCN6b.GetHeight, jL, False)
                If Not balanceRow Is Nothing Then
                    ' The first line holds previous and loaded. The rest wraps to a second line
                    ' starting at xs5.
                    document.Add(FormatNumber(balanceRow.ie_previous, 2), fCN6b, Brushes.Black, xs3, fCN6.GetHeight, jL, False)
                    document.Add(FormatNumber(balanceRow.ie_loaded, 2), fCN6b, Brushes.Black, xs4, fCN6.GetHeight, jL, True)
                    document.Add(FormatNumber(balanceRow.ie_unloaded, 2), fCN6b, Brushes.Black, xs5, fCN6.GetHeight, jL, False)
                    document.Add(FormatNumber(balanceRow.ie_delivered, 2), fCN6b, Brushes.Black, xs6, fCN6.GetHeight, jL, False)
                    document.Add(FormatNumber(balanceRow.ie_computed, 2), fCN6b, Brushes.Black, xs7, fCN6.GetHeight, jL, False)
                    document.Add(FormatNumber(balanceRow.ie_actual, 2), fCN6b, Brushes.Black, xs8, fCN6.GetHeight, jL, False)
                    document.Add(FormatNumber(balanceRow.ie_actual - balanceRow.ie_computed, 2), fCN6b, Brushes.Black, xs9, fCN6.GetHeight, jL, True)
                Else
                    document.Add(FormatNumber(eii.InvBalance, 2), fCN6b, Brushes.Black, xs3, fCN6.GetHeight, jL, False)
                    document.Add(FormatNumber(eii.InvReceived, 2), fCN6b, Brushes.Black, xs4, fCN6.GetHeight, jL, True)
                    document.Add(FormatNumber(eii.InvUnloaded, 2), fCN6b, Brushes.Black, xs5, fCN6.GetHeight, jL, False)
                    document.Add(FormatNumber(eii.InvDeliveries, 2), fCN6b, Brushes.Black, xs6, fCN6.GetHeight, jL, False)
                    ' Same computed formula as the wide report, such as 500 - 120 - 30 + 200 =
                    ' 550.
                    document.Add(FormatNumber(eii.InvBalance - eii.InvDeliveries - eii.InvUnloaded + eii.InvReceived, 2), fCN6b, Brushes.Black, xs7, fCN6.GetHeight, jL, False)
                    document.Add("NA", fCN6b, Brushes.Black, xs8, fCN6.GetHeight, jL, False)
                    document.Add("NA", fCN6b, Brushes.Black, xs9, fCN6.GetHeight, jL, True)
                End If
                balanceRow = Nothing
                eii = Nothing

                document.Add(5)
                document.Add(Pens.LightGray, 25, x9, 0)
                document.Add(5)
            Next

            'jump lines for signature
            document.Add(30)
            ' The signature line sits 30 below the last item rule, at x1.
            document.Add("SIGNATURE: ____________________________________", fCN6b, Brushes.Black, x1, fCN6.GetHeight, jL, True)

            'send to printer
            document.Print(My.Settings.EnergyPrintCopies, Not My.Settings.EnergyPrintDefault, Nothing, False, False)

        Catch ex As Exception
            ' Errors are shown through ShowEx and the method returns without printing.
            ShowEx(ex, False, Nothing)
        Finally
            itemRow = Nothing
            balanceRow = Nothing
            ' The tables and adapters are disposed on every exit path.
            itemsDt.Dispose()
            itemBalanceDt.Dispose()
            taInventBalance.Dispose()
            taItems.Dispose()
        End Try

    End Sub

End Module
