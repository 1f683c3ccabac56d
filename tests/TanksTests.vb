Imports BelmeNia

''' <summary>
''' The tank and inventory screens on a local database holding two accounts with their tanks, two
''' appliance types and four items, put in afresh for each test.
''' </summary>
Public Class TanksTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so this constructor runs before
    ''' every test. The seeding below follows a fixed order: reset the store, clear the shared
    ''' failure, restore every setting, insert the rows, then turn on the two tank permissions.
    ''' </summary>
    Public Sub New()
        Db.Reset()
        ' failure is Shared and outlives the instance that set it. Without clearing it here, an
        ' exception caught in one test's dialog would be rethrown by the next test that checks it.
        failure = Nothing
        ' Settings start at their defaults, whatever another run kept in the user settings file,
        ' which this test neither reads again nor writes.
        For Each setting As Configuration.SettingsProperty In BelmeNia.My.MySettings.Default.Properties
            ' Each DefaultValue is held as a string, so the property type's converter turns it
            ' back into a typed value. The invariant culture keeps decimal and boolean text from
            ' being read by the machine's culture.
            BelmeNia.My.MySettings.Default(setting.Name) = ComponentModel.TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(CStr(setting.DefaultValue))
        Next
        ' The seed is shaped for particular tests. Only the first account's tank 1 has a
        ' tank_master2 row and an appliance, so the second tank starts with no tank_master2 row.
        ' The second account has exactly one tank. All tanks start with tm_modified 0, so a save
        ' can be seen turning it to 1. Only LP and DSL get an on-hand balance, at location 0.
        For Each statement As String In {
            "INSERT INTO account_master (am_account, am_display, am_company, am_firstname, am_lastname, am_address1, am_city, am_state, am_zip, am_phone) VALUES (1001, 'ANDERSON FARMS', 'ANDERSON FARMS', 'ERIK', 'ANDERSON', '12 Elm Rd', 'Ames', 'IA', 50010, '515-555-0101')",
            "INSERT INTO account_master (am_account, am_display, am_company, am_firstname, am_lastname, am_address1, am_city, am_state, am_zip, am_phone) VALUES (1002, 'BERG DAIRY', 'BERG DAIRY', '', '', '40 Oak St', 'Nevada', 'IA', 50201, '515-555-0102')",
            "INSERT INTO tank_master (tm_account, tm_tank, tm_modified, tm_serial, tm_desc, tm_lookup, tm_kfactor, tm_nextfill, tm_comment1, tm_comment2, tm_comment3, tm_comment4, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5, tm_address1, tm_address2, tm_city, tm_state, tm_zip) VALUES (1001, 1, 0, 'S-100', 'HOUSE TANK', '1 HOUSE TANK', 25, #2026-01-15#, '', '', '', '', '', '', '', '', '', '12 Elm Rd', '', 'Ames', 'IA', 50010)",
            "INSERT INTO tank_master (tm_account, tm_tank, tm_modified, tm_serial, tm_desc, tm_lookup, tm_kfactor, tm_nextfill, tm_comment1, tm_comment2, tm_comment3, tm_comment4, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5, tm_address1, tm_address2, tm_city, tm_state, tm_zip) VALUES (1001, 2, 0, 'S-200', 'SHOP TANK', '2 SHOP TANK', 30, #2026-02-01#, '', '', '', '', '', '', '', '', '', '14 Elm Rd', '', 'Ames', 'IA', 0)",
            "INSERT INTO tank_master (tm_account, tm_tank, tm_modified, tm_serial, tm_desc, tm_lookup, tm_kfactor, tm_nextfill, tm_comment1, tm_comment2, tm_comment3, tm_comment4, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5, tm_address1, tm_address2, tm_city, tm_state, tm_zip) VALUES (1002, 1, 0, 'B-1', 'BARN TANK', '1 BARN TANK', 20, #2026-03-01#, '', '', '', '', '', '', '', '', '', '40 Oak St', '', 'Nevada', 'IA', 50201)",
            "INSERT INTO tank_master2 (tm_account, tm_tank, tm_po, tm_sDot, tm_Pheld, tm_memo1, tm_memo2) VALUES (1001, 1, '', '', '', '', '')",
            "INSERT INTO appliance_master (am_appliance, am_desc, am_galperday) VALUES ('FUR', 'FURNACE', 2.5)",
            "INSERT INTO appliance_master (am_appliance, am_desc, am_galperday) VALUES ('WH', 'WATER HEATER', 0.8)",
            "INSERT INTO tank_appliances (ta_account, ta_tank, ta_appliance, ta_model, ta_manufacturer, ta_serial, ta_datecheck, ta_dateinstall, ta_galperday, ta_btu, ta_shutoff, ta_sediment, ta_ctrlmodel, ta_ctrlmanufacturer, ta_pilot, ta_ignition, ta_thermostat, ta_burner, ta_ventalation, ta_combustion, ta_misc1, ta_misc2, ta_modified) VALUES (1001, 1, 'FUR', 'M1', 'ACME', 'F-1', #2025-10-01#, #2020-05-01#, 0, 80000, 'Y', 'N', '', '', '', '', '', '', '', '', '', '', 0)",
            "INSERT INTO item_master (im_item, im_desc, im_display, im_dept, im_energy, im_service, im_track, im_transfer) VALUES ('LP', 'PROPANE', 'PROPANE', 'E', 1, 0, 1, '')",
            "INSERT INTO item_master (im_item, im_desc, im_display, im_dept, im_energy, im_service, im_track, im_transfer) VALUES ('DSL', 'DIESEL', 'DIESEL', 'E', 1, 0, 1, '')",
            "INSERT INTO item_master (im_item, im_desc, im_display, im_dept, im_energy, im_service, im_track, im_transfer) VALUES ('SVC', 'SERVICE CALL', 'SERVICE CALL', 'S', 0, 1, 0, '')",
            "INSERT INTO item_master (im_item, im_desc, im_display, im_dept, im_energy, im_service, im_track, im_transfer) VALUES ('OIL', 'MOTOR OIL', 'MOTOR OIL', 'A', 0, 0, 0, '')",
            "INSERT INTO item_balance (ib_item, ib_loc, ib_balance) VALUES ('LP', 0, 1000)",
            "INSERT INTO item_balance (ib_item, ib_loc, ib_balance) VALUES ('DSL', 0, 500)"}
            Db.Execute(Db.Local, statement)
        Next
        ' Yesterday's end of day, which today's balances start from.
        For Each item In {({"LP", "PROPANE", 1000}), ({"DSL", "DIESEL", 500})}
            ' item(2) fills both the computed and actual columns, so yesterday closes at 1000 LP
            ' and 500 DSL, equal to item_balance. The positional "?" parameters are bound in
            ' order: date, item, description, computed, actual.
            Db.Execute(Db.Local, "INSERT INTO inventory_balance (ie_date, ie_item, ie_desc, ie_previous, ie_loaded, ie_unloaded, ie_delivered, ie_computed, ie_actual) VALUES (?, ?, ?, 0, 0, 0, 0, ?, ?)", Today.AddDays(-1), item(0), item(1), item(2), item(2))
        Next
        ' These are set after the loop that restores defaults, so that loop cannot undo them.
        BelmeNia.My.MySettings.Default.EnergyAllowTankCheck = True
        BelmeNia.My.MySettings.Default.EnergyAllowTankEdit = True
    End Sub

    <Fact>
    Public Sub EditATankAndItsApplianceFromTankMaintenance()
        ' UI.Messages is expected to gather the text of any message shown from here on; the test
        ' asserts it is empty once the form is closed.
        UI.AnswerMessages()
        ' Being relative to Today, the hold date moves with the run date. It is compared later in
        ' the yyyy-MM-dd form that Fields produces.
        Dim holdDate As Date = Today.AddDays(10)
        Using f As New TankMaintenance
            f.Show()
            ' Pumping lets the form finish its load work before the combo boxes are set.
            UI.Pump()
            f.ComboAccount.SelectedValue = 1001
            f.ComboTank.SelectedValue = 1
            UI.Pump()
            ' The dialog handler is registered before the click at the end. That click opens the
            ' editor modally and blocks, so the handler's timer is what drives the editor from
            ' inside its modal loop.
            OnDialog(Of TankEditor)(Sub(editor)
                                        Assert.Equal("HOUSE TANK", editor.TextTankDesc.Text)
                                        editor.TextTankDesc.Text = "HOUSE TANK NORTH"
                                        editor.TextSerial.Text = "S-101"
                                        editor.DateNextFill.Value = #4/1/2026#
                                        editor.DateTimeHoldDate.Value = holdDate
                                        ' The appliance grid sits on the second tab. Showing the
                                        ' tab and pumping lets the grid fill before its first row
                                        ' is selected.
                                        editor.TabControl1.SelectedTab = editor.TabPage2
                                        UI.Pump()
                                        editor.DataGridAppliances.Rows(0).Selected = True
                                        ' The failure text carries the row count and the first
                                        ' row's description, so a failing run shows what the grid
                                        ' actually held.
                                        Assert.True(editor.ButtonEdit.Enabled, "edit " & editor.DataGridAppliances.Rows.Count & " " & CStr(editor.DataGridAppliances.Rows(0).Cells("ta_desc").Value))
                                        ' As with the outer dialog, this handler must be in place
                                        ' before ButtonEdit is clicked, because the appliance
                                        ' editor also opens modally.
                                        OnDialog(Of ApplianceEditor)(Sub(appliance)
                                                                         Assert.Equal("M1", appliance.TextModel.Text)
                                                                         appliance.TextModel.Text = "M2"
                                                                         appliance.TextBTU.Text = "90000"
                                                                         appliance.ButtonSave.PerformClick()
                                                                     End Sub)
                                        editor.ButtonEdit.PerformClick()
                                        ' This is checked after the appliance dialog closes but
                                        ' before the tank is saved. It proves the edit reached the
                                        ' editor's in-memory dataset rather than the database.
                                        Assert.Equal("M2", CType(editor.data, DataSet).Tables("tank_appliances").Rows(0)("ta_model"))
                                        editor.ButtonSave.PerformClick()
                                    End Sub)
            f.ButtonEditTank.PerformClick()
            ' An exception thrown inside a dialog handler is only captured by OnDialog, which then
            ' closes the dialog. Rethrowing it here makes the test fail with the real cause.
            If failure IsNot Nothing Then Throw failure
        End Using
        Assert.Empty(UI.Messages)
        ' tm_modified was seeded as 0 and must read 1 after the save. The next fill date comes
        ' back through Fields in yyyy-MM-dd form.
        Assert.Equal("HOUSE TANK NORTH|S-101|1|2026-04-01", Fields("SELECT tm_desc, tm_serial, tm_modified, tm_nextfill FROM tank_master WHERE tm_account = 1001 AND tm_tank = 1"))
        Assert.Equal(holdDate.ToString("yyyy-MM-dd"), Fields("SELECT tm_holdDate FROM tank_master2 WHERE tm_account = 1001 AND tm_tank = 1"))
        ' ta_modified was seeded as 0 but is read back as "True", because the column holds a
        ' Boolean and CStr renders it that way. BTU goes from 80000 to 90000.
        Assert.Equal("M2|90000|True", Fields("SELECT ta_model, ta_btu, ta_modified FROM tank_appliances WHERE ta_account = 1001 AND ta_tank = 1 AND ta_appliance = 'FUR'"))
    End Sub

    <Fact>
    Public Sub ATankWithoutANextFillDateIsSavedWithoutOne()
        UI.AnswerMessages()
        ' Only this test clears the date; the constructor's reset and reseed bring it back for the
        ' other tests.
        Db.Execute(Db.Local, "UPDATE tank_master SET tm_nextfill = NULL WHERE tm_account = 1001 AND tm_tank = 1")
        ' The editor is opened directly, with the account and tank set through its properties,
        ' rather than from the maintenance form.
        Using editor As New TankEditor With {.AccountNumber = 1001, .TankNumber = 1}
            editor.Show()
            UI.Pump()
            editor.TextSerial.Text = "S-102"
            editor.ButtonSave.PerformClick()
        End Using
        Assert.Empty(UI.Messages)
        ' The IS NULL condition makes Fields return Nothing if the save wrote a date, so the
        ' assert fails in that case.
        Assert.Equal("S-102", Fields("SELECT tm_serial FROM tank_master WHERE tm_account = 1001 AND tm_tank = 1 AND tm_nextfill IS NULL"))
    End Sub

    <Fact>
    Public Sub LookupAccountPicksTheAccountForTankMaintenance()
        UI.AnswerMessages()
        Using f As New TankMaintenance
            f.Show()
            UI.Pump()
            OnDialog(Of LookupAccount)(Sub(lookup)
                                           lookup.TextFilter.Text = "berg"
                                           ' The lowercase filter matches the uppercase display
                                           ' name, and a count of 1 shows the other account was
                                           ' filtered out.
                                           Assert.Equal(1, lookup.DataGridAccounts.Rows.Count)
                                           lookup.DataGridAccounts.Rows(0).Selected = True
                                           lookup.ButtonSelect.PerformClick()
                                       End Sub)
            f.ButtonLookupAccount.PerformClick()
            If failure IsNot Nothing Then Throw failure
            UI.Pump()
            Assert.Equal(1002, f.ComboAccount.SelectedValue)
            ' The tank combo shows tm_lookup, and the selected account has exactly one tank.
            Assert.Equal("1 BARN TANK", f.ComboTank.Text)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub MapShowsAndKeepsTheMapLink()
        BelmeNia.My.MySettings.Default.MapCaller = "Dispatch"
        BelmeNia.My.MySettings.Default.MapLink = "http://127.0.0.1/route.html"
        ' No message capture is set up in this test, and none is asserted at the end.
        Using m As New Map
            m.Show()
            UI.Pump()
            ' The title is "Map - " followed by MapCaller, and the address box starts from the
            ' MapLink setting.
            Assert.Equal("Map - Dispatch|http://127.0.0.1/route.html", m.Text & "|" & m.TextAddress.Text)
            m.TextAddress.Text = "/tmp/route.html"
            m.ButtonGo.PerformClick()
        End Using
        ' This is read after the form is disposed, so it checks the setting that Go stored, not
        ' the text box.
        Assert.Equal("/tmp/route.html", BelmeNia.My.MySettings.Default.MapLink)
    End Sub

    <Fact>
    Public Sub ATankCheckOpensForTheChosenTankAndKeepsTheLeakTest()
        UI.AnswerMessages()
        Using f As New TankMaintenance
            f.Show()
            UI.Pump()
            f.ComboAccount.SelectedValue = 1001
            f.ComboTank.SelectedValue = 1
            UI.Pump()
            OnDialog(Of TankCheck)(Sub(check)
                                       ' The check form names the account by its display name and
                                       ' the tank by its lookup text.
                                       Assert.Equal("ANDERSON FARMS|1 HOUSE TANK", check.LabelAccount.Text & "|" & check.LabelTank.Text)
                                       check.CheckLeak.Checked = True
                                       check.DateLeak.Value = #5/1/2026#
                                       check.DateLeak.Checked = True
                                       check.TextMeter.Text = "M-7"
                                       check.ButtonSave.PerformClick()
                                   End Sub)
            f.ButtonTankCheck.PerformClick()
            If failure IsNot Nothing Then Throw failure
        End Using
        Assert.Empty(UI.Messages)
        ' A leak test save sets the flag, date and meter, and marks the tank as modified (0
        ' becomes 1).
        Assert.Equal("True|2026-05-01|M-7|1", Fields("SELECT tm_okleaktest, tm_dateleaktest, tm_meter, tm_modified FROM tank_master WHERE tm_account = 1001 AND tm_tank = 1"))
        ' tm_lastLeakTest is held as eight-digit year-month-day text rather than a date, so Fields
        ' returns it unformatted.
        Assert.Equal("20260501", Fields("SELECT tm_lastLeakTest FROM tank_master2 WHERE tm_account = 1001 AND tm_tank = 1"))
    End Sub

    <Fact>
    Public Sub AForcedLeakTestIsNotSavedWithoutItsDate()
        UI.AnswerMessages()
        ' Tank 2 has no tank_master2 row in the seed, which lets the test see whether a refused
        ' save wrote one.
        Using check As New TankCheck With {.AccountNumber = 1001, .TankNumber = 2, .ForceLeakTest = True}
            check.Show()
            UI.Pump()
            ' With the leak test forced, Cancel is disabled, so saving with a date is the only way
            ' to leave the form.
            Assert.False(check.ButtonCancel.Enabled)
            check.ButtonSave.PerformClick()
            UI.Pump()
            ' The message is prefixed with the application name, and exactly one message is
            ' expected.
            Assert.Equal({"BelmeNia: A leak test is required for this tank."}, UI.Messages)
            ' The row is still missing, so the save was refused without writing. The later save
            ' with a date is what creates the row.
            Assert.Null(Fields("SELECT tm_tank FROM tank_master2 WHERE tm_account = 1001 AND tm_tank = 2"))
            check.DateLeak.Value = #5/2/2026#
            check.DateLeak.Checked = True
            check.ButtonSave.PerformClick()
        End Using
        Assert.Equal("20260502", Fields("SELECT tm_lastLeakTest FROM tank_master2 WHERE tm_account = 1001 AND tm_tank = 2"))
    End Sub

    <Fact>
    Public Sub AnUnknownAccountNumberIsMarkedNotFound()
        ' No message capture is set up here, because the error appears on an ErrorProvider, not in
        ' a message box.
        Using f As New TankMaintenance
            f.Show()
            UI.Pump()
            f.ComboAccount.Text = "9999"
            ' Setting Text does not move focus, so the private LostFocus handler is invoked
            ' directly through Handler.
            Handler(f, "ComboAccount_LostFocus")
            Assert.Equal("The account number you entered could not be found.", f.ErrPro.GetError(f.ComboAccount))
            f.ComboAccount.Text = "1002"
            Handler(f, "ComboAccount_LostFocus")
            UI.Pump()
            ' Entering a known account clears the error, and that account's single tank fills the
            ' tank list.
            Assert.Equal("", f.ErrPro.GetError(f.ComboAccount))
            Assert.Equal(1002, f.ComboAccount.SelectedValue)
            Assert.Equal(1, f.ComboTank.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ReceiveAndUnloadInventoryIsSavedAsOneTransaction()
        UI.AnswerMessages()
        Using f As New InventoryMaintenance
            f.Show()
            UI.Pump()
            f.TextVendor.Text = "ACME GAS"
            f.TextInvoice.Text = "INV-9"
            f.ComboItemIR.SelectedValue = "LP"
            f.TextQtyIR1.Text = "300"
            f.ButtonAddIR.PerformClick()
            f.ComboItemIR.SelectedValue = "DSL"
            f.TextQtyIR1.Text = "50.5"
            f.ButtonUnload.PerformClick()
            UI.Pump()
            f.ButtonSaveIR.PerformClick()
            UI.Pump()
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("1|PROPANE|300|1300|ACME GAS|INV-9", Fields("SELECT ir_transaction, ir_desc, ir_qty, ir_balance, ir_vendor, ir_invoice FROM inventory_received WHERE ir_item = 'LP'"))
        Assert.Equal("1|DIESEL|-50.5|449.5", Fields("SELECT ir_transaction, ir_desc, ir_qty, ir_balance FROM inventory_received WHERE ir_item = 'DSL'"))
    End Sub

    <Fact>
    Public Sub EndOfDayKeepsTheCountAndPrintsTheReport()
        UI.AnswerMessages()
        ' These are set before the form opens, so its print step finds one copy and the default
        ' printer setting on.
        BelmeNia.My.MySettings.Default.EnergyPrintCopies = 1
        BelmeNia.My.MySettings.Default.EnergyPrintDefault = True
        Using f As New InventoryMaintenance
            f.Show()
            f.TabControl1.SelectedTab = f.TabPage2
            UI.Pump()
            f.ComboItemEOD.SelectedValue = "LP"
            UI.Pump()
            ' The on-hand balance of 1000 is shown with a thousands separator and two decimals.
            ' Under a culture with other separators this text would differ.
            Assert.Equal("1,000.00", f.TextBalanceEOD.Text)
            f.TextQtyEOD.Text = "950"
            f.ButtonAddEOD.PerformClick()
            f.ButtonSaveEOD.PerformClick()
            UI.Pump()
            Dim report As String = Printed(Sub() f.ButtonPrintEOD.PerformClick(), "END OF DAY")
            Assert.Contains("PROPANE", report)
        End Using
        Assert.Empty(UI.Messages)
        ' previous is yesterday's actual of 1000. computed stays 1000 because nothing moved today.
        ' actual is the count of 950, which also becomes the new on-hand balance.
        Assert.Equal("PROPANE|1000|1000|950", Fields("SELECT ie_desc, ie_previous, ie_computed, ie_actual FROM inventory_balance WHERE ie_item = 'LP' AND ie_date = ?", Today))
        Assert.Equal("950", Fields("SELECT ib_balance FROM item_balance WHERE ib_item = 'LP' AND ib_loc = 0"))
    End Sub

    <Fact>
    Public Sub ABillOfLadingPrintsForASavedTransaction()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.EnergyPrintCopies = 1
        BelmeNia.My.MySettings.Default.EnergyPrintDefault = True
        ' A transaction saved beforehand gives ComboTran an entry at index 0. Choosing it switches
        ' the print button to reprinting.
        Db.Execute(Db.Local, "INSERT INTO inventory_received (ir_date, ir_transaction, ir_item, ir_seq, ir_desc, ir_invoice, ir_vendor, ir_qty, ir_balance) VALUES (?, 1, 'LP', 1, 'PROPANE', 'INV-9', 'ACME GAS', 300, 1300)", Today)
        Using f As New InventoryMaintenance
            f.Show()
            UI.Pump()
            f.ComboTran.SelectedIndex = 0
            UI.Pump()
            Assert.Equal("&Reprint", f.ButtonPrintIR.Text)
            Dim bill As String = Printed(Sub() f.ButtonPrintIR.PerformClick(), "BILL OF LADING")
            Assert.Contains("ACME GAS", bill)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub AnItemCellEditIsSaved()
        UI.AnswerMessages()
        Using f As New InventoryMaintenance
            f.Show()
            f.TabControl1.SelectedTab = f.TabPage3
            UI.Pump()
            EditItemDescription(f, "LP", "PROPANE HD5")
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("PROPANE HD5", Fields("SELECT im_desc FROM item_master WHERE im_item = 'LP'"))
    End Sub

    <Fact>
    Public Sub AnItemCellEditKeepsTheUnsavedReceiptAndEndOfDay()
        UI.AnswerMessages()
        Using f As New InventoryMaintenance
            f.Show()
            UI.Pump()
            f.ComboItemIR.SelectedValue = "LP"
            f.TextQtyIR1.Text = "300"
            f.ButtonAddIR.PerformClick()
            f.TabControl1.SelectedTab = f.TabPage2
            UI.Pump()
            f.ComboItemEOD.SelectedValue = "LP"
            f.TextQtyEOD.Text = "950"
            f.ButtonAddEOD.PerformClick()
            f.TabControl1.SelectedTab = f.TabPage3
            UI.Pump()
            ' DSL is edited rather than LP, so the pending LP lines do not depend on the row being
            ' changed.
            EditItemDescription(f, "DSL", "DIESEL #2")
            f.TabControl1.SelectedTab = f.TabPage1
            f.ButtonSaveIR.PerformClick()
            f.TabControl1.SelectedTab = f.TabPage2
            f.ButtonSaveEOD.PerformClick()
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("300", Fields("SELECT ir_qty FROM inventory_received WHERE ir_item = 'LP'"))
        Assert.Equal("950", Fields("SELECT ie_actual FROM inventory_balance WHERE ie_item = 'LP' AND ie_date = ?", Today))
    End Sub

    <Fact>
    Public Sub SystemTestFormPrintsForAnAccountAndTank()
        UI.AnswerMessages()
        ' This tank row goes into the second store, Db.ISeries(). Its serial differs from the
        ' local tank's, so finding it in the printout shows the form read from this store.
        Db.Execute(Db.ISeries(), "INSERT INTO U7CSTNK (CTCNO, CTSEQ, CTTKDS, CTTKSR, CTTKSZ, CTFUEL, CTTAD1, CTCITY, CTST, CTZIP) VALUES (1001, 1, 'HOUSE TANK', 'SN-4455', 500, 'LP', '12 Elm Rd', 'Ames', 'IA', '50010')")
        Using f As New SystemTestForm
            f.Show()
            UI.Pump()
            f.ComboAccount.SelectedValue = 1001
            f.ComboTank.SelectedValue = 1
            UI.Pump()
            ' The form asks for the printer first; OK takes the default one.
            Dim answer As New Timer With {.Interval = 200}
            AddHandler answer.Tick, Sub()
                                        For Each dialog In Application.OpenForms.Cast(Of Form).Where(Function(d) d.GetType.Name = "DialogForm").ToList
                                            answer.Stop()
                                            AllControls(dialog).OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                        Next
                                    End Sub
            answer.Start()
            Dim form As String = Printed(Sub() f.ButtonGenerate.PerformClick(), "Test Form")
            Assert.Contains("SN-4455", form)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>
    ''' A lazy depth-first walk yields each control before all of its descendants, so nested buttons
    ''' are found too.
    ''' </summary>
    Private Shared Iterator Function AllControls(parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each child In AllControls(c)
                Yield child
            Next
        Next
    End Function

    <Fact>
    Public Sub GeocodeRunsThroughTheTanksAndMapOpensTheMapForm()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.MapLink = "http://127.0.0.1/tanks.html"
        Using f As New GeocodeTanks
            f.Show()
            UI.Pump()
            ' The URL box starts from the MapLink setting.
            Assert.Equal("http://127.0.0.1/tanks.html", f.TextUrl.Text)
            f.ButtonGeocode.PerformClick()
            ' The label is read straight after the click with no pumping, so the whole geocoding
            ' run finishes inside the click.
            Assert.Equal("Geocoding Complete...", f.Label1.Text)
            f.ButtonMap.PerformClick()
            UI.Pump()
            ' Single fails unless exactly one Map form is open, so the button must open one and
            ' only one. Using closes it again.
            Using m As Map = Application.OpenForms.OfType(Of Map).Single
                Assert.Equal("Map|", m.Text & "|" & m.TextAddress.Text)
            End Using
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>The fields of the first row, joined by "|", dates as yyyy-MM-dd.</summary>
    Private Shared Function Fields(sql As String, ParamArray values() As Object) As String
        ' The "?" placeholders are matched to the values by position.
        Using conn = Db.Open(Db.Local), cmd = conn.CreateCommand()
            cmd.CommandText = sql
            For Each v In values
                Dim p = cmd.CreateParameter()
                p.Value = v
                cmd.Parameters.Add(p)
            Next
            Using r = cmd.ExecuteReader()
                ' With no row, the result is Nothing rather than an empty string. Assert.Null
                ' depends on this to detect a missing row.
                If Not r.Read() Then Return Nothing
                ' Dates become yyyy-MM-dd. Every other value goes through CStr, so a Boolean reads
                ' "True" and 449.5 reads "449.5" under the current culture.
                Return String.Join("|", Enumerable.Range(0, r.FieldCount).Select(Function(i) If(TypeOf r(i) Is Date, CDate(r(i)).ToString("yyyy-MM-dd"), CStr(r(i)))))
            End Using
        End Using
    End Function

    ''' <summary>
    ''' This holds the first exception raised inside any dialog handler, for the test to rethrow on
    ''' its own call path.
    ''' </summary>
    Private Shared failure As Exception

    Private Shared Sub Handler(ByVal f As Form, ByVal name As String)
        ' Method lookup covers private instance methods only. The form is passed as sender along
        ' with empty event args. A misspelled name makes GetMethod return Nothing, and the call
        ' then throws.
        f.GetType.GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
    End Sub

    ''' <summary>Runs act on the dialog of type T once it shows, from within its modal loop.</summary>
    Private Shared Sub OnDialog(Of T As Form)(act As Action(Of T))
        ' Tick is a Windows Forms timer event, so it fires on the UI thread even while a modal
        ' ShowDialog loop is running.
        Dim poll As New Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  Dim d As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                  ' The Visible check waits until the dialog is actually shown,
                                  ' not merely listed in OpenForms.
                                  If d IsNot Nothing AndAlso d.Visible Then
                                      ' Stopping the timer first makes act run only once, even
                                      ' when act opens a nested dialog that pumps more ticks.
                                      poll.Stop()
                                      Try
                                          act(d)
                                      Catch ex As Exception
                                          If failure Is Nothing Then failure = ex
                                          ' Closing the dialog lets the blocked ShowDialog return,
                                          ' so the test reaches its rethrow instead of hanging.
                                          d.Close()
                                      End Try
                                  End If
                              End Sub
        ' If the dialog never appears, the timer keeps polling and act never runs.
        poll.Start()
    End Sub

    ''' <summary>Types a new description into an item's row of the item master grid and leaves the cell, as a user does.</summary>
    Private Shared Sub EditItemDescription(f As InventoryMaintenance, item As String, description As String)
        Dim grid As DataGridView = f.Item_masterDataGridView
        ' The row is found by the item code in column 0, and First throws if no row has that code.
        ' Column 1 is the one being edited.
        Dim row As DataGridViewRow = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = item)
        grid.CurrentCell = row.Cells(1)
        ' Passing True selects the cell's existing text. Moving to column 2 then ends the edit and
        ' commits it, as a user leaving the cell would.
        grid.BeginEdit(True)
        grid.EditingControl.Text = description
        grid.CurrentCell = row.Cells(2)
        UI.Pump()
    End Sub

End Class
