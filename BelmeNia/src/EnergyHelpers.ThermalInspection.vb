' Lays out and prints a one-page vehicle inspection report for one truck on one date. PrintTVIR
' fills a typed truck_inspection table through its table adapter, takes the first matching row,
' and adds text, an optional logo and rule lines to a Printer page while a running y offset moves
' down the page. Company details from My.Settings come first, then the row's header fields, a
' 37-item checklist, optional remarks and signature lines. The finished page goes either to the
' PDF printer for end-of-day saving or to the thermal printer.
Imports BelmeNia.EnergyHelpers
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Module EnergyHelpers
#Region "Energy Reports"
    ''' <summary>
    ''' Nothing is returned, so the caller learns of failure only through an exception. idate and
    ''' truck select the inspection row, and isEOD is one of three conditions that send the page to
    ''' the PDF printer instead of the thermal printer.
    ''' </summary>
    Public Sub PrintTVIR(idate As Date, truck As String, isEOD As Boolean)
        Dim mypage As New Printer()
        Dim tvir As New data.truck_inspectionDataTable
        Dim tvirtable As New BelmeNia.dataTableAdapters.truck_inspectionTableAdapter

        jC.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far
        ' Every failure inside this block is passed on to the caller: a non-numeric truck, no
        ' inspection row, or a printer error. In each case nothing is printed.
        Try
            ' cx is the horizontal position shared by all centred text below. y only grows, so
            ' each AddText must be followed by a y increase, or the next text lands at the same
            ' height.
            Dim cx As Long = 175
            ' The adapter fills tvir with the rows for this date and truck number.
            tvirtable.Fill_Date_Truck(tvir, idate, CInt(truck))
            ' Only the first row is printed, so if the query returns several inspections for the
            ' same date and truck, the rest are ignored.
            Dim truck_inspectionRow As data.truck_inspectionRow = tvir.Rows(0)
            Dim y As Integer = 0

            y = y + 10

            ' Each optional company line below is printed, and y advanced by 10, only when its
            ' setting is not empty, so missing details leave no blank gap in the header.
            Dim s = My.Settings
            mypage.AddText(My.Settings.CoName, fCN10b, Brushes.Black, 175, y, jC)
            y = y + 10
            If s.CoAddress1 <> vbNullString Then
                mypage.AddText(s.CoAddress1, fCN10b, Brushes.Black, 175, y, jC)
                y = y + 10
            End If
            If s.CoAddress2 <> vbNullString Then
                mypage.AddText(s.CoAddress2, fCN10b, Brushes.Black, 175, y, jC)
                y = y + 10
            End If
            If s.CoCity <> vbNullString Or s.CoState <> vbNullString Or s.CoZip <> vbNullString Then
                ' Trim strips spaces left by empty outer parts. With an empty city, state ST and
                ' zip 12345, the text becomes "ST 12345". An empty middle part still leaves two
                ' spaces between the others.
                mypage.AddText(Trim(s.CoCity + " " + s.CoState + " " + s.CoZip), fCN10b, Brushes.Black, 175, y, jC)
                y = y + 10
            End If
            If s.CoPhone <> vbNullString Then
                mypage.AddText(s.CoPhone, fCN10b, Brushes.Black, 175, y, jC)
                y = y + 10
            End If
            s = Nothing

            ' With a logo, AddImage gets a 200 by 150 box starting at the current y and the text
            ' resumes 90 units lower. Without one, only a 15-unit gap is left.
            If My.Settings.LogoPath <> vbNullString Then
                mypage.AddImage(My.Settings.LogoPath, 85, y, 200, 150)
                y = y + 90
            Else
                y = y + 15
            End If

            ' The header block uses 15-unit spacing. The extra 10 after the odometer line
            ' separates it from the gray rule.
            mypage.AddText("VEHICLE INSPECTION REPORT", fCN10b, Brushes.Black, cx, y, jC)
            y = y + 15
            mypage.AddText(truck_inspectionRow.ti_time, fCN10b, Brushes.Black, cx, y, jC)
            y = y + 15
            mypage.AddText("Truck:" + truck, fCN10b, Brushes.Black, cx, y, jC)
            y = y + 15
            mypage.AddText("Driver:" & truck_inspectionRow.ti_driver, fCN10b, Brushes.Black, cx, y, jC)
            y = y + 15
            mypage.AddText("Odometer:" & truck_inspectionRow.ti_odometer, fCN10b, Brushes.Black, cx, y, jC)
            y = y + 25
            mypage.AddLine(Pens.Gray, 25, y, 400, y)
            y = y + 15

            ' Each checklist entry prints its label with an "X - " prefix when its Boolean item
            ' field is True, and the bare label otherwise. Entries are taken in the order 01, 14,
            ' 27, 02, 15, 28 and so on, walking three number ranges side by side: 01 to 13, 14 to
            ' 26 and 27 to 37. Because the third range ends at 37, the last two rows are 12, 25
            ' and 13, 26, with no third entry.
            If truck_inspectionRow.ti_item01 Then
                mypage.AddText("X - Compressor & Lines", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Compressor & Lines", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item14 Then
                mypage.AddText("X - Front Axle", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Front Axle", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item27 Then
                mypage.AddText("X - Springs", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Springs", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item02 Then
                mypage.AddText("X - Battery & Connections", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Battery & Connections", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item15 Then
                mypage.AddText("X - Fuel Tanks", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Fuel Tanks", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item28 Then
                mypage.AddText("X - Steering", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Steering", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item03 Then
                mypage.AddText("X - Body, Cab & Doors", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Body, Cab, & Doors", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item16 Then
                mypage.AddText("X - Heater & Defroster", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Heater & Defroster", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item29 Then
                mypage.AddText("X - Tachograph", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Tachograph", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item04 Then
                mypage.AddText("X - Brake Accesories", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Brake Accessories", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item17 Then
                mypage.AddText("X - Horn", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Horn", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item30 Then
                mypage.AddText("X - Tanks", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Tanks", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item05 Then
                mypage.AddText("X - Brakes", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Brakes", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item18 Then
                mypage.AddText("X - Lights & Reflectors", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Lights & Reflectors", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item31 Then
                mypage.AddText("X - Tires", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Tires", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item06 Then
                mypage.AddText("X - Clutch", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Clutch", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item19 Then
                mypage.AddText("X - Gauges", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Gauges", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item32 Then
                mypage.AddText("X - Transmission", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Transmission", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item07 Then
                mypage.AddText("X - Drive Line", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Drive Line", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item20 Then
                mypage.AddText("X - Mirrors", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Mirrors", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item33 Then
                mypage.AddText("X - Unloading Hoses & Pumps", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Unloading Hoses & Pumps", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item08 Then
                mypage.AddText("X - Engine", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Engine", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item21 Then
                mypage.AddText("X - Mud Flaps", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Mud Flaps", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item34 Then
                mypage.AddText("X - Wheels, Rims, Lugs", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Wheels, Rims, & Lugs", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item09 Then
                mypage.AddText("X - Exhaust", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Exhaust", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item22 Then
                mypage.AddText("X - Oil Pressure", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Oil Pressure", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item35 Then
                mypage.AddText("X - Windows", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Windows", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item10 Then
                mypage.AddText("X - Fuel Leak", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Fuel Leak", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item23 Then
                mypage.AddText("X - Placards", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Placards", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item36 Then
                mypage.AddText("X - Windshield Wipers", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Windshield Wipers", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item11 Then
                mypage.AddText("X - Oil Leak", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Oil Leak", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item24 Then
                mypage.AddText("X - Radiator", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Radiator", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item37 Then
                mypage.AddText("X - Hose", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Hose", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item12 Then
                mypage.AddText("X - Coolant Leak", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Coolant Leak", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item25 Then
                mypage.AddText("X - Rear End & Axle Studs", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Rear End & Axle Studs", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item13 Then
                mypage.AddText("X - Fire Extinguisher", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Fire Extinguisher", fCN10b, Brushes.Black, cx, y, jC)
            End If

            y = y + 15
            If truck_inspectionRow.ti_item26 Then
                mypage.AddText("X - Safte Equipment", fCN10b, Brushes.Black, cx, y, jC)
            Else
                mypage.AddText("Safety Equipment", fCN10b, Brushes.Black, cx, y, jC)
            End If

            ' This increment closes the checklist. 37 steps of 15 units, 555 in all, separate the
            ' first item's line from the status lines below.
            y = y + 15
            ' The defects line prints when ti_defects is True, and the repairs line prints when
            ' ti_repairs is False. Each adds 15 to y only when it prints, so the remarks rule
            ' moves up when neither applies.
            If truck_inspectionRow.ti_defects Then
                mypage.AddText("No defects were reported.", fCN10b, Brushes.Black, cx, y, jC)
                y = y + 15
            End If
            If Not truck_inspectionRow.ti_repairs Then
                mypage.AddText("No repairs were made.", fCN10b, Brushes.Black, cx, y, jC)
                y = y + 15
            End If

            ' 35 more units of space come before a gray rule from x 10 to 400 that marks off the
            ' remarks area.
            y = y + 35
            mypage.AddLine(Pens.Gray, 10, y, 400, y)
            y = y + 20
            If truck_inspectionRow.ti_remarks <> vbNullString Then
                mypage.AddText("Remarks", fCN8b, Brushes.Black, cx, y, jC)
                y = y + 15
                Dim remarks As String = truck_inspectionRow.ti_remarks
                Dim reItem As String = Nothing
                ' Remarks are cut into 50-character pieces without regard to word boundaries, each
                ' on its own centred line. For example, 120 characters give two full lines of 50
                ' and a final line of 20. Exactly 100 characters give two full lines, and the loop
                ' then exits with an empty remainder that the call after the loop still adds.
                Do While remarks.Length >= 50
                    reItem = remarks.Substring(0, 50)
                    mypage.AddText(reItem, fCN8b, Brushes.Black, cx, y, jC)
                    y = y + 15
                    remarks = remarks.Remove(0, 50)
                Loop
                mypage.AddText(remarks, fCN8b, Brushes.Black, cx, y, jC)
            End If

            ' The signature area starts 50 units below the last remarks line, or below the rule
            ' when there are no remarks. Each label is drawn at the same y as its line, left
            ' aligned from its own x.
            y = y + 50
            mypage.AddLine(Pens.Black, 10, y, 250, y)
            mypage.AddText("Driver Signature", fCN8b, Brushes.Black, 65, y, jL)
            mypage.AddLine(Pens.Black, 300, y, 400, y)
            mypage.AddText("Date", fCN8b, Brushes.Black, 325, y, jL)


            ' All three conditions must hold to save through the PDF printer: the EODSaveRepots
            ' setting, "VehicleInspection" appearing in EODReportOrder, and the isEOD argument.
            ' Because And does not short-circuit, every part is evaluated even when isEOD is
            ' False.
            If My.Settings.EODSaveRepots = True And My.Settings.EODReportOrder.Contains("VehicleInspection") = True And isEOD Then
                ' The name joins the EnergyDriver setting with today's date as yyyyMMdd, so two
                ' end-of-day runs for the same driver on the same day produce the same name.
                Dim RepName As String = String.Format("Vehicle Inspection Report - {0} - {1}", My.Settings.EnergyDriver, Today.ToString("yyyyMMdd"))

                ' The OS is matched by substring in its full name. On Windows 10 or 11, the name
                ' reaches the page through eodFileName and the last Print argument is True. On any
                ' other OS, the name goes through UpdatePrinterSettings, followed by a half-second
                ' pause, and the last argument is False.
                If My.Computer.Info.OSFullName.Contains("Microsoft Windows 10") = True Or My.Computer.Info.OSFullName.Contains("Microsoft Windows 11") = True Then
                    mypage.eodFileName = RepName
                    ' Both PDF branches take the copy count from EnergyPrintCopies.
                    mypage.Print(My.Settings.PDFPrinter, My.Settings.EnergyPrintCopies, False, True)
                Else
                    UpdatePrinterSettings(RepName)
                    Threading.Thread.Sleep(500)
                    mypage.Print(My.Settings.PDFPrinter, My.Settings.EnergyPrintCopies, False, False)
                End If
            Else
                ' Outside end-of-day saving, exactly one copy goes to the thermal printer,
                ' whatever EnergyPrintCopies says.
                mypage.Print(My.Settings.ThermalPrinter, 1, False, False)
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub
#End Region
End Module
