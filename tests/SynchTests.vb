Imports BelmeNia

''' <summary>
''' The synchronisation jobs with the back office, on rows each test makes: the iSeries stand-in's
''' tables beside the programs (localhost.db), the local data.mdb, and stubs/Http for the iSeries
''' XML service, its status page and the Vertrax listing, started here on a free port over a folder
''' of this run's own that signs in DRIVER with the password SECRET.
''' </summary>
Public Class SynchTests
    Implements IDisposable

    ''' <summary>
    ''' Folder of the test assembly. The Http program is found two levels above it under stubs, and
    ''' localhost.db, agris.mdb, the export file and the xml folder all sit in it.
    ''' </summary>
    Private Shared ReadOnly AppDir As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' The process id in the name keeps two runs on one machine apart. The Http program serves this
    ''' folder, and the restore folders and the vertrax listing tree are also made under it, so the
    ''' unload handler removes them all in one delete.
    ''' </summary>
    Private Shared ReadOnly HttpFolder As String = Path.Combine(Path.GetTempPath, "synch-tests-" & Process.GetCurrentProcess.Id)
    Private Shared HttpUrl As String
    Private Shared HttpServer As Process
    ''' <summary>
    ''' Today as yyyyMMdd, the numeric date that MIDCOM, U7DIRPT and U7LPCALLS rows are written and
    ''' compared in. Local date columns read back as yyyy-MM-dd through Rows instead.
    ''' </summary>
    Private Shared ReadOnly Day As String = Today.ToString("yyyyMMdd")

    Shared Sub New()
        ' Runs once, before the first test. Binding port 0 lets the OS pick a free loopback port.
        ' The listener is stopped at once so the Http program can bind that same port itself.
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        HttpUrl = "http://127.0.0.1:" & port
        Directory.CreateDirectory(Path.Combine(HttpFolder, "uwebxml"))
        ' The single sign-in that UseTheXmlService and the Cache checks rely on. Any other
        ' password, as in the wrong-password test, is refused with a 401.
        File.WriteAllText(Path.Combine(HttpFolder, "uwebxml", "users"), "DRIVER SECRET" & vbLf)
        ' The arguments are the Http program's path, the port, the served folder and the iSeries
        ' database path. The three paths are quoted so a space in them survives.
        HttpServer = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}"" ""{3}""", Path.Combine(AppDir, "..", "..", "stubs", "Http", "bin", "Http.exe"), port, HttpFolder, Path.Combine(AppDir, "localhost.db"))) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        ' Both redirected streams are read asynchronously so the child's pipes keep draining. A
        ' redirected stream that nobody reads can fill and stall the server.
        HttpServer.BeginOutputReadLine()
        HttpServer.BeginErrorReadLine()
        ' Polls every 100 ms for up to 20 seconds until the port accepts connections. On timeout
        ' the loop just ends, and the first test that reaches HttpUrl fails instead of this
        ' constructor.
        Dim until = Date.Now.AddSeconds(20)
        Do Until Answers(port) OrElse Date.Now > until
            Threading.Thread.Sleep(100)
        Loop
        ' Runs once the test domain unloads, after every test. The server is killed before its
        ' folder is deleted.
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                            HttpServer.Kill()
                                                            Directory.Delete(HttpFolder, True)
                                                        End Sub
    End Sub

    Public Sub New()
        ' xUnit builds a new instance for each test, so this constructor runs before every test
        ' and Dispose after it. Db.Reset comes first so each test starts only from the rows it
        ' inserts.
        Db.Reset()
        ' Settings start at their defaults, whatever another run kept in the user settings file.
        For Each setting As Configuration.SettingsProperty In BelmeNia.My.MySettings.Default.Properties
            ' DefaultValue holds the default as text. The type's converter turns it into a typed
            ' value, using the invariant culture so numbers and booleans parse the same on any
            ' locale. Every property is covered, so a value such as agvv81, VertraxInvoice or a
            ' wrong password set by one test never reaches the next.
            BelmeNia.My.MySettings.Default(setting.Name) = ComponentModel.TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(CStr(setting.DefaultValue))
        Next
        ' The XML service settings are applied after the reset, since the reset would otherwise
        ' overwrite them.
        UseTheXmlService()
        With BelmeNia.My.MySettings.Default
            .iSeriesLib = "COADATA"
            ' The URL stops at selectedDate= so the program can append the date it asks for.
            ' Driver 7 and truck 12 match the driver in Ticket and Line, the truck in Inspection,
            ' and the WHERE TRUCK = 12 query.
            .VertraxDeliveriesURL = HttpUrl & "/SmartConnect/servlet/extern/getDeliveries?uoid=ACME&selectedDate="
            .EnergyDriver = "7"
            .EnergyTruck = "12"
        End With
        UI.AnswerMessages()
    End Sub

    ''' <summary>Points the settings at this run's XML service, signed in as DRIVER.</summary>
    Private Shared Sub UseTheXmlService()
        ' Shared so the screen tests can call it again after constructing InvoicingTests. The XML
        ' path, user and password then point at this run's server, whatever that constructor set.
        With BelmeNia.My.MySettings.Default
            .iSeriesUser = "DRIVER"
            .iSeriesPassword = "SECRET"
            .iseriesXMLPath = HttpUrl & "/uwebxml/UXMLREQ.PGM"
        End With
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are copied to a list first. Disposing a shown form removes it from
        ' Application.OpenForms, and changing that collection during the For Each would throw.
        ' This also closes windows a test left open, such as a lookup.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            f.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub UploadTodaysTicketsPutsTheirLinesIntoMidcom()
        ' Ticket 5001, dated today, has 120.50 of propane and 52.25 of service, so its header
        ' amount is 172.75. Ticket 4999, dated yesterday, is also marked modified. The upload's
        ' date filter must skip it, which the "0;1" check below confirms: 5001 is cleared and 4999
        ' is still 1.
        Ticket(5001, 1001, Today, 1, 120.5, 52.25)
        Ticket(4999, 1002, Today.AddDays(-1), 1, 80)
        Inspection(Today, heater:=True, tires:=True, hose:=True)
        Db.Execute(Db.ISeries(), "INSERT INTO U7CSTNK (CTCNO, CTSEQ, CTTKDS) VALUES (1001, 1, 'HOUSE TANK')")
        ' tm_modified = 1 marks the tank for upload. Its description, serial, first comment and
        ' next fill (2027-01-15, expected on the server as 20270115) must replace the server's
        ' 'HOUSE TANK' row for account 1001, tank 1.
        Db.Execute(Db.Local, "INSERT INTO tank_master (tm_account, tm_tank, tm_desc, tm_serial, tm_route, tm_lat, tm_long, tm_meter, tm_metercode, tm_montior, tm_control, tm_regserial1, tm_regserial2, tm_regserial3, tm_regserial4, " &
                   "tm_oktank, tm_okpaint, tm_okgauge, tm_okfittings, tm_okpigtails, tm_okrelief, tm_okleaktest, tm_okanode, tm_sTank, tm_sPaint, tm_sGauge, tm_sFittings, tm_sPigtails, tm_sRelief, tm_sLeak, tm_sAnode, " &
                   "tm_comment1, tm_comment2, tm_comment3, tm_comment4, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5, tm_kfactor, tm_hpread, tm_lpread, tm_nextfill, tm_modified) " &
                   "VALUES (1001, 1, 'HOUSE TANK NORTH', 'S-101', '12', 42.03, -93.62, '', '0', '', '', '', '', '', '', 1, 1, 1, 1, 1, 1, 1, 1, '', '', '', '', '', '', '', '', 'Dog in yard', '', '', '', '', '', '', '', '', 25, '', '', #2027-01-15#, 1)")
        Using f As New iSeriesSynch
            f.Show()
            UI.Pump()
            ' Uploads only tickets whose invoice date equals the picked date, here Today.
            f.RadioUploadDate.Checked = True
            f.DateTimeUpload.Value = Today
            f.ButtonUpload.PerformClick()
            Assert.Equal("Upload Complete - 1 ticket was saved to the iSeries", f.LabelStatusUp.Text)
            Assert.Equal("1", f.TextTickStat.Text)
        End Using
        Assert.Empty(UI.Messages)
        ' MIDCOM receives one row per detail line, with the amount negated: 120.5 goes up as
        ' -120.5 and 52.25 as -52.25, under the same invoice and today's numeric date.
        Assert.Equal("1001|5001|" & Day & "|1|LP|-120.5|Y;1001|5001|" & Day & "|2|SVC|-52.25|Y", ISeriesRows("SELECT XXCNO, XXINV, XXIVDT, XXSEQ, XXITEM, XXAMT, XXPAT FROM MIDCOM ORDER BY XXSEQ"))
        Assert.Equal("0;1", LocalRows("SELECT ih_modified FROM invoice_header ORDER BY ih_invoice DESC"))
        Assert.Equal("HOUSE TANK NORTH|S-101|Dog in yard|20270115|Y", ISeriesRows("SELECT CTTKDS, CTTKSR, CTCMT1, CTDTNF, CTTANK FROM U7CSTNK"))
        Assert.Equal("0", LocalRows("SELECT tm_modified FROM tank_master"))
        ' The inspection goes out with each item in its own column.
        Assert.Equal("Y|N|Y|N|Y", ISeriesRows("SELECT HEATER, HORN, TIRES, WIPERS, HOSE FROM U7DIRPT WHERE TRUCK = 12"))
        ' In the AgVV 8.1 layout a changed tank without a tank_master2 row goes up too.
        BelmeNia.My.MySettings.Default.agvv81 = True
        ' The tank is changed and marked again, then a fresh form uploads with no date picked. The
        ' check is that the agvv81 layout still sends the change.
        Db.Execute(Db.Local, "UPDATE tank_master SET tm_desc = 'HOUSE TANK SOUTH', tm_modified = 1")
        Using f As New iSeriesSynch
            f.Show()
            UI.Pump()
            f.ButtonUpload.PerformClick()
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("HOUSE TANK SOUTH", ISeriesRows("SELECT CTTKDS FROM U7CSTNK"))
    End Sub

    <Fact>
    Public Sub DownloadCustomersItemsAndTanksFillsTheLocalTables()
        ' Customer 1003 and tank sequence 2 carry 'I' in their active flag. The checks below
        ' expect neither to arrive locally, while account 0 does appear even though it is not on
        ' the server.
        For Each statement In {
            "INSERT INTO U4CSTMR (CSCNO, CSLKNM, CSCONM, CSFRNM, CSLSNM, CSAD1, CSCITY, CSSTAT, CSZIP, CSPHON, CSTMCD, CSACT) VALUES (1001, 'ANDERSON', 'ANDERSON FARMS', 'ERIK', 'ANDERSON', '12 Elm Rd', 'Ames', 'IA', '50010', '515-555-0101', '1', '')",
            "INSERT INTO U4CSTMR (CSCNO, CSLKNM, CSCONM, CSCITY, CSZIP, CSTMCD, CSACT) VALUES (1002, 'BERG', 'BERG DAIRY', 'Nevada', '50201', '1', '')",
            "INSERT INTO U4CSTMR (CSCNO, CSLKNM, CSCONM, CSZIP, CSTMCD, CSACT) VALUES (1003, 'CLOSED', 'CLOSED ACCOUNT', '50010', '1', 'I')",
            "INSERT INTO U4ITMMB2 (IMPROD, IMDESC, IMIMCD, IBPROD, IBLC, IBRETL, IBTXCD, IBUM) VALUES ('LP', 'PROPANE', 8, 'LP', 0, 1.899, 'ST', 'GAL')",
            "INSERT INTO U4ITMMB2 (IMPROD, IMDESC, IMIMCD, IBPROD, IBLC, IBRETL, IBTXCD, IBUM) VALUES ('SVC', 'SERVICE CALL', 9, 'SVC', 0, 85, '', 'EA')",
            "INSERT INTO U7CSTNK (CTCNO, CTSEQ, CTTKDS, CTTKSR, CTTAD1, CTCITY, CTST, CTZIP, CTTKSZ, CTKFC, CTDTNF, CTTANK, CTACT) VALUES (1001, 1, 'HOUSE TANK', 'S-100', '12 Elm Rd', 'Ames', 'IA', '50010', 500, 25, 20260115, 'Y', '')",
            "INSERT INTO U7CSTNK (CTCNO, CTSEQ, CTTKDS, CTACT) VALUES (1001, 2, 'OLD SHOP TANK', 'I')"}
            Db.Execute(Db.ISeries(), statement)
        Next
        Using f As New iSeriesSynch
            f.Show()
            UI.Pump()
            ' The data download runs on a thread of its own. WaitFor pumps until
            ' ButtonDownloadData is enabled again, which is taken as the end of the work.
            f.TabControl1.SelectedTab = f.TabPage2
            f.CheckCustomers.Checked = True
            f.CheckItems.Checked = True
            f.CheckEnergy.Checked = True
            f.ButtonDownloadData.PerformClick()
            WaitFor(Function() f.ButtonDownloadData.Enabled)
            Assert.Equal("Download Complete", f.LabelStatusData.Text)
        End Using
        Assert.Empty(UI.Messages)
        ' Each display value is the name followed by the number in brackets. The account 0 row
        ' carries the automatic new-account text.
        Assert.Equal("0|*** NEW ACCOUNT (AUTO) ***|;1001|ANDERSON (1001)|Ames;1002|BERG (1002)|Nevada", LocalRows("SELECT am_account, am_display, am_city FROM account_master ORDER BY am_account"))
        ' The expectations tie IMIMCD 8 (LP) to im_energy and 9 (SVC) to im_service.
        Assert.Equal("LP|PROPANE (LP)|1|;SVC|SERVICE CALL (SVC)||1", LocalRows("SELECT im_item, im_display, im_energy, im_service FROM item_master ORDER BY im_item"))
        Assert.Equal("LP|1.899;SVC|85", LocalRows("SELECT ib_item, ib_upr FROM item_balance ORDER BY ib_item"))
        ' The lookup value is the sequence plus the description. The numeric CTDTNF 20260115 reads
        ' back as the date 2026-01-15, and the tank is expected to be marked OK.
        Assert.Equal("1001|1|HOUSE TANK|1 HOUSE TANK|S-100|Ames|50010|500|2026-01-15|True", LocalRows("SELECT tm_account, tm_tank, tm_desc, tm_lookup, tm_serial, tm_city, tm_zip, tm_size, tm_nextfill, tm_oktank FROM tank_master"))
    End Sub

    <Fact>
    Public Sub DownloadDeliveryHistoryBringsTheDriversTicketsAndInspections()
        ' Three MIDCOM lines: two of invoice 5001 for driver 7 and one of invoice 6001 for driver
        ' 8. All share a percent-full of 0.8.
        For Each row In {({"5001", "1001", "1", "LP", "-120.50", "7"}), ({"5001", "1001", "2", "SVC", "-52.25", "7"}), ({"6001", "1002", "1", "LP", "-80", "8"})}
            Db.Execute(Db.ISeries(), "INSERT INTO MIDCOM (XXINV, XXCNO, XXIVDT, XXSEQ, XXITEM, XXAMT, XXU7DR, XXDESC, XXTRAN, XXTYPE, XXCTNO, XXDSCD, XXDUDT, XXTMCD, XXU7PC, XXLAT, XXLONG, XXPYTP, XXQTY, XXU7SQ, XXUPR, XXMS2, XXLC, XXPAT) " &
                       "VALUES (?, ?, ?, ?, ?, ?, ?, 'DELIVERY', '2', 'R', '0', '0', '0', '1', 0.8, 42.03, -93.62, '2', 100, 1, 1.205, 0, '1', 'Y')", row(0), row(1), Day, row(2), row(3), row(4), row(5))
        Next
        ' The only inspection row, for driver 7 and truck 12, dated today.
        Db.Execute(Db.ISeries(), "INSERT INTO U7DIRPT (DRIVER, TRUCK, ODOMETER, TIMESTAMP, DEFECTS, HEATER, HORN, HOSE, TIRES) VALUES (7, '12', 81234, ?, 'Y', 'N', 'Y', 'Y', 'N')", Day)
        Using f As New iSeriesSynch
            f.Show()
            UI.Pump()
            f.TabControl1.SelectedTab = f.TabPage3
            UI.Pump()
            ' With driver 7 picked, only invoice 5001 is expected. Its lines come back positive,
            ' 120.50 + 52.25 = 172.75 on the header with modified 0. The 0.8 percent becomes
            ' id_full 80.
            f.TextDriver.Text = "7"
            f.RadioDeliveryAll.Checked = True
            f.ButtonDownloadDeliveries.PerformClick()
            WaitFor(Function() f.LabelDeliveries.Text = "Download Complete")
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("5001|1001|" & Today.ToString("yyyy-MM-dd") & "|172.75|0", LocalRows("SELECT ih_invoice, ih_account, ih_invdate, ih_amount, ih_modified FROM invoice_header"))
        Assert.Equal("1|LP|120.5|80;2|SVC|52.25|80", LocalRows("SELECT id_seq, id_item, id_amt, id_full FROM invoice_detail ORDER BY id_seq"))
        ' Heater, horn, tires and hose come back each into its own item.
        Assert.Equal("12|True|False|True|False|True", LocalRows("SELECT ti_truck, ti_defects, ti_item16, ti_item17, ti_item31, ti_item37 FROM truck_inspection"))
    End Sub

    <Fact>
    Public Sub AgrisExportForADateWritesTheDaysInvoicesWithTheirTax()
        ' The lines come to 100 + 40 = 140. At the 5% ST rate below, the header tax is 7.00 and
        ' the line taxes are 5.00 and 2.00. Yesterday's ticket 4999 must not be exported.
        Ticket(5001, 1001, Today, 1, 100, 40)
        Ticket(4999, 1002, Today.AddDays(-1), 1, 80)
        Db.Execute(Db.Local, "INSERT INTO tax_codes (tc_code, tc_loc, tc_desc, tc_item, tc_rate, tc_type, tc_code0, tc_code1, tc_code2, tc_code3, tc_code4, tc_code5, tc_code6, tc_code7, tc_code8, tc_code9) VALUES ('ST', 1, 'STATE TAX', 'TAX', 5, 'A', '', '', '', '', '', '', '', '', '', '')")
        ' The export file is deleted right after it is read, so a later run never sees these
        ' records.
        Dim export = Path.Combine(AppDir, "agris-export.txt")
        Using f As New AgrisSynch
            f.Show()
            UI.Pump()
            f.RadioUploadDate.Checked = True
            f.DateTimeUpload.Value = Today
            f.TextFileExport.Text = export
            f.CheckMerge.Checked = True
            f.ButtonExport.PerformClick()
            ' Waits for both a status text and ButtonDone, since the export finishes off the
            ' screen's thread.
            WaitFor(Function() f.LabelStatusUp.Text <> "" AndAlso f.ButtonDone.Enabled)
            Assert.Equal("Upload Complete - 1 ticket was exported to " & export, f.LabelStatusUp.Text)
        End Using
        Assert.Empty(UI.Messages)
        Dim records = File.ReadAllLines(export)
        File.Delete(export)
        ' The header record carries this six-digit date twice.
        Dim yymmdd = Today.ToString("yyMMdd")
        Assert.Equal(3, records.Length)
        ' The invoice: number, account, dates, amount 140.00 and its 5% tax, 7.00.
        Assert.StartsWith("ACRI000050010001001   1" & yymmdd & yymmdd & Space(18) & "0000000140.00 000007.00", records(0))
        ' Its lines: item, quantity, unit price and amount, each with the line's own tax.
        Assert.StartsWith("ACRI1M0LP             C00000100.00000000001.000000000000100.00", records(1))
        Assert.Contains(" 000005.00", records(1))
        Assert.StartsWith("ACRI1M0SVC            C00000001.00000000040.000000000000040.00", records(2))
        Assert.Contains(" 000002.00", records(2))
        Assert.Equal("0;1", LocalRows("SELECT ih_modified FROM invoice_header ORDER BY ih_invoice DESC"))
    End Sub

    <Fact>
    Public Sub AgrisImportFromAnMdbFillsTheLocalTablesAndInvoicingOpensOnThem()
        ' Berg Dairy's zip has a four-digit suffix and is expected to land empty in am_zip.
        ' Contract 78 is flagged expired.
        ImportFromAgris(False,
            "CREATE TABLE FuelData ([Acct#] INT, FName TEXT, LName TEXT, Name TEXT, Address1 TEXT, Address2 TEXT, City TEXT, State TEXT, Zip TEXT)",
            "INSERT INTO FuelData VALUES (1001, 'ERIK', 'ANDERSON', 'ANDERSON FARMS', '12 Elm Rd', '', 'Ames', 'IA', '50010')",
            "INSERT INTO FuelData VALUES (1002, '', '', 'BERG DAIRY', '40 Oak St', '', 'Nevada', 'IA', '50201-1234')",
            "CREATE TABLE FuelCodesTrans (FuelCode TEXT, Fuel TEXT, TankCode BIT, Price TEXT)",
            "INSERT INTO FuelCodesTrans VALUES ('LP', 'PROPANE', 1, '1.899')",
            "CREATE TABLE LPPrice (PriceCode TEXT, Price DOUBLE)",
            "INSERT INTO LPPrice VALUES ('R1', 1.799)",
            "CREATE TABLE TankList01 ([DeliveryAcct#] INT, ID INT, PriceCode TEXT, DeliveryType TEXT, Size TEXT, [Serial#] TEXT, Latitude TEXT, Longitude TEXT, TankNo TEXT, Comments TEXT, SiteID TEXT, TankID TEXT, TaxCode TEXT)",
            "INSERT INTO TankList01 VALUES (1001, 1, 'R1', '1', '500', 'S-100', '42.03', '-93.62', 'HOUSE TANK', 'Gate code 1234', 'S1', 'T1', 'ST')",
            "CREATE TABLE tax_codes (tc_code TEXT, tc_code0 TEXT, tc_code1 TEXT, tc_code2 TEXT, tc_code3 TEXT, tc_code4 TEXT, tc_code5 TEXT, tc_code6 TEXT, tc_code7 TEXT, tc_code8 TEXT, tc_code9 TEXT, tc_desc TEXT, tc_item TEXT, tc_rate DOUBLE, tc_type TEXT)",
            "INSERT INTO tax_codes VALUES ('ST', '', '', '', '', '', '', '', '', '', '', 'STATE TAX', 'TAX', 5, 'A')",
            "CREATE TABLE Contracts ([Acct#] INT, ContractID INT, StartDate DATETIME, EndDate DATETIME, Quantity DOUBLE, QtyRemain DOUBLE, ContractType INT, Prepaid BIT, FuelType TEXT, Price DOUBLE, Deposit DOUBLE, Expired BIT)",
            "INSERT INTO Contracts VALUES (1001, 77, #2026-06-01#, #2027-05-31#, 1000, 640, 1, 1, 'LP', 1.599, 0, 0)",
            "INSERT INTO Contracts VALUES (1002, 78, #2025-06-01#, #2026-05-31#, 500, 0, 1, 0, 'LP', 1.699, 0, 1)")
        Assert.Empty(UI.Messages)
        Assert.Equal("1001|ANDERSON FARMS|50010;1002|BERG DAIRY|", LocalRows("SELECT am_account, am_display, am_zip FROM account_master ORDER BY am_account"))
        ' The item's price comes from FuelCodesTrans.Price. The price code's own 1.799 goes to
        ' price_codes.
        Assert.Equal("LP|PROPANE (LP)|1|1.899", LocalRows("SELECT im_item, im_display, im_energy, ib_upr FROM item_master, item_balance WHERE ib_item = im_item"))
        Assert.Equal("R1|1.799", LocalRows("SELECT pc_pricecode, pc_price FROM price_codes"))
        ' The lookup is assembled from SiteID, TankID, the serial and the price code: S1 - T1
        ' [S-100] (R1).
        Assert.Equal("1001|1|HOUSE TANK|S1 - T1 [S-100] (R1)|500|ST", LocalRows("SELECT tm_account, tm_tank, tm_desc, tm_lookup, tm_size, tm_taxcode FROM tank_master"))
        Assert.Equal("ST|0|5|A", LocalRows("SELECT tc_code, tc_loc, tc_rate, tc_type FROM tax_codes"))
        ' Only the contract that has not expired comes in.
        Assert.Equal("1001|77|PP|640", LocalRows("SELECT cm_account, cm_contract, cm_type, cm_balance FROM contract_master"))
        ' Delivery & Invoicing opens on the imported account and its tank.
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ' After an account is picked, the tank combo is expected to land on tank 1.
            PickTheFirstAccount(f)
            Assert.Equal(1, f.ComboTank.SelectedValue)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub AnAgrisContractOpensInDeliveryAndInvoicing()
        ' The accounts, tank and items of the invoicing tests; 1001's contract comes from Agris alone.
        Dim invoicing As New InvoicingTests()
        ' Contracts-only mode gets nothing but the Contracts table, so it must not need the
        ' others.
        ImportFromAgris(True,
            "CREATE TABLE Contracts ([Acct#] INT, ContractID INT, StartDate DATETIME, EndDate DATETIME, Quantity DOUBLE, QtyRemain DOUBLE, ContractType INT, Prepaid BIT, FuelType TEXT, Price DOUBLE, Deposit DOUBLE, Expired BIT)",
            "INSERT INTO Contracts VALUES (1001, 77, #2026-06-01#, #2027-05-31#, 1000, 640, 1, 1, 'LP', 1.599, 0, 0)")
        Assert.Equal("1001|77|PP", LocalRows("SELECT cm_account, cm_contract, cm_type FROM contract_master"))
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            PickTheFirstAccount(f)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub AnAgrisImportThatFailsKeepsTheLocalAccounts()
        ' A local account exists before the import, to show that it is left alone when the import
        ' fails.
        Db.Execute(Db.Local, "INSERT INTO account_master (am_account, am_display) VALUES (1001, 'ANDERSON (1001)')")
        ' The second customer has no account number, so the import stops at it.
        ImportFromAgris(False,
            "CREATE TABLE FuelData ([Acct#] INT, FName TEXT, LName TEXT, Name TEXT, Address1 TEXT, Address2 TEXT, City TEXT, State TEXT, Zip TEXT)",
            "INSERT INTO FuelData VALUES (1001, 'ERIK', 'ANDERSON', 'ANDERSON FARMS', '12 Elm Rd', '', 'Ames', 'IA', '50010')",
            "INSERT INTO FuelData VALUES (NULL, '', '', 'BERG DAIRY', '40 Oak St', '', 'Nevada', 'IA', '50201')")
        ' The failing import produces exactly one message.
        Assert.Single(UI.Messages)
        Assert.Equal("1001|ANDERSON (1001)", LocalRows("SELECT am_account, am_display FROM account_master"))
    End Sub

    ''' <summary>Imports an Agris mdb made of the statements, everything in it or its contracts only, on the import tab.</summary>
    Private Shared Sub ImportFromAgris(contractsOnly As Boolean, ParamArray statements As String())
        ' The mdb path is fixed. The zero-byte write replaces any file already at that path, and
        ' the file is deleted after the import.
        Dim mdb = Path.Combine(AppDir, "agris.mdb")
        File.WriteAllBytes(mdb, {})
        For Each statement In statements
            Db.Execute("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mdb & ";Persist Security Info=True", statement)
        Next
        Using f As New AgrisSynch
            f.Show()
            UI.Pump()
            f.TabControl1.SelectedTab = f.TabPage2
            UI.Pump()
            f.TextFileImport.Text = mdb
            ' Both radios are set so the chosen mode is explicit, whatever default the form starts
            ' with.
            f.RadioImportAll.Checked = Not contractsOnly
            f.RadioImportContract.Checked = contractsOnly
            f.ButtonImport.PerformClick()
            ' Stops either on completion or on the first message. A failing import therefore
            ' returns at once instead of after the 60-second timeout, leaving UI.Messages for the
            ' caller to check.
            WaitFor(Function() f.LabelStatusDown.Text = "Import Complete" OrElse UI.Messages.Count > 0)
        End Using
        File.Delete(mdb)
    End Sub

    <Fact>
    Public Sub BackUpTheTablesBeforeAnUpdateAndRestoreThem()
        ' The ticket is marked modified with a total of 140. The restore must bring back both the
        ' flag and the amount, not just the rows.
        Ticket(5001, 1001, Today, 1, 100, 40)
        Db.Execute(Db.Local, "INSERT INTO account_master (am_account, am_display, am_city, am_zip) VALUES (1001, 'ANDERSON (1001)', 'Ames', 50010)")
        Db.Execute(Db.Local, "INSERT INTO tank_master (tm_account, tm_tank, tm_desc, tm_nextfill) VALUES (1001, 1, 'HOUSE TANK', #2027-01-15#)")
        ' The backup is expected in the user's temp folder as one table.xml per table, and the
        ' restore reads it from there.
        Dim temp = My.Computer.FileSystem.SpecialDirectories.Temp
        Using f As New UpdateAvailable
            f.Show()
            UI.Pump()
            f.ButtonUpdate.PerformClick()
            UI.Pump()
        End Using
        ' The backup is made; the download then fails, as the program was not installed through ClickOnce.
        Assert.Equal(2, UI.Messages.Count)
        ' The first message is the update warning. The second, not checked here, comes from the
        ' failed download.
        Assert.Contains("It is normal for BelmeNia to appear to hang during the update process.", UI.Messages(0))
        For Each table In {"account_master", "invoice_header", "invoice_detail", "tank_master"}
            Assert.True(File.Exists(Path.Combine(temp, table & ".xml")), table)
        Next
        ' The update's new database starts empty, and the restore fills it from the backup.
        Db.Reset()
        ' The restore starts when the form is shown and hides the form when it is done. WaitFor
        ' pumps until then.
        Using f As New AutoRestore With {.ImportPath = temp}
            f.Show()
            WaitFor(Function() Not f.Visible)
        End Using
        Assert.Equal("1001|ANDERSON (1001)|Ames", LocalRows("SELECT am_account, am_display, am_city FROM account_master"))
        Assert.Equal("5001|1001|140|1", LocalRows("SELECT ih_invoice, ih_account, ih_amount, ih_modified FROM invoice_header"))
        Assert.Equal("1|LP;2|SVC", LocalRows("SELECT id_seq, id_item FROM invoice_detail ORDER BY id_seq"))
        Assert.Equal("1001|1|HOUSE TANK|2027-01-15", LocalRows("SELECT tm_account, tm_tank, tm_desc, tm_nextfill FROM tank_master"))
        ' The backup files are expected to be gone after a successful restore.
        Assert.False(File.Exists(Path.Combine(temp, "account_master.xml")))
    End Sub

    <Fact>
    Public Sub TheRestoreShowsItsStatusAndClosesOnTheWindowsThread()
        ' An empty folder gives nothing to restore, so the form only updates its status and
        ' closes.
        Dim folder = Directory.CreateDirectory(Path.Combine(HttpFolder, "restore")).FullName
        Dim offThread As Boolean
        Using f As New AutoRestore With {.ImportPath = folder}
            ' The Or accumulates, so once any status change or closing runs off the UI thread,
            ' offThread stays True.
            AddHandler f.LabelStatus.TextChanged, Sub() offThread = offThread Or f.InvokeRequired
            AddHandler f.FormClosing, Sub() offThread = offThread Or f.InvokeRequired
            f.Show()
            WaitFor(Function() Not f.Visible)
        End Using
        Assert.False(offThread)
    End Sub

    <Fact>
    Public Sub ARestoreThatFailsSaysSoAndKeepsTheTablesRows()
        Db.Execute(Db.Local, "INSERT INTO account_master (am_account, am_display) VALUES (1001, 'ANDERSON (1001)')")
        Dim folder = Directory.CreateDirectory(Path.Combine(HttpFolder, "restore-failed")).FullName
        ' XML cut off after the first value cannot be parsed, so the restore fails on this table.
        File.WriteAllText(Path.Combine(folder, "account_master.xml"), "<DocumentElement><account_master><am_account>1001")
        Using f As New AutoRestore With {.ImportPath = folder}
            f.Show()
            WaitFor(Function() Not f.Visible)
        End Using
        Assert.Single(UI.Messages)
        ' The row inserted before the failed restore is still there.
        Assert.Equal("1001|ANDERSON (1001)", LocalRows("SELECT am_account, am_display FROM account_master"))
    End Sub

    <Fact>
    Public Sub SendTransactionsPostsTheTicketsAndClosesOrReturnsTheCalls()
        Ticket(5001, 1001, Today, 1, 100, 40)
        ' Ticket 4999 has modified 0, so it must not be sent. Only 5001's two lines are expected
        ' in MIDCOM.
        Ticket(4999, 1002, Today.AddDays(-1), 0, 80)
        For Each c In {({1001, 1, 2230}), ({1002, 1, 2245})}
            ' Each call also gets a tank row with CTTICK 'N'. The send is expected to set it to
            ' 'Y' for both calls.
            Db.Execute(Db.ISeries(), "INSERT INTO U7LPCALLS (LPCNO, LPSEQ, LPDATE, LPTIME, LPSTATUS, LPNAME) VALUES (?, ?, ?, ?, 1, 'CALL')", c(0), c(1), Day, c(2))
            Db.Execute(Db.ISeries(), "INSERT INTO U7CSTNK (CTCNO, CTSEQ, CTTICK) VALUES (?, ?, 'N')", c(0), c(1))
        Next
        ' One call was delivered and closes; on the other the driver sends a comment back.
        Db.Execute(Db.Local, "INSERT INTO fuel_calls (fc_account, fc_tank, fc_date, fc_time, fc_status, fc_closingInfo, fc_commentBack, fc_cuser, fc_closingDate, fc_invoiceNumber, fc_modified) VALUES (1001, 1, ?, 2230, 7, 'Filled 100 gal', '', 'DRIVER7', ?, 5001, 1)", CInt(Day), CInt(Day))
        Db.Execute(Db.Local, "INSERT INTO fuel_calls (fc_account, fc_tank, fc_date, fc_time, fc_status, fc_closingInfo, fc_commentBack, fc_cuser, fc_closingDate, fc_invoiceNumber, fc_modified) VALUES (1002, 1, ?, 2245, 3, '', 'Gate locked, call first', 'DRIVER7', 0, 0, 1)", CInt(Day))
        Dim transfer As New BackgroundTransfer
        ' SendTransactions runs on the test thread, so its results can be checked without pumping.
        transfer.SendTransactions()
        Assert.Empty(UI.Messages)
        Assert.Equal("1001|5001|" & Day & "|1|LP|-100;1001|5001|" & Day & "|2|SVC|-40", ISeriesRows("SELECT XXCNO, XXINV, XXIVDT, XXSEQ, XXITEM, XXAMT FROM MIDCOM ORDER BY XXSEQ"))
        Assert.Equal("0;0", LocalRows("SELECT ih_modified FROM invoice_header"))
        Assert.Equal("1001|7|Filled 100 gal||5001;1002|-2||Gate locked, call first|0", ISeriesRows("SELECT LPCNO, LPSTATUS, LPCCMT3, LPCMMN2, LPINV FROM U7LPCALLS ORDER BY LPCNO"))
        Assert.Equal("Y;Y", ISeriesRows("SELECT CTTICK FROM U7CSTNK"))
        Assert.Equal("0;0", LocalRows("SELECT fc_modified FROM fuel_calls"))
        ' One count per fuel call sent: 2.
        Assert.Equal(2, transfer.callCount)
    End Sub

    ''' <summary>The screen's account lookup, answered with its first account.</summary>
    Private Shared Sub PickTheFirstAccount(f As xRemoteInvoicing)
        ' A Forms timer ticks on the UI thread and is started before the click. It can therefore
        ' answer the LookupAccount window while ButtonLookupAccount's click is still running. It
        ' stops itself on the first tick that finds the window visible.
        Dim poll As New Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  Dim d = Application.OpenForms.OfType(Of LookupAccount).FirstOrDefault
                                  If d IsNot Nothing AndAlso d.Visible Then
                                      poll.Stop()
                                      ' Picks the lookup's first row, so the account chosen
                                      ' depends on the grid's order.
                                      d.DataGridAccounts.Rows(0).Selected = True
                                      d.ButtonSelect.PerformClick()
                                  End If
                              End Sub
        poll.Start()
        f.ButtonLookupAccount.PerformClick()
        UI.Pump()
    End Sub

    <Fact>
    Public Sub ATicketCompletedOnTheScreenIsSent()
        ' The accounts, items, tax and codes of the invoicing tests, and this run's XML service.
        Dim invoicing As New InvoicingTests()
        UseTheXmlService()
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            PickTheFirstAccount(f)
            ' Two OIL at the shared test data's price are expected to come to 12. The send sends
            ' it as -12, with a tax line of -0.6, which is 5% of 12.
            f.ComboTranCode.SelectedValue = 1
            f.ComboPayType.SelectedValue = "1"
            f.ComboItem.SelectedValue = "OIL"
            UI.Pump()
            f.TextQTY.Text = "2"
            f.ButtonAdd.PerformClick()
            UI.Pump()
            f.ButtonComplete.PerformClick()
            UI.Pump()
        End Using
        ' Completing the ticket on the screen sends nothing. The lines reach MIDCOM only through
        ' SendTransactions.
        Assert.Equal("", ISeriesRows("SELECT XXINV FROM MIDCOM"))
        Dim transfer As New BackgroundTransfer
        transfer.SendTransactions()
        Assert.Empty(UI.Messages)
        ' The item line and its tax line, which the screen leaves without a tax code, GL location or bill-to.
        Assert.Equal("1001|1001|" & Day & "|1|OIL|-12|ST;1001|1001|" & Day & "|2|STAX|-0.6|", ISeriesRows("SELECT XXCNO, XXINV, XXIVDT, XXSEQ, XXITEM, XXAMT, XXTXCD FROM MIDCOM ORDER BY XXSEQ"))
        Assert.Equal("0", LocalRows("SELECT ih_modified FROM invoice_header"))
    End Sub

    <Fact>
    Public Sub ATankCheckMadeOnTheScreenIsSent()
        Dim invoicing As New InvoicingTests()
        UseTheXmlService()
        BelmeNia.My.MySettings.Default.agvv81 = True
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            PickTheFirstAccount(f)
            f.ComboTranCode.SelectedValue = 1
            f.TabControl2.SelectedTab = f.UpdatePercentFull
            UI.Pump()
            f.ComboPfullAcct.SelectedValue = 1001
            f.ComboPfullTank.SelectedValue = 1
            ' 60 percent is expected to go up as XXU7PC 0.6 on a type T line.
            f.TextPfullPercent.Text = "60"
            f.ButtonUpdatePercentFull.PerformClick()
            UI.Pump()
        End Using
        Assert.Equal("T", LocalRows("SELECT id_trantype FROM invoice_detail"))
        Assert.Equal("", ISeriesRows("SELECT XXINV FROM MIDCOM"))
        Dim transfer As New BackgroundTransfer
        transfer.SendTransactions()
        Assert.Empty(UI.Messages)
        ' The check's one line: its tank and percent full, with no item, pay type or amount.
        Assert.Equal("1001|1001|" & Day & "|1|T|1|0.6|||0", ISeriesRows("SELECT XXCNO, XXINV, XXIVDT, XXSEQ, XXTYPE, XXU7SQ, XXU7PC, XXITEM, XXPYTP, XXAMT FROM MIDCOM"))
        Assert.Equal("0", LocalRows("SELECT ih_modified FROM invoice_header"))
    End Sub

    <Fact>
    Public Sub AWrongISeriesPasswordGivesTheProgramsMessage()
        Ticket(5001, 1001, Today, 1, 100)
        ' The setting's password is wrong, while each Cache object below gets its own credentials:
        ' the first is refused and the second connects.
        BelmeNia.My.MySettings.Default.iSeriesPassword = "WRONG"
        Dim status As New Cache(BelmeNia.My.MySettings.Default.iseriesXMLPath, "DRIVER", "WRONG")
        Assert.False(status.CanConnect())
        Assert.Equal("Invalid Username or Password", status.ConnectionError)
        Assert.True(New Cache(BelmeNia.My.MySettings.Default.iseriesXMLPath, "DRIVER", "SECRET").CanConnect())
        ' The tickets wait for the next transfer.
        Dim transfer As New BackgroundTransfer
        transfer.SendTransactions()
        UI.Pump()
        ' The 401 surfaces as this single message. The ticket keeps modified 1 and MIDCOM stays
        ' empty, so the next transfer sends it again.
        Assert.Equal({"BelmeNia: The remote server returned an error: (401) Unauthorized."}, UI.Messages)
        Assert.Equal("1", LocalRows("SELECT ih_modified FROM invoice_header"))
        Assert.Equal("", ISeriesRows("SELECT XXINV FROM MIDCOM"))
    End Sub

    <Fact>
    Public Sub DownloadFuelCallsBringsTheOpenCallsIntoFuelCallsAndAClosedOneGoesBack()
        ' Each entry gives the account, tank sequence, time, status and tank bill-to. Call 1002 is
        ' closed (status 7). Call 1003's tank has bill-to 0.
        For Each c In {({1001, 1, 2230, 1, 1001}), ({1002, 1, 2245, 7, 1001}), ({1003, 1, 2300, 1, 0})}
            Db.Execute(Db.ISeries(), "INSERT INTO U7LPCALLS (LPCNO, LPSEQ, LPDATE, LPTIME, LPSTATUS, LPNAME, LPFUEL, LPDAD1, LPDCITY, LPDSTATE, LPLAT, LPLONG, LPQTY, LPCDATE, LPRDATE, LPSDATE, LPLTDD, LPDRVR, LPSTRUCK, LPOUSR, LPUPR) " &
                       "VALUES (?, ?, ?, ?, ?, 'ANDERSON FARMS', 'P', '12 Elm Rd', 'Ames', 'IA', 42.03, -93.62, 150, ?, ?, ?, 20261101, 7, 12, 'DISPATCH', 1.899)", c(0), c(1), Day, c(2), c(3), Day, Day, Day)
            ' The tank rows give each call its route sequence of 3 and its bill-to account.
            Db.Execute(Db.ISeries(), "INSERT INTO U7CSTNK (CTCNO, CTSEQ, CTRTSQ, CTBCNO) VALUES (?, ?, 3, ?)", c(0), c(1), c(4))
        Next
        ' Only account 1001 exists locally. The 1001 call's bill-to shows its display value, while
        ' 1003's bill-to of 0 matches nothing, so fc_billTo stays empty.
        Db.Execute(Db.Local, "INSERT INTO account_master (am_account, am_display) VALUES (1001, 'ANDERSON (1001)')")
        Dim transfer As New BackgroundTransfer
        transfer.DownloadFuelCalls()
        Assert.Empty(UI.Messages)
        ' Only the open calls come down, the one whose tank has no bill-to with none; the closed one stays on the server.
        Assert.Equal("1001|1|" & Day & "|2230|1|ANDERSON FARMS|Ames|150|7|3|ANDERSON (1001);1003|1|" & Day & "|2300|1|ANDERSON FARMS|Ames|150|7|3|", LocalRows("SELECT fc_account, fc_tank, fc_date, fc_time, fc_status, fc_name, fc_city, fc_quantity, fc_driver, fc_routeSeq, fc_billTo FROM fuel_calls ORDER BY fc_account"))
        Assert.NotEqual("", BelmeNia.My.MySettings.Default.lastCallSynch)
        ' The driver marks 1001's call delivered, and the next transfer closes it on the server.
        Using f As New Deliveries
            f.Show()
            UI.Pump()
            ' Row 0 is expected to be 1001's call, as the final check shows its status changing.
            f.DataGridCalls.Rows(0).Selected = True
            f.ButtonDelivered.PerformClick()
        End Using
        transfer.SendTransactions()
        Assert.Empty(UI.Messages)
        ' The delivered call is expected to have status 7 and a closing comment naming driver 7
        ' and the time. Call 1003 stays at status 1 with an empty comment.
        Assert.Matches("^7\|Driver 7 Marked as Delivered on .+;1\|$", ISeriesRows("SELECT LPSTATUS, LPCCMT3 FROM U7LPCALLS WHERE LPCNO <> 1002 ORDER BY LPCNO"))
    End Sub

    <Fact>
    Public Sub AVertraxImportMakesTicketsOfTheDaysDeliveriesThatAreSent()
        ' Yesterday is used, so the report date the form asks for differs from Today.
        Dim day = Today.AddDays(-1)
        ' The listing is written into the folder the Http program serves: vertrax, then the uoid
        ' given in the deliveries URL, then the date as yyyyMMdd.
        Dim listing = Path.Combine(HttpFolder, "vertrax", "ACME", day.ToString("yyyyMMdd") & ".xml")
        Directory.CreateDirectory(Path.GetDirectoryName(listing))
        ' Two tickets: 9001 of the day, and 9002, which ended the day before.
        Dim haz = "<DELIVERY_MISC_CHARGE1PC>HAZ</DELIVERY_MISC_CHARGE1PC><DELIVERY_MISC_CHARGE1NET>5</DELIVERY_MISC_CHARGE1NET><DELIVERY_MISC_CHARGE1Total>5</DELIVERY_MISC_CHARGE1Total>"
        ' 150.5 gallons × 2.399 = 361.0495, which rounds to the 361.05 expected on the LP line.
        ' Adding the 5.00 HAZ charge gives DELIVERY_TOTAL 366.05, the header amount.
        Dim delivery = Function(ticket As Integer, ended As Date, misc As String) "<DELIVERY><TICKET_ID>" & ticket & "</TICKET_ID><ACCOUNT_ID>1001</ACCOUNT_ID><BRANCH>1</BRANCH><LOCATION_ID>1</LOCATION_ID>" &
                          "<DRIVER_HOST_ID>7</DRIVER_HOST_ID><TRUCK_HOST_ID>TRK12</TRUCK_HOST_ID><PRODUCT_HOST_ID>LP</PRODUCT_HOST_ID><NET_GALLONS>150.5</NET_GALLONS>" &
                          "<PRICE_USED>2.399</PRICE_USED><SALES_TAX>0</SALES_TAX><DELIVERY_TOTAL>366.05</DELIVERY_TOTAL><DISCOUNT_CODE>0</DISCOUNT_CODE><PERCENTAFTER>80</PERCENTAFTER>" &
                          "<DELIVERY_END_DATETIME>" & ended.ToString("yyyy-MM-dd") & "T10:15:00</DELIVERY_END_DATETIME>" & misc & "</DELIVERY>"
        File.WriteAllText(listing, "<DELIVERIES>" & delivery(9001, day, haz) & delivery(9002, day.AddDays(-1), haz) & "</DELIVERIES>")
        Directory.CreateDirectory(Path.Combine(AppDir, "xml"))
        Db.Execute(Db.Local, "INSERT INTO account_master (am_account, am_display) VALUES (1001, 'ANDERSON (1001)')")
        Db.Execute(Db.Local, "INSERT INTO tank_master (tm_account, tm_tank, tm_desc, tm_billthru) VALUES (1001, 1, 'HOUSE TANK', 1001)")
        Db.Execute(Db.Local, "INSERT INTO item_master (im_item, im_desc) VALUES ('LP', 'PROPANE')")
        BelmeNia.My.MySettings.Default.VertraxInvoice = True
        ' The upload in the AgVV 8.1 layout.
        BelmeNia.My.MySettings.Default.agvv81 = True
        Using f As New iSeriesSynch
            f.Show()
            UI.Pump()
            Dim asked As Boolean
            ' The same timer technique as in PickTheFirstAccount, this time for the report-date
            ' dialog, which is given yesterday.
            Dim poll As New Timer With {.Interval = 100}
            AddHandler poll.Tick, Sub()
                                      Dim d = Application.OpenForms.OfType(Of VertraxReportDate).FirstOrDefault
                                      If d IsNot Nothing AndAlso d.Visible Then
                                          poll.Stop()
                                          asked = True
                                          d.DateTimeReport.Value = day
                                          d.OK_Button.PerformClick()
                                      End If
                                  End Sub
            poll.Start()
            Assert.True(f.ButtonImportVertrax.Visible)
            f.ButtonImportVertrax.PerformClick()
            ' asked is already True when the click returns, so the dialog was answered during the
            ' click itself.
            Assert.True(asked)
            Assert.Equal({"BelmeNia: import complete"}, UI.Messages)
            Dim d8 = day.ToString("yyyy-MM-dd")
            Assert.Equal("9001|1001|" & d8 & "|366.05|1", LocalRows("SELECT ih_invoice, ih_account, ih_invdate, ih_amount, ih_modified FROM invoice_header WHERE ih_invoice = 9001"))
            Assert.Equal("1|LP|PROPANE|150.5|2.399|361.05|1;2|HAZ||1|5|5|0", LocalRows("SELECT id_seq, id_item, id_desc, id_qty, id_upr, id_amt, id_tank FROM invoice_detail WHERE id_invoice = 9001 ORDER BY id_seq"))
            ' The day's ticket goes up from the window, the other with the background transfer.
            f.RadioUploadDate.Checked = True
            f.DateTimeUpload.Value = day
            ' Only 9001 is dated yesterday. 9002 ended the day before that, so it stays for the
            ' background transfer.
            f.ButtonUpload.PerformClick()
            Assert.Equal("Upload Complete - 1 ticket was saved to the iSeries", f.LabelStatusUp.Text)
        End Using
        Dim transfer As New BackgroundTransfer
        transfer.SendTransactions()
        ' Still only the import message, so SendTransactions added none while sending 9002.
        Assert.Single(UI.Messages)
        Assert.Equal("9001|1|LP;9001|2|HAZ;9002|1|LP;9002|2|HAZ", ISeriesRows("SELECT XXINV, XXSEQ, XXITEM FROM MIDCOM ORDER BY XXINV, XXSEQ"))
        ' A ticket without misc charges after one with them gets no charge line.
        File.WriteAllText(listing, "<DELIVERIES>" & delivery(9003, day, haz) & delivery(9004, day, "") & "</DELIVERIES>")
        ' Imports directly from the file path. Ticket 9003 has the HAZ charge and 9004 has none. A
        ' charge line from 9003 must not carry over into 9004.
        transfer.importVertrax(listing, True)
        Assert.Equal("1|LP", LocalRows("SELECT id_seq, id_item FROM invoice_detail WHERE id_invoice = 9004"))
    End Sub

    <Fact>
    Public Sub TheComponentLicenceCheckRefusesEveryKey()
        Using f As New ComponentAuthorization
            f.Show()
            UI.Pump()
            f.TextSerial.Text = "PCE-1234-5678"
            f.ButtonOK.PerformClick()
            UI.Pump()
            ' Any DialogResult except OK counts as a refusal.
            Assert.NotEqual(DialogResult.OK, f.DialogResult)
        End Using
        ' Neither licence database answers: the iSeries stand-in has no licence table, and the
        ' maker's MySQL server is not there.
        Assert.Equal(2, UI.Messages.Count)
        ' Two messages, one per licence source. The first names the uapclic table.
        Assert.Contains("uapclic", UI.Messages(0))
        Assert.False(BelmeNia.My.MySettings.Default.PKG1)
        Assert.False(BelmeNia.My.MySettings.Default.AuthBySettingsFile)
    End Sub

    ''' <summary>A ticket waiting to be sent: its header and a propane line, with a service line when serviceAmount is given.</summary>
    Private Shared Sub Ticket(invoice As Integer, account As Integer, day As Date, modified As Integer, amount As Double, Optional serviceAmount As Double = 0)
        ' For example, an amount of 120.5 with a service amount of 52.25 gives a header amount and
        ' balance of 172.75. The propane line then has quantity 100 and unit price 1.205 on tank
        ' 2, and the service line has quantity 1 on tank 0. The bill-thru is the account itself.
        Db.Execute(Db.Local, "INSERT INTO invoice_header (ih_invoice, ih_account, ih_invdate, ih_loc, ih_driver, ih_duedate, ih_amount, ih_balance, ih_billthru, ih_check, ih_runout, ih_pulled, ih_modified, ih_updated) VALUES (?, ?, ?, 1, 7, ?, ?, ?, ?, '0', 'N', 0, ?, ?)",
                   invoice, account, day, day.AddDays(30), amount + serviceAmount, amount + serviceAmount, account, modified, day)
        Line(invoice, account, day, 1, "LP", "PROPANE", 100, amount / 100, amount, 2)
        ' A service amount of zero adds no line, so this helper cannot make a zero-amount service
        ' line.
        If serviceAmount <> 0 Then Line(invoice, account, day, 2, "SVC", "SERVICE CALL", 1, serviceAmount, serviceAmount, 0)
    End Sub

    Private Shared Sub Line(invoice As Integer, account As Integer, day As Date, seq As Integer, item As String, desc As String, qty As Double, upr As Double, amt As Double, tank As Integer)
        ' The fixed values are what other checks expect: tax code 'ST', percent full 80, pay type
        ' '2', trancode '2', trantype 'R', and driver 7.
        Db.Execute(Db.Local, "INSERT INTO invoice_detail (id_invoice, id_account, id_invdate, id_seq, id_amt, id_billto, id_code, id_contract, id_ctype, id_ddcno, id_desc, id_discount, id_driver, id_duedate, id_full, id_glloc, id_item, id_lat, id_loc, id_long, id_moneydown, id_paytype, id_qty, id_salesgl, id_tank, id_tax, id_taxcode, id_tdlodn, id_term, id_timestamp, id_trancode, id_trantype, id_upr, id_downpmtitem, id_downpmtunit) " &
                   "VALUES (?, ?, ?, ?, ?, ?, 'ST', 0, '', ?, ?, 0, 7, ?, 80, 1, ?, 42.03, 1, -93.62, 0, '2', ?, '4000', ?, 0, 'ST', 0, 1, '101500', '2', 'R', ?, '', 0)",
                   invoice, account, day, seq, amt, account, account, desc, day.AddDays(30), item, qty, tank, upr)
    End Sub

    ''' <summary>A vehicle inspection of truck 12 waiting to be sent, with the heater, tires and hose items as given.</summary>
    Private Shared Sub Inspection(day As Date, heater As Boolean, tires As Boolean, hose As Boolean)
        ' Column names are padded to two digits, ti_item01 through ti_item50, in the same order as
        ' the values.
        Dim items = Enumerable.Range(1, 50).Select(Function(i) "ti_item" & i.ToString("00"))
        ' AndAlso binds before OrElse, so each item is True only at its own number with its flag
        ' set. With heater True, tires False and hose True, items 16 and 37 are True and the other
        ' 48 False.
        Dim values = Enumerable.Range(1, 50).Select(Function(i) CObj(i = 16 AndAlso heater OrElse i = 31 AndAlso tires OrElse i = 37 AndAlso hose))
        ' The date and time both take the day, followed by 50 placeholders: 52 parameters in all,
        ' matching the array built below.
        Db.Execute(Db.Local, "INSERT INTO truck_inspection (ti_driver, ti_truck, ti_date, ti_time, ti_odometer, ti_defects, ti_repairs, ti_remarks, ti_modified, " & String.Join(", ", items) & ") VALUES (7, 12, ?, ?, 81234, 1, 0, '', 1" & String.Concat(Enumerable.Repeat(", ?", 50)) & ")",
                   {CObj(day), CObj(day)}.Concat(values).ToArray())
    End Sub

    ''' <summary>The rows of a query on the iSeries stand-in, fields joined by "|" and rows by ";".</summary>
    Private Shared Function ISeriesRows(sql As String) As String
        Return Rows(Db.ISeries(), sql)
    End Function

    Private Shared Function LocalRows(sql As String) As String
        Return Rows(Db.Local, sql)
    End Function

    Private Shared Function Rows(connection As String, sql As String) As String
        ' Values are formatted for comparison: null becomes empty, a date becomes yyyy-MM-dd with
        ' the time dropped, and anything else goes through CStr and Trim, so a Double 120.50 reads
        ' as 120.5. Fields are joined by "|" and rows by ";". A query with no rows gives "".
        Using conn = Db.Open(connection), cmd = conn.CreateCommand()
            cmd.CommandText = sql
            Dim found As New List(Of String)
            Using r = cmd.ExecuteReader()
                Do While r.Read()
                    found.Add(String.Join("|", Enumerable.Range(0, r.FieldCount).Select(Function(i) If(IsDBNull(r(i)), "", If(TypeOf r(i) Is Date, CDate(r(i)).ToString("yyyy-MM-dd"), CStr(r(i)).Trim)))))
                Loop
            End Using
            Return String.Join(";", found)
        End Using
    End Function

    ''' <summary>Pumps the screen until the condition holds, for work the screen does on a thread of its own.</summary>
    Private Shared Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 60)
        ' Pumps the screen in 200 ms steps until the condition holds or time runs out. The
        ' condition is then checked once more, so a timeout fails with every message shown so far.
        Dim until = Date.Now.AddSeconds(seconds)
        Do Until condition() OrElse Date.Now > until
            UI.Pump(200)
        Loop
        Assert.True(condition(), "timed out; messages: " & String.Join(" / ", UI.Messages))
    End Sub

    Private Shared Function Answers(port As Integer) As Boolean
        Try
            ' The TcpClient constructor connects straight away. A SocketException means nothing is
            ' listening on the port yet, which counts as no answer.
            Using client As New Net.Sockets.TcpClient("127.0.0.1", port)
                Return True
            End Using
        Catch ex As Net.Sockets.SocketException
            Return False
        End Try
    End Function

End Class
