' Prints one truck's vehicle inspection report as plain text on a serial printer. PrintEVIR
' configures and opens the port from application settings, then loads the inspection row for the
' given date and truck through a typed table adapter. It writes a company header, the report
' details, every checked inspection item, any remarks and a signature line. Any exception ends
' printing silently, and the Finally block closes the port whenever it is open.
Imports BelmeNia.globals
Imports BelmeNia.calculations

Partial Module EnergyHelpers

    ''' <summary>
    ''' The truck argument goes through CInt for the query, so "12" works, but a non-numeric value
    ''' throws before any line is written.
    ''' </summary>
    Sub PrintEVIR(ByVal idate As Date, ByVal truck As String, ByVal isEOD As Boolean)
        ' Prints the vehicle inspection report
        Dim rs As Rs232 = Nothing
        Try
            rs = New Rs232
            Dim dtInspection As New data.truck_inspectionDataTable
            Dim inspectionAdapter As New dataTableAdapters.truck_inspectionTableAdapter
            Dim myInspection As data.truck_inspectionRow
            Dim sep As String

            ' Thirty-five dashes and a newline, written above and below the list of checked items.
            sep = String.Format("-----------------------------------{0}", vbNewLine)
            ' Baud rate and port come from settings, with 8 data bits, no parity and one stop bit,
            ' all assigned before Open is called.
            With rs
                .BaudRate = My.Settings.EpsonBaudRate
                .RxBufferThreshold = 512
                .Port = My.Settings.EpsonCommPort
                .DataBit = 8
                .Parity = Rs232.DataParity.Parity_None
                .StopBit = Rs232.DataStopBit.StopBit_1
                .Open()
            End With
            ' When the port does not open, no query runs, nothing is written and the method simply
            ' returns.
            If rs.IsOpen = True Then
                rs.Rts = True
                rs.Dtr = True
                ' get inspection data
                inspectionAdapter.Fill_Date_Truck(dtInspection, idate, CInt(truck))
                ' Only the first matching row is printed. With no row for that date and truck,
                ' Rows(0) throws and the empty Catch abandons the report with nothing written.
                myInspection = CType(dtInspection.Rows(0), data.truck_inspectionRow)
                ' print header
                rs.Write(My.Settings.CoName & vbNewLine)
                ' VB treats a String compared with Nothing as an empty string, so blank settings
                ' produce no line at all.
                If My.Settings.CoAddress1 <> Nothing Then rs.Write(My.Settings.CoAddress1 & vbNewLine)
                If My.Settings.CoAddress2 <> Nothing Then rs.Write(My.Settings.CoAddress2 & vbNewLine)
                ' Trim only strips the outer spaces. An empty city, state "TX" and empty zip gives
                ' "TX", but "Austin", no state and "78701" keeps a double space inside.
                If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then rs.Write(Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip) & vbNewLine)
                If My.Settings.CoPhone <> Nothing Then rs.Write(My.Settings.CoPhone & vbNewLine)
                rs.Write(vbNewLine)
                ' print report information
                rs.Write("VEHICLE INSPECTION REPORT" & vbNewLine)
                rs.Write(myInspection.ti_time & vbNewLine)
                rs.Write(String.Format("Truck:{0}{1}", truck, vbNewLine))
                rs.Write(String.Format("Driver:{0}{1}", myInspection.ti_driver, vbNewLine))
                rs.Write(String.Format("Odometer:{0}{1}", myInspection.ti_odometer, vbNewLine))
                rs.Write(sep)
                ' Items are written as 01, 14, 27, then 02, 15, 28, stepping by 13, so a
                ' three-column checklist prints row by row. The last row holds only items 13 and
                ' 26.
                If myInspection.ti_item01 = True Then rs.Write("Compressor & Lines " & vbNewLine)
                If myInspection.ti_item14 = True Then rs.Write("Front Axle " & vbNewLine)
                If myInspection.ti_item27 = True Then rs.Write("Springs " & vbNewLine)
                If myInspection.ti_item02 = True Then rs.Write("Battery & Connections " & vbNewLine)
                If myInspection.ti_item15 = True Then rs.Write("Fuel Tanks " & vbNewLine)
                If myInspection.ti_item28 = True Then rs.Write("Steering " & vbNewLine)
                If myInspection.ti_item03 = True Then rs.Write("Body, Cab & Doors " & vbNewLine)
                If myInspection.ti_item16 = True Then rs.Write("Heater & Defroster " & vbNewLine)
                If myInspection.ti_item29 = True Then rs.Write("Tachograph " & vbNewLine)
                If myInspection.ti_item04 = True Then rs.Write("Brake Accessories" & vbNewLine)
                If myInspection.ti_item17 = True Then rs.Write("Horn" & vbNewLine)
                If myInspection.ti_item30 = True Then rs.Write("Tanks" & vbNewLine)
                If myInspection.ti_item05 = True Then rs.Write("Brakes" & vbNewLine)
                If myInspection.ti_item18 = True Then rs.Write("Lights & Reflectors" & vbNewLine)
                If myInspection.ti_item31 = True Then rs.Write("Tires" & vbNewLine)
                If myInspection.ti_item06 = True Then rs.Write("Clutch" & vbNewLine)
                If myInspection.ti_item19 = True Then rs.Write("Gauges" & vbNewLine)
                If myInspection.ti_item32 = True Then rs.Write("Transmission" & vbNewLine)
                If myInspection.ti_item07 = True Then rs.Write("Drive Line" & vbNewLine)
                If myInspection.ti_item20 = True Then rs.Write("Mirrors" & vbNewLine)
                If myInspection.ti_item33 = True Then rs.Write("Unloading Hoses & Pumps" & vbNewLine)
                If myInspection.ti_item08 = True Then rs.Write("Engine" & vbNewLine)
                If myInspection.ti_item21 = True Then rs.Write("Mud Flaps" & vbNewLine)
                If myInspection.ti_item34 = True Then rs.Write("Wheels, Rims & Lugs" & vbNewLine)
                If myInspection.ti_item09 = True Then rs.Write("Exhaust" & vbNewLine)
                If myInspection.ti_item22 = True Then rs.Write("Oil Pressure" & vbNewLine)
                If myInspection.ti_item35 = True Then rs.Write("Windows" & vbNewLine)
                If myInspection.ti_item10 = True Then rs.Write("Fuel Leak" & vbNewLine)
                If myInspection.ti_item23 = True Then rs.Write("Placards" & vbNewLine)
                If myInspection.ti_item36 = True Then rs.Write("Windshield Wipers" & vbNewLine)
                If myInspection.ti_item11 = True Then rs.Write("Oil Leak" & vbNewLine)
                If myInspection.ti_item24 = True Then rs.Write("Radiator" & vbNewLine)
                If myInspection.ti_item37 = True Then rs.Write("Hose" & vbNewLine)
                If myInspection.ti_item12 = True Then rs.Write("Coolant Leak" & vbNewLine)
                If myInspection.ti_item25 = True Then rs.Write("Rear End & Axle Studs" & vbNewLine)
                If myInspection.ti_item13 = True Then rs.Write("Fire Extinguisher" & vbNewLine)
                If myInspection.ti_item26 = True Then rs.Write("Safety Equipment" & vbNewLine)
                If myInspection.ti_defects = True Then rs.Write("No defects were reported." & vbNewLine)
                If myInspection.ti_repairs = False Then rs.Write("No repairs were made." & vbNewLine)
                rs.Write(sep)
                ' Empty remarks also equal Nothing, so the Remarks heading appears only when there
                ' is text.
                If myInspection.ti_remarks <> Nothing Then
                    rs.Write(String.Format("Remarks:{0}", vbNewLine))
                    rs.Write(myInspection.ti_remarks & vbNewLine)
                End If
                ' The underline and caption are always printed last, leaving room for a
                ' handwritten signature.
                rs.Write("_____________________________" & vbNewLine)
                rs.Write("SIGNATURE" & vbNewLine)
            End If
        Catch ex As Exception
        Finally
            ' Runs after success or any caught exception. The IsOpen check skips Close for a port
            ' that never opened.
            If rs IsNot Nothing AndAlso rs.IsOpen Then rs.Close()
        End Try
    End Sub

End Module
