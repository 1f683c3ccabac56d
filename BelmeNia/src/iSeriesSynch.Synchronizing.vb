Imports System.Data.OleDb
Imports System.Threading

Partial Public Class iSeriesSynch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends what waits on this computer to the iSeries: the settings file (where the host keeps
    ''' one), the shifts, the modified tanks, fuel calls, appliances and vehicle inspections, and
    ''' last the unsent tickets the radio buttons pick. The ticket upload goes last because it
    ''' enables the buttons again and leaves the count of tickets sent in the status line.
    ''' </summary>
    Public Sub uploadData()
        ' UploadSettings runs when either host setting is on. The other uploads run for every
        ' host, in this order.
        If My.Settings.AldeRiaVersion7 Or My.Settings.AgVV8 Then UploadSettings()
        UploadShiftData()
        UploadTanks()
        UploadCalls()
        UploadAppliances()
        UploadViReports()
        UploadTickets()
    End Sub

    ''' <summary>
    ''' Downloads what the boxes on the Download to PC tab name, one part after another on a thread
    ''' of its own, so the form keeps painting its status line. A forced synch counts as complete
    ''' once every part has run.
    ''' </summary>
    Private Sub synchFiles()
        ' These controls stay disabled until the worker's Finally block turns them back on, so a
        ' second download cannot start while one is running.
        ComboiSeries.Enabled = False
        ButtonDone.Enabled = False
        ButtonDownloadData.Enabled = False
        Dim thrd As New Thread(Sub()
                                   Try
                                       ' Each box adds its own group of downloads. The groups run
                                       ' in a fixed order, and every group runs in full unless an
                                       ' exception ends the whole thread.
                                       If CheckCustomers.Checked Then DownloadCustomers()
                                       If CheckItems.Checked Then
                                           DownloadItems()
                                           DownloadItemDefault()
                                           DownloadItemSource()
                                           DownloadPriceLevels()
                                           DownloadHazard()
                                           DownloadPPE()
                                       End If
                                       If CheckGeneral.Checked Then
                                           DownloadDisclaimers()
                                           DownloadMachines()
                                           DownloadOperators()
                                       End If
                                       If CheckEnergy.Checked Then
                                           DownloadTanks()
                                           DownloadRoutes()
                                       End If
                                       If CheckFuelCalls.Checked Then
                                           LabelStatusData.Text = "Downloading Fuel Calls..."
                                           ' Fuel calls are not downloaded by this form. A new
                                           ' BackgroundTransfer does it, so only the status text
                                           ' is set here.
                                           Dim bgtModule As New BackgroundTransfer
                                           bgtModule.DownloadFuelCalls()
                                       End If
                                       ' This line is reached only if no exception escaped the
                                       ' parts above. DownloadTanks catches and shows its own
                                       ' errors, so a failure inside it still lets this flag and
                                       ' "Download Complete" be set.
                                       forceSynchComplete = True
                                       LabelStatusData.Text = "Download Complete"
                                   Catch ex As Exception
                                       ShowEx(ex, False, Nothing)
                                   Finally
                                       ' Finally runs whether the parts finished or failed, so the
                                       ' progress bar is always reset and the controls always come
                                       ' back.
                                       ProgressData.Value = 0
                                       ComboiSeries.Enabled = True
                                       ButtonDone.Enabled = True
                                       ButtonDownloadData.Enabled = True
                                   End Try
                               End Sub)
        ' Start returns at once, so synchFiles returns before any download has finished. Code
        ' after the call cannot count on the data being there yet.
        thrd.Start()
    End Sub

    ''' <summary>
    ''' Runs today's end-of-day reports in the order EOD Report Selection keeps them
    ''' (EODReportOrder), each printed or saved as PDF as that selection says, and gives how many
    ''' were run. A report that fails is shown and the next one still runs.
    ''' </summary>
    Private Function endOfDayReporting() As Integer
        Dim reports As Integer = 0
        ' A Nothing setting becomes "", and "".Split gives one empty entry that matches no case,
        ' so the result is 0. Entries are not trimmed, so "Inventory, DailyRecap" runs only
        ' Inventory, because " DailyRecap" matches no case.
        For Each report In If(My.Settings.EODReportOrder, "").Split(","c)
            Try
                Select Case report
                    Case "Inventory"
                        ' The thermal layout is used only when a thermal printer is named and
                        ' noEodToThermal is off. With ThermalPrinter "" or noEodToThermal on, the
                        ' standard layout prints.
                        If My.Settings.ThermalPrinter <> "" And Not My.Settings.noEodToThermal Then
                            PrintTEOD(Today, True)
                        Else
                            PrintSEOD(Today, True)
                        End If
                    Case "InvoiceDetail"
                        PrintSDAR()
                    Case "DailyRecap"
                        PrintDailyRecap()
                    Case "DriverActivity"
                        PrintDriverActivityReport()
                    Case "VehicleInspection"
                        ' Two settings pick one of four routines. EnergyLoadEVIR with a thermal
                        ' printer uses PrintTVIER and without one PrintVIER. Without
                        ' EnergyLoadEVIR, a thermal printer uses PrintTVIR and otherwise PrintVIR.
                        If My.Settings.EnergyLoadEVIR Then
                            If My.Settings.ThermalPrinter <> "" Then PrintTVIER(Today, My.Settings.EnergyTruck, True) Else PrintVIER(Today, My.Settings.EnergyTruck, True)
                        ElseIf My.Settings.ThermalPrinter <> "" Then
                            PrintTVIR(Today, My.Settings.EnergyTruck, True)
                        Else
                            PrintVIR(Today, My.Settings.EnergyTruck, True)
                        End If
                    Case Else
                        ' Unknown names skip the increment below, so they are not counted as run.
                        Continue For
                End Select
                ' The count rises only when the print call returned without throwing. A report
                ' that failed in the Catch below is not counted.
                reports += 1
            Catch ex As Exception
                ShowEx(ex, False, Nothing)
            End Try
        Next
        Return reports
    End Function

    ''' <summary>
    ''' Copies the active tanks of U7CSTNK into tank_master: a tank held locally is updated in
    ''' place, others are added. The fields are those UploadTanks sends back, with the tank's site,
    ''' fuel and delivery data; dates come as yyyyMMdd numbers, 0 meaning none.
    ''' </summary>
    Private Sub DownloadTanks()
        Dim tank_masterAdapter As New dataTableAdapters.tank_masterTableAdapter
        Dim tank_masterTable As New data.tank_masterDataTable
        Dim tank_masterRow As data.tank_masterRow
        Dim dlgConn As New OleDbConnection
        Dim dlgCMD As New OleDbCommand
        Dim reader As OleDbDataReader

        Try
            LabelStatusData.Text = "Connecting..."
            dlgConn.ConnectionString = conn
            dlgConn.Open()
            dlgCMD.Connection = dlgConn
            LabelStatusData.Text = "Connection Established!"
            ProgressData.Value = 0

            ' With SynchClearFiles on, Fill loads an empty table and every host tank is added as
            ' new. With it off, local tanks missing from the host are kept.
            If My.Settings.SynchClearFiles Then tank_masterAdapter.DeleteAll()
            ' The whole table is loaded so Rows.Find can match host rows against the existing
            ' local ones.
            tank_masterAdapter.Fill(tank_masterTable)

            ' The count only sizes the progress bar and the status text. It uses the same WHERE as
            ' the SELECT below, and in SQL a null CTACT fails the <> test, so those rows are left
            ' out of both.
            dlgCMD.CommandText = "SELECT COUNT(CTCNO) FROM U7CSTNK WHERE CTACT <> 'I'"
            Dim theCount As Integer = CInt(dlgCMD.ExecuteScalar())
            LabelStatusData.Text = "Downloading " & theCount & " Tank Record(s)..."
            dlgCMD.CommandText = "SELECT * FROM U7CSTNK WHERE CTACT <> 'I'" & fetch
            reader = dlgCMD.ExecuteReader()
            ProgressData.Maximum = Math.Max(theCount - 1, 0)

            Do While reader.Read
                Dim addFlag As Boolean = False
                ' The key values are given as account then tank, which must match the order of the
                ' table's primary key columns.
                tank_masterRow = CType(tank_masterTable.Rows.Find(New Object() {reader("CTCNO"), reader("CTSEQ")}), data.tank_masterRow)
                If tank_masterRow Is Nothing Then
                    addFlag = True
                    tank_masterRow = tank_masterTable.Newtank_masterRow
                End If
                With tank_masterRow
                    .tm_account = reader("CTCNO")
                    .tm_tank = reader("CTSEQ")
                    ' Clearing the flag marks the row as matching the host. A local tank with
                    ' unsent changes is overwritten here, and Fill_Modified in UploadTanks no
                    ' longer returns it.
                    .tm_modified = 0
                    .tm_updated = DateTime.Now
                    .tm_desc = Trim(reader("CTTKDS"))
                    ' For example, tank 2 with description "  MAIN  " gets the lookup "2 MAIN".
                    .tm_lookup = String.Format("{0} {1}", reader("CTSEQ"), Trim(reader("CTTKDS")))
                    .tm_serial = Trim(reader("CTTKSR"))
                    .tm_address1 = Trim(reader("CTTAD1"))
                    .tm_address2 = Trim(reader("CTTAD2"))
                    .tm_city = Trim(reader("CTCITY"))
                    .tm_state = Trim(reader("CTST"))
                    ' Val reads only the leading number, so "12345-6789" is stored as 12345.
                    .tm_zip = Val(reader("CTZIP"))
                    .tm_fuel = Trim(reader("CTFUEL"))
                    .tm_fuse = Trim(reader("CTFUSE"))
                    .tm_dtyp = Trim(reader("CTDTYP"))
                    .tm_size = reader("CTTKSZ")
                    .tm_kfactor = reader("CTKFC")
                    .tm_full = reader("CTPCTF")
                    .tm_driver = reader("CTDRVR")
                    .tm_route = Trim(reader("CTROUT"))
                    ' This value is set through Item by column name, which takes the reader's
                    ' value as it comes, DBNull included.
                    .Item("tm_billthru") = reader("CTBCNO")
                    .tm_lat = reader("CTLAT")
                    .tm_long = reader("CTLONG")
                    .tm_comment1 = Trim(reader("CTCMT1"))
                    .tm_comment2 = Trim(reader("CTCMT2"))
                    .tm_comment3 = Trim(reader("CTCMT3"))
                    .tm_comment4 = Trim(reader("CTCMT4"))
                    .tm_ins1 = Trim(reader("CTINS1"))
                    .tm_ins2 = Trim(reader("CTINS2"))
                    .tm_ins3 = Trim(reader("CTINS3"))
                    .tm_ins4 = Trim(reader("CTINS4"))
                    .tm_ins5 = Trim(reader("CTINS5"))
                    .tm_meter = Trim(reader("CTMTR#"))
                    .tm_metercode = Trim(reader("CTMTCD"))
                    .tm_montior = Trim(reader("CTMON#"))
                    .tm_control = Trim(reader("CTCONT#"))
                    .tm_regserial1 = Trim(reader("CTREGC"))
                    .tm_regserial2 = Trim(reader("CTREG2"))
                    .tm_regserial3 = Trim(reader("CTREG3"))
                    .tm_regserial4 = Trim(reader("CTREG4"))
                    .tm_hpread = Trim(reader("CTHPR"))
                    .tm_lpread = Trim(reader("CTLPR"))
                    ' Only an exact "Y" gives True. "N", a blank or any other code gives False.
                    .tm_oktank = reader("CTTANK") = "Y"
                    .tm_okpaint = reader("CTPANT") = "Y"
                    .tm_okgauge = reader("CTGAUG") = "Y"
                    .tm_okfittings = reader("CTFITT") = "Y"
                    .tm_okpigtails = reader("CTPGTL") = "Y"
                    .tm_okrelief = reader("CTRVOK") = "Y"
                    .tm_okleaktest = reader("CTLTOK") = "Y"
                    .tm_okanode = reader("CTACOK") = "Y"
                    ' A host date of 0 leaves the field alone. For a tank already held locally,
                    ' the old date stays instead of being cleared.
                    If reader("CTDTLF") <> 0 Then .tm_lastfill = DecodeDate(reader("CTDTLF"))
                    If reader("CTDTNF") <> 0 Then .tm_nextfill = DecodeDate(reader("CTDTNF"))
                    If reader("CTDTLC") <> 0 Then .tm_gascheck = DecodeDate(reader("CTDTLC"))
                    If reader("CTFCDT") <> 0 Then .tm_datetank = DecodeDate(reader("CTFCDT"))
                    If reader("CTTPDT") <> 0 Then .tm_datepaint = DecodeDate(reader("CTTPDT"))
                    If reader("CTGCDT") <> 0 Then .tm_dategauge = DecodeDate(reader("CTGCDT"))
                    If reader("CTTOCD") <> 0 Then .tm_datefittings = DecodeDate(reader("CTTOCD"))
                    If reader("CTPCDT") <> 0 Then .tm_datepigtails = DecodeDate(reader("CTPCDT"))
                    If reader("CTDTRV") <> 0 Then .tm_daterelief = DecodeDate(reader("CTDTRV"))
                    If reader("CTLTDT") <> 0 Then .tm_dateleaktest = DecodeDate(reader("CTLTDT"))
                    If reader("CTACD") <> 0 Then .tm_dateanode = DecodeDate(reader("CTACD"))
                    If reader("CTDTRG") <> 0 Then .tm_regdate1 = DecodeDate(reader("CTDTRG"))
                    If reader("CTDTR2") <> 0 Then .tm_regdate2 = DecodeDate(reader("CTDTR2"))
                    If reader("CTDTR3") <> 0 Then .tm_regdate3 = DecodeDate(reader("CTDTR3"))
                    If reader("CTDTR4") <> 0 Then .tm_regdate4 = DecodeDate(reader("CTDTR4"))
                    If reader("CTHPDT") <> 0 Then .tm_hpdate = DecodeDate(reader("CTHPDT"))
                    If reader("CTLPDT") <> 0 Then .tm_lpdate = DecodeDate(reader("CTLPDT"))
                End With
                ' Only new rows need adding. Rows found by Find were changed in place and are
                ' already in the table.
                If addFlag Then tank_masterTable.Rows.Add(tank_masterRow)
                If ProgressData.Value < ProgressData.Maximum Then ProgressData.Value += 1
            Loop
            reader.Close()

            LabelStatusData.Text = "Saving Tanks..."
            ' One Update writes both the added and the changed rows. If an error comes before this
            ' line, nothing read from the host is saved, and with SynchClearFiles on, DeleteAll
            ' has already emptied the local table.
            tank_masterAdapter.Update(tank_masterTable)

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            tank_masterRow = Nothing
            ' The Finally block disposes all of these on both paths, whether the download finished
            ' or failed.
            tank_masterTable.Dispose()
            tank_masterAdapter.Dispose()
            reader = Nothing
            dlgCMD.Dispose()
            dlgConn.Dispose()
        End Try
    End Sub

End Class
