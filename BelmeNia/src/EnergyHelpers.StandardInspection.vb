' Builds a one-page vehicle inspection report from a single stored inspection row and sends it to
' a printer or, at end of day, to a PDF printer. PrintVIR fills a typed inspection table for one
' date and truck number and takes its first row. It then lays out the report through repeated
' Document.Add calls: company header and logo, title and time, truck details, a three-column
' checklist of 37 flags, defect and repair notes, remarks and a signature line. Three settings
' flags plus the isEOD argument decide which of three Print calls is used. The module-level
' alignment objects jL, jC and jR and the fonts fCN10 and fCN10b are shared by every call.
Imports System.Security.Policy
Imports BelmeNia.data
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Deployment.Application
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices.ComTypes
Imports Document = BelmeNia.Document

Partial Module EnergyHelpers

    ''' <summary>
    ''' Prints one vehicle inspection report for a truck and date, or saves it as a PDF at end of
    ''' day when the settings call for it. Exceptions raised inside stop the report and are passed on
    ''' to the caller.
    ''' </summary>
    Public Sub PrintVIR(ByVal idate As Date, ByVal truck As String, ByVal isEOD As Boolean)

        ' Each call builds its own Document, so nothing from an earlier report carries into this
        ' one.
        Dim doc As Document
        ' Typed table and adapter for the inspection rows. Fill_Date_Truck loads only the rows
        ' matching the date and truck number passed below.
        Dim vir As New data.truck_inspectionDataTable
        Dim adp_vir As New dataTableAdapters.truck_inspectionTableAdapter

        ' These alignments are set on each call because jL, jC and jR are module-level objects,
        ' and every text Add below passes one of them. Any other code in the module that changes
        ' them between calls does not affect this report.
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        ' Everything that can fail, from the conversion and query to printing, sits inside this
        ' block, so the rethrow below is the only exit on error.
        Try
            ' CInt(truck) throws InvalidCastException when truck is not numeric text, so the query
            ' never runs. On success the original truck string, not the converted number, is what
            ' prints on the Truck line.
            adp_vir.Fill_Date_Truck(vir, idate, CInt(truck))

            ' Only the first row filled for this date and truck is printed. With no match, Rows(0)
            ' throws IndexOutOfRangeException and the Catch passes it on with nothing printed or
            ' saved.
            Dim vr As truck_inspectionRow = vir.Rows(0)

            ' The report layout follows from here. The x values are the left offsets of each item,
            ' and the last argument is either True, presentationType.noMove or left off.
            doc = New Document
            ' The company name is always printed. Each of the lines below is printed only when its
            ' setting is not Nothing, and in VB an empty string also compares equal to Nothing, so
            ' blank settings are skipped.
            doc.Add(My.Settings.CoName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            If My.Settings.CoAddress1 <> Nothing Then doc.Add(My.Settings.CoAddress1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            If My.Settings.CoAddress2 <> Nothing Then doc.Add(My.Settings.CoAddress2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            ' Or, not OrElse, so all three settings are read, and the line is printed if any one
            ' is set. Trim removes only leading and trailing spaces. State "TX" alone gives "TX",
            ' while city "Austin" with no state and zip "78701" gives "Austin  78701" with two
            ' inner spaces.
            If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then
                doc.Add(Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            End If
            If My.Settings.CoPhone <> Nothing Then doc.Add(My.Settings.CoPhone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)

            doc.Add(15)

            If My.Settings.LogoPath <> Nothing Then
                ' The logo is added with fixed numeric arguments, so its placement does not depend
                ' on how many header lines were printed above it.
                doc.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)
            End If

            ' The title and time use the overload with both a start x and a width. Here 25 + 750 =
            ' 775 is the same right edge used by the gray rules drawn at 25 to 775.
            doc.Add("VEHICLE INSPECTION REPORT", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            ' A typed row property such as ti_time, with default null handling, throws
            ' StrongTypingException when the column holds DBNull. That exception also ends the
            ' report through the Catch.
            doc.Add(vr.ti_time, fCN10, Brushes.Black, 25, 750, fCN10.GetHeight, jC)

            doc.Add(15)

            ' Each detail line pairs a label at x 25, added with noMove, and a value at x 125,
            ' added with True. Keep that pairing when adding fields so labels and values line up.
            doc.Add("Truck:", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, presentationType.noMove)
            doc.Add(truck, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, True)

            doc.Add("Driver:", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, presentationType.noMove)
            doc.Add(vr.ti_driver, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, True)

            doc.Add("Odometer:", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, presentationType.noMove)
            ' The odometer value is passed straight from the row to the same Add overload as the
            ' other text values.
            doc.Add(vr.ti_odometer, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, True)

            doc.Add(15)
            ' Separates the vehicle details from the checklist with a gray rule the full 25 to 775
            ' width.
            doc.Add(Pens.Gray, 25, 775)
            doc.Add(5)

            ' The checklist runs in three columns: items 01 to 13 at x 50, 14 to 26 at x 300, and
            ' 27 to 37 at x 550. Each mark is placed 25 units left of its label. A true flag
            ' prints a bold "X" and switches the label to the bold font, and a false flag prints
            ' only the regular-weight label.
            If vr.ti_item01 Then
                doc.Add("X", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Compressor & Lines", fCN10b, Brushes.Black, 50, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Compressor & Lines", fCN10, Brushes.Black, 50, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item14 Then
                doc.Add("X", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Front Axle", fCN10b, Brushes.Black, 300, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Front Axle", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item27 Then
                doc.Add("X", fCN10b, Brushes.Black, 525, fCN10b.GetHeight, jL, presentationType.noMove)
                ' Third-column entries are the only ones in these rows added without noMove, and
                ' each row is then followed by doc.Add(10). A new right-most entry in a row should
                ' follow the same form as this one.
                doc.Add("Springs", fCN10b, Brushes.Black, 550, fCN10b.GetHeight, jL)
            Else
                doc.Add("Springs", fCN10, Brushes.Black, 550, fCN10.GetHeight, jL)
            End If
            ' Row spacing is a fixed 10 after each checklist row, not derived from the font
            ' height.
            doc.Add(10)

            If vr.ti_item02 Then
                doc.Add("X", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Battery & Connections", fCN10b, Brushes.Black, 50, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Battery & Connections", fCN10, Brushes.Black, 50, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item15 Then
                doc.Add("X", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Fuel Tanks", fCN10b, Brushes.Black, 300, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Fuel Tanks", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item28 Then
                doc.Add("X", fCN10b, Brushes.Black, 525, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Steering", fCN10b, Brushes.Black, 550, fCN10b.GetHeight, jL)
            Else
                doc.Add("Steering", fCN10, Brushes.Black, 550, fCN10.GetHeight, jL)
            End If
            doc.Add(10)

            If vr.ti_item03 Then
                doc.Add("X", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Body, Cab, & Doors", fCN10b, Brushes.Black, 50, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Body, Cab, & Doors", fCN10, Brushes.Black, 50, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item16 Then
                doc.Add("X", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Heater & Defroster", fCN10b, Brushes.Black, 300, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Heater & Defroster", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item29 Then
                doc.Add("X", fCN10b, Brushes.Black, 525, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Tachograph", fCN10b, Brushes.Black, 550, fCN10b.GetHeight, jL)
            Else
                doc.Add("Tachograph", fCN10, Brushes.Black, 550, fCN10.GetHeight, jL)
            End If
            doc.Add(10)

            If vr.ti_item04 Then
                doc.Add("X", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Brake Accessories", fCN10b, Brushes.Black, 50, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Brake Accessories", fCN10, Brushes.Black, 50, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item17 Then
                doc.Add("X", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Horn", fCN10b, Brushes.Black, 300, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Horn", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item30 Then
                doc.Add("X", fCN10b, Brushes.Black, 525, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Tanks", fCN10b, Brushes.Black, 550, fCN10b.GetHeight, jL)
            Else
                doc.Add("Tanks", fCN10, Brushes.Black, 550, fCN10.GetHeight, jL)
            End If
            doc.Add(10)

            If vr.ti_item05 Then
                doc.Add("X", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Brakes", fCN10b, Brushes.Black, 50, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Brakes", fCN10, Brushes.Black, 50, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item18 Then
                doc.Add("X", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Lights & Reflectors", fCN10b, Brushes.Black, 300, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Lights & Reflectors", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item31 Then
                doc.Add("X", fCN10b, Brushes.Black, 525, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Tires", fCN10b, Brushes.Black, 550, fCN10b.GetHeight, jL)
            Else
                doc.Add("Tires", fCN10, Brushes.Black, 550, fCN10.GetHeight, jL)
            End If
            doc.Add(10)

            If vr.ti_item06 Then
                doc.Add("X", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Clutch", fCN10b, Brushes.Black, 50, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Clutch", fCN10, Brushes.Black, 50, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item19 Then
                doc.Add("X", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Gauges", fCN10b, Brushes.Black, 300, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Gauges", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item32 Then
                doc.Add("X", fCN10b, Brushes.Black, 525, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Transmission", fCN10b, Brushes.Black, 550, fCN10b.GetHeight, jL)
            Else
                doc.Add("Transmission", fCN10, Brushes.Black, 550, fCN10.GetHeight, jL)
            End If
            doc.Add(10)

            If vr.ti_item07 Then
                doc.Add("X", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Drive Line", fCN10b, Brushes.Black, 50, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Drive Line", fCN10, Brushes.Black, 50, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item20 Then
                doc.Add("X", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Mirrors", fCN10b, Brushes.Black, 300, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Mirrors", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item33 Then
                doc.Add("X", fCN10b, Brushes.Black, 525, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Unloading Hoses & Pumps", fCN10b, Brushes.Black, 550, fCN10b.GetHeight, jL)
            Else
                doc.Add("Unloading Hoses & Pumps", fCN10, Brushes.Black, 550, fCN10.GetHeight, jL)
            End If
            doc.Add(10)

            If vr.ti_item08 Then
                doc.Add("X", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Engine", fCN10b, Brushes.Black, 50, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Engine", fCN10, Brushes.Black, 50, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item21 Then
                doc.Add("X", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Mud Flaps", fCN10b, Brushes.Black, 300, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Mud Flaps", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item34 Then
                doc.Add("X", fCN10b, Brushes.Black, 525, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Wheels, Rims, & Lugs", fCN10b, Brushes.Black, 550, fCN10b.GetHeight, jL)
            Else
                doc.Add("Wheels, Rims, & Lugs", fCN10, Brushes.Black, 550, fCN10.GetHeight, jL)
            End If
            doc.Add(10)

            If vr.ti_item09 Then
                doc.Add("X", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Exhaust", fCN10b, Brushes.Black, 50, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Exhaust", fCN10, Brushes.Black, 50, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item22 Then
                doc.Add("X", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Oil Pressure", fCN10b, Brushes.Black, 300, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Oil Pressure", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item35 Then
                doc.Add("X", fCN10b, Brushes.Black, 525, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Windows", fCN10b, Brushes.Black, 550, fCN10b.GetHeight, jL)
            Else
                doc.Add("Windows", fCN10, Brushes.Black, 550, fCN10.GetHeight, jL)
            End If
            doc.Add(10)

            If vr.ti_item10 Then
                doc.Add("X", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Fuel Leak", fCN10b, Brushes.Black, 50, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Fuel Leak", fCN10, Brushes.Black, 50, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item23 Then
                doc.Add("X", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Placards", fCN10b, Brushes.Black, 300, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Placards", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item36 Then
                doc.Add("X", fCN10b, Brushes.Black, 525, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Windshield Wipers", fCN10b, Brushes.Black, 550, fCN10b.GetHeight, jL)
            Else
                doc.Add("Windshield Wipers", fCN10, Brushes.Black, 550, fCN10.GetHeight, jL)
            End If
            doc.Add(10)

            If vr.ti_item11 Then
                doc.Add("X", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Oil Leak", fCN10b, Brushes.Black, 50, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Oil Leak", fCN10, Brushes.Black, 50, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item24 Then
                doc.Add("X", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Radiator", fCN10b, Brushes.Black, 300, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Radiator", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item37 Then
                doc.Add("X", fCN10b, Brushes.Black, 525, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Hose", fCN10b, Brushes.Black, 550, fCN10b.GetHeight, jL)
            Else
                doc.Add("Hose", fCN10, Brushes.Black, 550, fCN10.GetHeight, jL)
            End If
            doc.Add(10)

            If vr.ti_item12 Then
                doc.Add("X", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Coolant Leak", fCN10b, Brushes.Black, 50, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Coolant Leak", fCN10, Brushes.Black, 50, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item25 Then
                doc.Add("X", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jL, presentationType.noMove)
                ' From here the third column is empty, because items 27 to 37 give only 11 rows.
                ' In this row and the next, the second-column entry is the one added without
                ' noMove.
                doc.Add("Rear End & Axle Studs", fCN10b, Brushes.Black, 300, fCN10b.GetHeight, jL)
            Else
                doc.Add("Rear End & Axle Studs", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL)
            End If
            doc.Add(10)

            If vr.ti_item13 Then
                doc.Add("X", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Fire Extinguisher", fCN10b, Brushes.Black, 50, fCN10b.GetHeight, jL, presentationType.noMove)
            Else
                doc.Add("Fire Extinguisher", fCN10, Brushes.Black, 50, fCN10.GetHeight, jL, presentationType.noMove)
            End If
            If vr.ti_item26 Then
                doc.Add("X", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jL, presentationType.noMove)
                doc.Add("Safety Equipment", fCN10b, Brushes.Black, 300, fCN10b.GetHeight, jL)
            Else
                doc.Add("Safety Equipment", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL)
            End If
            ' Finishes the last two-column row with the same 10 of spacing as the three-column
            ' rows.
            doc.Add(10)

            ' The two notes test their flags with opposite senses. A true ti_defects prints the
            ' no-defects line, while ti_repairs must be false for the no-repairs line. Both, one
            ' or neither may appear, each followed by 5 of space.
            If vr.ti_defects Then
                doc.Add("No defects were reported.", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                doc.Add(5)
            End If
            If Not vr.ti_repairs Then
                doc.Add("No repairs were made.", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                doc.Add(5)
            End If

            ' A gray rule of the same 25 to 775 width closes the checklist section whether or not
            ' either note was printed.
            doc.Add(5)
            doc.Add(Pens.Gray, 25, 775)
            doc.Add(15)

            ' Remarks are skipped when the column is Nothing or an empty string. When present,
            ' they use the overload with a fixed height of 30 instead of a font height.
            If vr.ti_remarks <> Nothing Then
                doc.Add("Remarks", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                doc.Add(vr.ti_remarks, fCN10, Brushes.Black, 25, 775, 30, jL)
            End If
            ' The signature line is always printed, remarks or not.
            doc.Add(30)
            doc.Add("SIGNATURE: ____________________________________  DATE: ______________ ", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)


            ' And does not short-circuit, so all three settings and isEOD are evaluated every
            ' time. A call with isEOD False, or with either setting off, always takes the plain
            ' Print in the Else branch.
            If My.Settings.EODSaveRepots And My.Settings.EODReportOrder.Contains("VehicleInspection") And isEOD Then
                ' The file description is built from the EnergyDriver setting and Today, not from
                ' idate or the row's driver. A report for an earlier inspection date therefore
                ' carries the date it was printed, as an eight-digit year-month-day stamp.
                Dim desc = $"Vehicle Inspection Report - {My.Settings.EnergyDriver} - {Today.ToString("yyyyMMdd")}"
                ' This is a substring match on the OS name. Windows 10 and 11 print to the PDF printer that
                ' PDFPrinter names, which takes the file name from eodFileName.
                If My.Computer.Info.OSFullName.Contains("Microsoft Windows 10") Or My.Computer.Info.OSFullName.Contains("Microsoft Windows 11") Then
                    ' eodFileName is assigned before Print so that the Print call made with the
                    ' final True argument has the name available.
                    doc.eodFileName = desc
                    doc.Print(My.Settings.EnergyPrintCopies, False, My.Settings.PDFPrinter,, True)
                Else
                    ' On other systems the description goes into the printer settings first. The
                    ' half-second pause then sits between that update and the Print call, and the
                    ' two steps must stay in this order.
                    Call UpdatePrinterSettings(desc)
                    System.Threading.Thread.Sleep(500)
                    ' This branch passes the same copy count, False flag and printer name as the
                    ' Windows 10 or 11 branch, but without the last argument and without setting
                    ' eodFileName.
                    doc.Print(My.Settings.EnergyPrintCopies, False, My.Settings.PDFPrinter)
                End If
            Else
                ' The plain path passes only the copy count, leaving every other Print argument at
                ' its default.
                doc.Print(My.Settings.EnergyPrintCopies)
            End If

        Catch ex As Exception
            ' A bare Throw rethrows the same exception with its original stack trace. The caller
            ' sees the real failure point, whether that was the conversion, the empty row set, a
            ' null column or printing.
            Throw
        End Try

    End Sub

End Module
