' Prints a bill of lading for one inventory-received transaction, chosen by date and transaction
' number, in two layouts: PrintSIR builds a full-page Document, and PrintTIR lays text out on a
' Printer sent to the ThermalPrinter setting. Both fill an inventory_received table through
' Fill_Date_Tran and take the header fields from its first row. Each then loops over every row for
' item, quantity and hazard lines, building a new HazardousItem for each item. Company details,
' driver, truck, emergency phone and comments come from My.Settings. Any exception goes to ShowEx,
' and the Finally block always disposes the adapter and the table.
Imports System.Threading
Partial Public Class InventoryMaintenance
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Doc.Add calls give x positions and spacing amounts but never a y position, so their
    ''' order alone sets the top-to-bottom order of the page. Moving a block moves everything that
    ''' follows it.
    ''' </summary>
    Private Sub PrintSIR(ByVal irdate As Date, ByVal tran As Integer)

        Dim Doc As Document
        Dim s As New dataTableAdapters.inventory_receivedTableAdapter
        Dim dH As New dataTableAdapters.item_hazardTableAdapter
        Dim hd As New data.item_hazardDataTable
        Dim dt As New data.inventory_receivedDataTable
        ' The Near, Center and Far alignments are set again on every call, so they are in place
        ' before any text below uses them.
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        Try

            ' Loads every received row for this date and transaction. All later reads, for the
            ' header and for both item loops, come from dt.
            s.Fill_Date_Tran(dt, irdate, tran)

            Doc = New Document

            Doc.Add(My.Settings.CoName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL)
            ' In Visual Basic a string compared with Nothing is equal to the empty string, so a
            ' blank setting is skipped just like an unset one.
            If My.Settings.CoAddress1 <> Nothing Then Doc.Add(My.Settings.CoAddress1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL)
            If My.Settings.CoAddress2 <> Nothing Then Doc.Add(My.Settings.CoAddress2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL)
            ' The line prints if any of the three parts is set. Trim removes only the outer
            ' spaces: with city blank, state "ST" and zip "12345", " ST 12345" becomes "ST 12345".
            If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then Doc.Add(Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL)
            If My.Settings.CoPhone <> Nothing Then Doc.Add(My.Settings.CoPhone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL)

            Doc.Add(15)
            ' The logo is placed at fixed coordinates and width and height values. It is added
            ' only when LogoPath is non-blank; unlike PrintTIR, the file's existence is not
            ' checked here.
            If My.Settings.LogoPath <> Nothing Then Doc.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)

            Dim r As data.inventory_receivedRow

            ' The header is read from the first row only. If the fill returned no rows, this index
            ' throws and the exception goes to ShowEx, so nothing prints.
            r = dt.Rows(0)

            Doc.Add("BILL OF LADING - LOADING INVOICE", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            ' The date comes from the received row, but the time is the clock at the moment of
            ' printing.
            Doc.Add(r.ir_date.ToShortDateString & " " & Date.Now.ToShortTimeString, fCN10, Brushes.Black, 25, 750, fCN10.GetHeight, jC)
            Doc.Add(15)

            ' Each label is added at x 25 with a trailing False and its value at x 125, pairing
            ' the two. A blank invoice or vendor prints "NA"; the invoice "NA" uses the bold font.
            Doc.Add("Invoice", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            If r.ir_invoice <> Nothing Then Doc.Add(r.ir_invoice, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL) Else Doc.Add("NA", fCN10b, Brushes.Black, 125, fCN10b.GetHeight, jL)
            Doc.Add("Vendor", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            If r.ir_vendor <> Nothing Then Doc.Add(r.ir_vendor, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL) Else Doc.Add("NA", fCN10, Brushes.Black, 125, fCN10.GetHeight, jL)
            Doc.Add("Trans #", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            Doc.Add(r.ir_transaction, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL)
            Doc.Add(5)

            Doc.Add("DRIVER", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            Doc.Add(My.Settings.EnergyDriver, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL)
            Doc.Add("TRUCK", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            Doc.Add(My.Settings.EnergyTruck, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL)

            Doc.Add(15)
            Doc.Add(Pens.Gray, 25, 775)
            Doc.Add(5)

            ' The hazard-class summary is printed only when ExtraDOT is on. It lists one block per
            ' row, ahead of the item table.
            If My.Settings.ExtraDOT Then
                Doc.Add("HAZARDOUS MATERIALS CLASS", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                Doc.Add("TOTAL QUANTITY (GALS)", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR)
                Doc.Add(5)

                Dim hz As HazardousItem
                Dim txt As String

                For Each r In dt.Rows

                    ' txt is reset for every row, so class codes never carry over from the
                    ' previous item.
                    txt = Nothing
                    hz = New HazardousItem(r.ir_item)

                    Doc.Add(hz.HazardClassDesc, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL)

                    ' The four checks join the non-Nothing classes with commas and no leading
                    ' comma. For example, class 2 "A", class 3 Nothing and class 4 "B" give "A,B".
                    If Not IsNothing(hz.HazardClass2) Then
                        If IsNothing(txt) Then
                            txt = hz.HazardClass2
                        Else
                            txt = txt & "," & hz.HazardClass2
                        End If
                    End If
                    If Not IsNothing(hz.HazardClass3) Then
                        If IsNothing(txt) Then
                            txt = hz.HazardClass3
                        Else
                            txt = txt & "," & hz.HazardClass3
                        End If
                    End If
                    If Not IsNothing(hz.HazardClass4) Then
                        If IsNothing(txt) Then
                            txt = hz.HazardClass4
                        Else
                            txt = txt & "," & hz.HazardClass4
                        End If
                    End If
                    If Not IsNothing(hz.HazardClass5) Then
                        If IsNothing(txt) Then
                            txt = hz.HazardClass5
                        Else
                            txt = txt & "," & hz.HazardClass5
                        End If
                    End If
                    ' If all four classes are Nothing, txt is still Nothing when it is added.
                    Doc.Add(txt, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)

                    ' This prints the larger of the quantity and the balance. With qty 100 and
                    ' balance 40 it prints 100; with qty 50 and balance 80 it prints 80; when they
                    ' are equal it prints the balance.
                    If r.ir_balance < r.ir_qty Then
                        Doc.Add(FormatNumber(r.ir_qty, 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR)
                    Else
                        Doc.Add(FormatNumber(r.ir_balance, 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR)
                    End If
                Doc.Add(5)
                Next
            End If

            Doc.Add(15)
            Doc.Add(Pens.Gray, 25, 775)
            Doc.Add(5)

            Doc.Add("ITEM", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            Doc.Add("DESCRIPTION", fCN10b, Brushes.Black, 125, fCN10b.GetHeight, jL, False)
            Doc.Add("LOADED", fCN10b, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
            Doc.Add("BALANCE", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR)

            Doc.Add(5)
            Doc.Add(Pens.Gray, 25, 775)
            Doc.Add(5)

            Dim hi As HazardousItem
            ' The loop reuses r from the header, so after the loop r holds the last row rather
            ' than the first.
            For Each r In dt.Rows
                Doc.Add(r.ir_item, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                Doc.Add(r.ir_desc, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, False)
                Doc.Add(FormatNumber(r.ir_qty, 2), fCN10, Brushes.Black, 675, fCN10.GetHeight, jR, False)
                Doc.Add(FormatNumber(r.ir_balance, 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR)

                ' A fresh HazardousItem is built per row from the item code. Only items it marks
                ' Hazardous get their non-blank Hazard1 to Hazard3 lines, in the smaller fCN8 font
                ' under the description column.
                hi = New HazardousItem(r.ir_item)
                If hi.Hazardous Then
                    If hi.Hazard1 <> Nothing Then Doc.Add(hi.Hazard1, fCN8, Brushes.Black, 125, fCN8.GetHeight, jL)
                    If hi.Hazard2 <> Nothing Then Doc.Add(hi.Hazard2, fCN8, Brushes.Black, 125, fCN8.GetHeight, jL)
                    If hi.Hazard3 <> Nothing Then Doc.Add(hi.Hazard3, fCN8, Brushes.Black, 125, fCN8.GetHeight, jL)
                    Doc.Add(5)
                Else
                    Doc.Add(5)
                End If
            Next

            Doc.Add(Pens.Gray, 25, 775)
            Doc.Add(15)

            If My.Settings.EnergyEmergencyPhone <> Nothing Then
                Doc.Add("IN CASE OF AN EMERGENCY, CALL: " & My.Settings.EnergyEmergencyPhone, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL)
                Doc.Add(15)
            End If

            ' The 30-unit gap is added once, and only when at least one comment setting is
            ' non-blank.
            If My.Settings.EnergyBOLComment1 <> Nothing Or My.Settings.EnergyBOLComment2 <> Nothing Then Doc.Add(30)
            If My.Settings.EnergyBOLComment1 <> Nothing Then
                ' Comments use the same 25 and 750 pair as the centred title, but a fixed 60 in
                ' place of the font height.
                Doc.Add(My.Settings.EnergyBOLComment1, fCN10, Brushes.Black, 25, 750, 60, jL)
                Doc.Add(5)
            End If
            If My.Settings.EnergyBOLComment2 <> Nothing Then
                Doc.Add(My.Settings.EnergyBOLComment2, fCN10, Brushes.Black, 25, 750, 60, jL)
                Doc.Add(5)
            End If

            Doc.Add(30)
            Doc.Add("SIGNATURE: ____________________________________  DATE: ______________ ", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL)

            ' Output goes to PDF only when end-of-day saving is on, the report order includes
            ' Inventory, and the form was not opened from "main". Every other case takes the
            ' normal print path below.
            If (My.Settings.EODSaveRepots And My.Settings.EODReportOrder.Contains("Inventory") And _caller <> "main") Then
            ' The name joins "BILL OF LADING", the driver setting and today's date as yyyyMMdd,
            ' with " - " between each part.
            Dim formname As String = String.Format("{0} - {1} - {2}", "BILL OF LADING", My.Settings.EnergyDriver, Today.ToString("yyyyMMdd"))
                ' On an OS whose full name contains "Microsoft Windows 10", the name is handed to
                ' the Document through eodFileName and the last Print argument is True. Otherwise
                ' it goes through UpdatePrinterSettings and the last argument is False.
                If My.Computer.Info.OSFullName.Contains("Microsoft Windows 10") Then
                    Doc.eodFileName = formname
                    Doc.Print(My.Settings.EnergyPrintCopies, False, My.Settings.PDFPrinter, False, True)
                Else
                    UpdatePrinterSettings(formname)
                    ' The half-second pause sits between changing the printer settings and
                    ' printing, so keep these three calls in this order.
                    Thread.Sleep(500)
                    Doc.Print(My.Settings.EnergyPrintCopies, False, My.Settings.PDFPrinter, False, False)
                End If
            Else
                ' The normal path passes the copy count, the inverse of EnergyPrintDefault and no
                ' printer name.
                Doc.Print(My.Settings.EnergyPrintCopies, Not My.Settings.EnergyPrintDefault, Nothing)
            End If
        Catch ex As Exception
            ShowEx(ex)
        Finally
            ' The Finally block runs on success and after ShowEx alike, releasing the adapter and
            ' the table either way.
            Doc = Nothing
            s.Dispose()
            dt.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Every element is placed at an explicit y, which starts at 0 and is advanced by hand after
    ''' each line. Any line added or removed must adjust y, or later text will overlap it.
    ''' </summary>
    Private Sub PrintTIR(ByVal irdate As Date, ByVal tran As Integer)

        Dim Doc As Document
        Dim tp As New Printer
        Dim s As New dataTableAdapters.inventory_receivedTableAdapter
        Dim dH As New dataTableAdapters.item_hazardTableAdapter
        Dim hd As New data.item_hazardDataTable
        Dim dt As New data.inventory_receivedDataTable
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        Try

            ' The fill is the same as in PrintSIR, and an empty result throws at the first-row
            ' read below.
            s.Fill_Date_Tran(dt, irdate, tran)

            Doc = New Document
            ' t, 175, is the x used for every centred line; only the comments and signature use x
            ' 25 with left alignment.
            Dim t As Long = 175
            Dim y As Integer = 0

            With My.Settings
                ' Company lines advance y by 10, while the rest of the receipt uses 15.
                tp.AddText(.CoName, fCN8b, Brushes.Black, t, y, jC)
                y += 10
                If .CoLocation <> Nothing Then
                    tp.AddText(.CoLocation, fCN8b, Brushes.Black, t, y, jC)
                    y += 10
                End If
                If .CoAddress1 <> Nothing Then
                    tp.AddText(.CoAddress1, fCN8b, Brushes.Black, t, y, jC)
                    y += 10
                End If
                If .CoAddress2 <> Nothing Then
                    tp.AddText(.CoAddress2, fCN8b, Brushes.Black, t, y, jC)
                    y += 10
                End If
                If .CoCity <> Nothing Or .CoState <> Nothing Or .CoZip <> Nothing Then
                    tp.AddText(Trim(.CoCity & " " & .CoState & " " & .CoZip), fCN8b, Brushes.Black, t, y, jC)
                    y += 10
                End If
                If .CoPhone <> Nothing Then
                    tp.AddText(.CoPhone, fCN8b, Brushes.Black, t, y, jC)
                    y += 10
                End If
            End With

            ' Here the logo also needs the file to exist. It advances y by 90 rather than the 150
            ' passed to AddImage, and the fallback is a 15 gap.
            If My.Settings.LogoPath <> Nothing And System.IO.File.Exists(My.Settings.LogoPath) Then
                tp.AddImage(My.Settings.LogoPath, 85, y, 200, 150)
                y += 90
            Else
                y += 15
            End If

            Dim r As data.inventory_receivedRow

            ' The header is read from the first row only, as in PrintSIR.
            r = dt.Rows(0)

            tp.AddText("BILL OF LADING - LOADING INVOICE", fCN8b, Brushes.Black, t, y, jC)
            y += 15

            tp.AddText(r.ir_date.ToShortDateString & " " & Date.Now.ToShortTimeString, fCN8b, Brushes.Black, t, y, jC)
            y += 15

            If r.ir_invoice <> Nothing Then
                tp.AddText("Invoice - " & r.ir_invoice, fCN8b, Brushes.Black, t, y, jC)
                y += 15
            Else
                tp.AddText("Invoice - NA", fCN8b, Brushes.Black, t, y, jC)
                y += 15
            End If
            If r.ir_vendor <> Nothing Then
                ' Blank vendor and invoice values print "NA", using the same Nothing-equals-empty
                ' comparison as above.
                tp.AddText("Vendor- - " & r.ir_vendor, fCN8b, Brushes.Black, t, y, jC)
                y += 15
            Else
                tp.AddText("Vendor- - NA", fCN8b, Brushes.Black, t, y, jC)
                y += 15
            End If
            tp.AddText("Trans # " & r.ir_transaction, fCN8b, Brushes.Black, t, y, jC)
            y += 15
            tp.AddText("DRIVER - " & My.Settings.EnergyDriver, fCN8b, Brushes.Black, t, y, jC)
            y += 15
            tp.AddText("TRUCK - " & My.Settings.EnergyTruck, fCN8b, Brushes.Black, t, y, jC)
            y += 15

            ' The rule is drawn at the same y as the column caption that follows it.
            tp.AddLine(Pens.Gray, 25, y, 400, y)
            ' These three caption lines describe the per-row block below: item and description,
            ' then loaded and balance, then hazard class.
            tp.AddText("ITEM - DESCRIPTION", fCN8b, Brushes.Black, t, y, jC)
            y += 15
            tp.AddText("LOADED - BALANCE", fCN8b, Brushes.Black, t, y, jC)
            y += 15

            tp.AddText("HAZARDOUS MATERIALS CLASS", fCN8b, Brushes.Black, t, y, jC)
            y += 15
            tp.AddLine(Pens.Gray, 25, y, 400, y)

            y += 15

            Dim hi As HazardousItem
            For Each r In dt.Rows
                ' Each row prints at least two lines, then its hazard lines, the optional DOT
                ' lines and a trailing 15 gap.
                tp.AddText(r.ir_item & "-" & r.ir_desc, fCN8b, Brushes.Black, t, y, jC)
                y += 15

                tp.AddText(FormatNumber(r.ir_qty, 2) & " - " & FormatNumber(r.ir_balance, 2), fCN8b, Brushes.Black, t, y, jC)
                y += 15

                hi = New HazardousItem(r.ir_item)
                If hi.Hazardous Then
                    If hi.Hazard1 <> Nothing Then
                        tp.AddText(hi.Hazard1, fCN8b, Brushes.Black, t, y, jC)
                        y += 15
                    End If
                    If hi.Hazard2 <> Nothing Then
                        tp.AddText(hi.Hazard2, fCN8b, Brushes.Black, t, y, jC)
                        y += 15
                    End If
                    If hi.Hazard3 <> Nothing Then
                        tp.AddText(hi.Hazard3, fCN8b, Brushes.Black, t, y, jC)
                        y += 15
                    End If
                End If

                ' Unlike PrintSIR, the DOT class text is printed inside each item's block rather
                ' than in a separate table.
                If My.Settings.ExtraDOT Then
                    hi = New HazardousItem(r.ir_item)
                    tp.AddText(hi.HazardClassDesc, fCN8b, Brushes.Black, t, y, jC)
                    y += 15

                    Dim txt As String = Nothing
                    ' The joining is the same as in PrintSIR: "A", Nothing, "B", Nothing gives
                    ' "A,B", and txt stays Nothing when no class is set.
                    If Not IsNothing(hi.HazardClass2) Then
                        If IsNothing(txt) Then
                            txt = hi.HazardClass2
                        Else
                            txt = txt & "," & hi.HazardClass2
                        End If
                    End If
                    If Not IsNothing(hi.HazardClass3) Then
                        If IsNothing(txt) Then
                            txt = hi.HazardClass3
                        Else
                            txt = txt & "," & hi.HazardClass3
                        End If
                    End If
                    If Not IsNothing(hi.HazardClass4) Then
                        If IsNothing(txt) Then
                            txt = hi.HazardClass4
                        Else
                            txt = txt & "," & hi.HazardClass4
                        End If
                    End If
                    If Not IsNothing(hi.HazardClass5) Then
                        If IsNothing(txt) Then
                            txt = hi.HazardClass5
                        Else
                            txt = txt & "," & hi.HazardClass5
                        End If
                    End If
                    tp.AddText(txt, fCN8b, Brushes.Black, t, y, jC)
                    y += 15
                End If

                ' This extra 15 separates one item block from the next.
                y += 15
            Next

            tp.AddLine(Pens.Gray, 25, y, 400, y)
            y += 15

            If My.Settings.EnergyEmergencyPhone <> Nothing Then
                ' The emergency line is centred 15 units right of the other centred text.
                tp.AddText("IN CASE OF AN EMERGENCY, CALL: " & My.Settings.EnergyEmergencyPhone, fCN8b, Brushes.Black, t + 15, y, jC)
                y += 15
            End If

            ' The 30-unit gap appears only when at least one comment is set.
            If My.Settings.EnergyBOLComment1 <> Nothing Or My.Settings.EnergyBOLComment2 <> Nothing Then y += 30
            Dim txt1 As String
            If My.Settings.EnergyBOLComment1 <> Nothing Then

                txt1 = My.Settings.EnergyBOLComment1
                Dim x As String
                'split into lines of 54 chars while text is longer than 55 chars


                Do While txt1.Length > 55

                    ' Text is cut into 54-character pieces while more than 55 characters remain. A
                    ' 120-character comment prints as 54, 54 and 12 characters; a 55-character
                    ' comment prints whole on one line.
                    x = txt1.Substring(0, 54)
                    tp.AddText(x, fCN8b, Brushes.Black, 25, y, jL)

                    y += 15
                    txt1 = txt1.Substring(54)
                    ' This only writes the remaining text to the debug output and does not affect
                    ' the receipt.
                    Debug.Print(txt1)

                Loop

                tp.AddText(txt1, fCN8b, Brushes.Black, 25, y, jL)

                y += 15

            End If
            If My.Settings.EnergyBOLComment2 <> Nothing Then

                ' This is the same wrapping as for the first comment, and it continues at the y
                ' the first one left off.
                txt1 = My.Settings.EnergyBOLComment2
                Dim x As String

                'split into lines of 54 chars while text is longer than 55 chars
                Do While txt1.Length > 55

                    x = txt1.Substring(0, 54)
                    tp.AddText(x, fCN8b, Brushes.Black, 25, y, jL)

                    y += 15
                    txt1 = txt1.Substring(54)
                    Debug.Print(txt1)

                Loop

                tp.AddText(txt1, fCN8b, Brushes.Black, 25, y, jL)

                y += 15

            End If

            ' The 30-unit gap before the signature is always added.
            y += 30

            tp.AddText("SIGNATURE: ____________________________________ ", fCN8b, Brushes.Black, 25, y, jL)
            y += 15
            tp.AddText("DATE: ______________ ", fCN8b, Brushes.Black, 25, y, jL)

            ' The receipt goes only to the ThermalPrinter setting; unlike PrintSIR, there is no
            ' PDF branch.
            tp.Print(My.Settings.ThermalPrinter, 1)

        Catch ex As Exception
            ShowEx(ex)
        Finally
            Doc = Nothing
            ' The adapter and table are released whether printing succeeded or ShowEx reported an
            ' error.
            s.Dispose()
            dt.Dispose()
        End Try
    End Sub

End Class
