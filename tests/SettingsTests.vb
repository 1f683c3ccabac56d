Imports BelmeNia

''' <summary>
''' The settings screens as a user meets them: General Settings, Energy Settings and the dialogs
''' they open, each shown, filled in and closed with its own buttons.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Each access returns MySettings.Default, so values written here before a screen opens and
    ''' values read after it closes all go through that one shared settings object.
    ''' </summary>
    Private Shared ReadOnly Property Saved As BelmeNia.My.MySettings
        Get
            Return BelmeNia.My.MySettings.Default
        End Get
    End Property

    ''' <summary>Runs act on the first shown form that matches, once: a dialog the screen opens.</summary>
    Private Shared Sub WhenShown(ByVal match As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        ' The test cannot act on a dialog after the click that opens it, because the click blocks
        ' until the dialog closes. The Windows Forms timer ticks on the UI thread inside that
        ' dialog's message loop, so the action runs while the dialog is up. Arm this before the
        ' click.
        Dim poll As New Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  ' Only visible forms count, and the first match in OpenForms
                                  ' order wins. With no match the tick ends and the next one, 100
                                  ' ms later, looks again.
                                  Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.Visible AndAlso match(o))
                                  If f Is Nothing Then Exit Sub
                                  ' Stopping before act matters because act may block, for example
                                  ' in PerformClick. A tick during that block would run act again
                                  ' on the same, still visible form.
                                  poll.Stop()
                                  act(f)
                              End Sub
        poll.Start()
    End Sub

    ''' <summary>
    ''' Flattens the control tree depth first: each control is followed by all its descendants. For
    ''' a form with panel P holding button B this yields P, then B. The recursion is lazy, so every
    ''' enumeration walks the tree again.
    ''' </summary>
    Private Shared Function All(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(All(c)))
    End Function

    ''' <summary>Answers the next open or save file dialog with the given file.</summary>
    Private Shared Sub AnswerFileDialog(ByVal file As String)
        ' The dialog is matched by its short type name only, and the same answer serves both open
        ' and save dialogs.
        WhenShown(Function(f) f.GetType.Name = "DialogForm",
                  Sub(f)
                      ' The path goes into the first control whose exact type is ComboBox, which
                      ' excludes subclasses, and whose style is DropDown, so it is editable. First
                      ' throws inside the timer tick if no such box exists.
                      All(f).OfType(Of ComboBox).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                      ' Matching on "Save" or "Open" in the caption lets one rule click the
                      ' confirming button of either dialog kind.
                      All(f).OfType(Of Button).First(Function(b) b.Text.Contains("Save") OrElse b.Text.Contains("Open")).PerformClick()
                  End Sub)
    End Sub

    ''' <summary>The value a settings file in the program's XML form holds for one setting.</summary>
    Private Shared Function SavedValue(ByVal file As String, ByVal name As String) As String
        ' Takes the child of the root element named by name, read as an XPath step, and returns
        ' its Value attribute. A missing element makes SelectSingleNode return Nothing, and the
        ' GetAttribute call then throws. A missing attribute gives an empty string.
        Dim doc As New Xml.XmlDocument
        doc.Load(file)
        Return CType(doc.DocumentElement.SelectSingleNode(name), Xml.XmlElement).GetAttribute("Value")
    End Function

    ''' <summary>
    ''' Show rather than ShowDialog keeps the form modeless, so the test keeps control and can fill
    ''' its boxes. The caller owns the form and disposes it with Using.
    ''' </summary>
    Private Shared Function ShowGeneralSettings() As GeneralSettings
        Dim f As New GeneralSettings
        f.Show()
        UI.Pump()
        Return f
    End Function

    Private Shared Function ShowEnergySettings() As EnergySettings
        Dim f As New EnergySettings
        f.Show()
        UI.Pump()
        Return f
    End Function

    ''' <summary>
    ''' Values typed into one instance are checked in a second, fresh instance and in the file on
    ''' disk, so the test covers both saving and loading.
    ''' </summary>
    <Fact>
    Public Sub GeneralSettingsKeepsCompanyLocationAndISeries()
        UI.AnswerMessages()
        Using f = ShowGeneralSettings()
            f.TextCompanyName.Text = "Prairie Co-op"
            f.TextLocationName.Text = "North Branch"
            f.TextInvLoc.Text = "12"
            f.TextInvLocRange.Text = "12,14"
            f.TextSalesLoc.Text = "3"
            f.TextLocSalesTax.Text = "4"
            f.TextIseries.Text = "127.0.0.1"
            f.TextLib.Text = "APDATA"
            f.ButtonOK.PerformClick()
            UI.Pump()
            ' An OK result confirms that the OK handler reached its accept path instead of
            ' stopping on validation.
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' A new instance must show the values, so they come back from storage and not from the
        ' first form's controls.
        Using f = ShowGeneralSettings()
            Assert.Equal({"Prairie Co-op", "North Branch", "12", "12,14", "3", "4", "127.0.0.1", "APDATA"},
                         {f.TextCompanyName.Text, f.TextLocationName.Text, f.TextInvLoc.Text, f.TextInvLocRange.Text, f.TextSalesLoc.Text, f.TextLocSalesTax.Text, f.TextIseries.Text, f.TextLib.Text})
        End Using
        ' The file is read relative to the working directory. Its element names (CoName,
        ' LocInvRange, iSeriesAddress) differ from the box names, so these checks pin down which
        ' box maps to which saved setting.
        Assert.Equal("Prairie Co-op", SavedValue("settings2.xml", "CoName"))
        Assert.Equal("12,14", SavedValue("settings2.xml", "LocInvRange"))
        Assert.Equal("127.0.0.1", SavedValue("settings2.xml", "iSeriesAddress"))
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub GeneralSettingsExportsAndImportsTheSettings()
        UI.AnswerMessages()
        ' An absolute path means the dialog's combo box receives a complete location, whatever
        ' folder the dialog starts in.
        Dim file = Path.GetFullPath("exported-settings.xml")
        ' Deleting first ensures the file checked below was written by this export; File.Delete
        ' does nothing when the file is missing.
        IO.File.Delete(file)
        ' These are set before the screen opens so the export writes known values; CoCity "Ames"
        ' is the one traced through export, apply and import.
        Saved.CoName = "Prairie Co-op"
        Saved.iSeriesAddress = "127.0.0.1"
        Saved.CoCity = "Ames"
        Using f = ShowGeneralSettings()
            ' The answer is armed before the click because the click blocks until the file dialog
            ' closes.
            AnswerFileDialog(file)
            f.ButtonExport.PerformClick()
            UI.Pump()
            Assert.Equal("Ames", SavedValue(file, "CoCity"))
            ' Apply saves "Boone" without closing the form. That proves the stored value really
            ' changed, so the "Ames" seen after the import cannot be a leftover.
            f.TextCity.Text = "Boone"
            f.ButtonApply.PerformClick()
            Assert.Equal("Boone", Saved.CoCity)
            AnswerFileDialog(file)
            f.ButtonImport.PerformClick()
            UI.Pump()
            ' The import restores both the box and, as checked after the Using, the stored
            ' setting. This holds even though the form is disposed without OK.
            Assert.Equal("Ames", f.TextCity.Text)
        End Using
        Assert.Equal("Ames", Saved.CoCity)
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub AdminPasswordIsSetAndCleared()
        UI.AnswerMessages()
        ' Starting with no password makes the button read "Set Password" and makes its click open
        ' the password dialog.
        Saved.AdminPassword = Nothing
        Using f = ShowGeneralSettings()
            Assert.Equal("Set Password", f.ButtonSetPassword.Text)
            WhenShown(Function(d) TypeOf d Is SetPassword,
                      Sub(d)
                          CType(d, SetPassword).TextPassword.Text = "tractor"
                          CType(d, SetPassword).ButtonOK.PerformClick()
                      End Sub)
            f.ButtonSetPassword.PerformClick()
            ' The password is read back through a new Helpers.Settings instead of Saved, so it
            ' must be reachable through that class as well.
            Assert.Equal("tractor", New Helpers.Settings().AdminPassword)
            Assert.Equal("Clear Password", f.ButtonSetPassword.Text)
            ' With a password set, the same button clears it. No dialog answer is armed for this
            ' click, so it is expected to act directly.
            f.ButtonSetPassword.PerformClick()
            ' Appending "" turns Nothing into "", so the check passes whether clearing leaves
            ' Nothing or an empty string.
            Assert.Equal("", Saved.AdminPassword & "")
            Assert.Equal("Set Password", f.ButtonSetPassword.Text)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>Fills the boxes Energy Settings requires, with numbers, so that OK may save.</summary>
    Private Shared Sub FillRequired(ByVal f As EnergySettings)
        f.TextTermCode.Text = "30"
        f.TextFirstDay.Text = "1"
        f.TextTruck.Text = "12"
        f.TextDriver.Text = "7"
    End Sub

    <Fact>
    Public Sub EnergySettingsKeepsWhatIsChanged()
        Db.Reset()
        UI.AnswerMessages()
        Using f = ShowEnergySettings()
            FillRequired(f)
            f.TextDefaultItem.Text = "PROPANE"
            f.TextFilterGroups.Text = "PR:Propane"
            f.TextCom1.Text = "Thank you for your business"
            f.CheckShowTaxRates.Checked = True
            f.CheckGPS.Checked = True
            f.CheckEODPercent.Checked = True
            f.TextCapacity.Text = "3000"
            ' SelectedIndex 1 needs at least two items in the combo box, otherwise it throws
            ' ArgumentOutOfRangeException.
            f.RadioEnergyPrintDefault.Checked = True
            f.ComboSurchargeTax.SelectedIndex = 1
            f.CheckDispatchDays.Checked = True
            f.TextDispatchDays.Text = "14"
            f.TextSMTPPort.Text = "2525"
            f.CheckLoadEnergy.Checked = True
            f.ButtonOK.PerformClick()
            UI.Pump()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        Assert.Equal("PR:Propane", Saved.filterGroup)
        ' The ticked CheckLoadEnergy box is stored as the text "Energy" in InitialProgram rather
        ' than as a Boolean.
        Assert.Equal("Energy", Saved.InitialProgram)
        Assert.Equal(3000, Saved.EnergyTruckCapacity)
        Using f = ShowEnergySettings()
            Assert.Equal({"30", "1", "12", "7", "PROPANE", "PR:Propane", "Thank you for your business", "3000", "14", "2525"},
                         {f.TextTermCode.Text, f.TextFirstDay.Text, f.TextTruck.Text, f.TextDriver.Text, f.TextDefaultItem.Text, f.TextFilterGroups.Text, f.TextCom1.Text, f.TextCapacity.Text, f.TextDispatchDays.Text, f.TextSMTPPort.Text})
            ' And is not short-circuited, so every flag is evaluated, and one True means all of
            ' them hold. ButtonGPS.Enabled is included to check that a reloaded GPS tick also
            ' enables its button. A failure does not say which flag was wrong.
            Assert.True(f.CheckShowTaxRates.Checked And f.CheckGPS.Checked And f.ButtonGPS.Enabled And f.CheckEODPercent.Checked And f.RadioEnergyPrintDefault.Checked And f.CheckDispatchDays.Checked And f.CheckLoadEnergy.Checked)
            Assert.Equal(1, f.ComboSurchargeTax.SelectedIndex)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub EnergySettingsWritesTheInvoiceAndDeliveryRanges()
        Db.Reset()
        UI.AnswerMessages()
        Using f = ShowEnergySettings()
            FillRequired(f)
            f.TextMinInvoice.Text = "1000"
            f.TextMaxInvoice.Text = "1999"
            f.TextInvoice.Text = "1005"
            f.TextMinDelivery.Text = "5000"
            f.TextMaxDelivery.Text = "5999"
            f.TextDelivery.Text = "5001"
            f.ButtonOK.PerformClick()
            UI.Pump()
        End Using
        ' Each array holds a range type code, then start, end and next. For example, the "I" row
        ' must store start 1000, end 1999 and next 1005 from the invoice boxes.
        For Each range In {({"I", 1000, 1999, 1005}), ({"D", 5000, 5999, 5001})}
            ' A count of exactly one per type means OK writes a single row for each range, not a
            ' second one next to an existing row.
            Assert.Equal(1, CInt(Db.Scalar(Db.Local, "SELECT COUNT(*) FROM invoice_ranges WHERE ir_type = ?", range(0))))
            Assert.Equal(range(1), CInt(Db.Scalar(Db.Local, "SELECT ir_start FROM invoice_ranges WHERE ir_type = ?", range(0))))
            Assert.Equal(range(2), CInt(Db.Scalar(Db.Local, "SELECT ir_end FROM invoice_ranges WHERE ir_type = ?", range(0))))
            Assert.Equal(range(3), CInt(Db.Scalar(Db.Local, "SELECT ir_next FROM invoice_ranges WHERE ir_type = ?", range(0))))
        Next
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub LetterInANumericBoxIsFlaggedAndNotSaved()
        UI.AnswerMessages()
        ' Seeding 5 makes an unsaved change visible: the stored value must still be 5 afterwards.
        Saved.EnergyTruck = 5
        Using f = ShowEnergySettings()
            FillRequired(f)
            ' This replaces the numeric 12 that FillRequired typed with a value that is not a
            ' number.
            f.TextTruck.Text = "T12"
            f.ButtonOK.PerformClick()
            UI.Pump()
            Assert.Equal("Truck is required and must be a number.", f.ErrPro.GetError(f.TextTruck))
            ' Still visible means OK refused to close the form.
            Assert.True(f.Visible)
        End Using
        ' Nothing was saved, not even the other boxes FillRequired filled, so the value stays 5
        ' after the form is disposed.
        Assert.Equal(5, Saved.EnergyTruck)
    End Sub

    <Fact>
    Public Sub DiscountLinesAreAddedUpdatedDeletedExportedAndImported()
        Db.Reset()
        UI.AnswerMessages()
        Dim file = Path.GetFullPath("discounts.txt")
        IO.File.Delete(file)
        Using f = ShowEnergySettings()
            FillRequired(f)
            f.TabControl1.SelectedTab = f.TabPage2
            For Each line In {({"FUEL1", "0.10", ""}), ({"FUEL1", "", "5"}), ({"FUEL2", "0.20", ""})}
                f.TextDiscItem.Text = line(0)
                f.TextDiscRate.Text = line(1)
                f.TextDiscPercent.Text = line(2)
                f.ButtonDiscountAdd.PerformClick()
            Next
            UI.Pump()
            Assert.Equal(2, f.DataGridDiscounts.Rows.Count)
            ' Row 1 is the second row added, FUEL2, so deleting it leaves only FUEL1.
            f.DataGridDiscounts.Rows(1).Selected = True
            f.ButtonDiscountDelete.PerformClick()
            AnswerFileDialog(file)
            f.ButtonExport.PerformClick()
            UI.Pump()
            Assert.Equal({"FUEL1,5,0.1,0,"}, IO.File.ReadAllLines(file))
            ' The file is rewritten with FUEL1 again plus a new FUEL3 whose fourth field, 100,
            ' should be stored as FUEL3's dl_xover.
            IO.File.WriteAllText(file, "FUEL1,5,0.1,0," & vbCrLf & "FUEL3,2,0,100," & vbCrLf)
            AnswerFileDialog(file)
            f.ButtonImport.PerformClick()
            UI.Pump()
            f.ButtonOK.PerformClick()
            UI.Pump()
        End Using
        ' Each message is cut from its first colon, which ignores its title. A message without a
        ' colon would make Substring(-1) throw. Exactly one message, the import notice, may
        ' appear.
        Assert.Equal({": Discounts have been imported"}, UI.Messages.Select(Function(m) m.Substring(m.IndexOf(":"))))
        ' Two rows after OK means the repeated FUEL1 was not doubled, FUEL3 was added, and the
        ' deleted FUEL2 did not return.
        Assert.Equal(2, CInt(Db.Scalar(Db.Local, "SELECT COUNT(*) FROM discount_lines")))
        Assert.Equal(100.0, CDbl(Db.Scalar(Db.Local, "SELECT dl_xover FROM discount_lines WHERE dl_item = ?", "FUEL3")))
    End Sub

    <Fact>
    Public Sub APercentAddedForOneItemIsNotAddedToTheNext()
        Db.Reset()
        UI.AnswerMessages()
        Using f = ShowEnergySettings()
            FillRequired(f)
            f.TabControl1.SelectedTab = f.TabPage2
            f.TextDiscItem.Text = "FUEL1"
            f.TextDiscPercent.Text = "5"
            f.ButtonDiscountAdd.PerformClick()
            ' The percent box still holds "5" from FUEL1 when FUEL2 is added, so FUEL2's stored
            ' percent of 0 shows that adding a line does not carry the percent over.
            f.TextDiscItem.Text = "FUEL2"
            f.TextDiscRate.Text = "0.20"
            f.ButtonDiscountAdd.PerformClick()
            f.ButtonOK.PerformClick()
            UI.Pump()
        End Using
        Assert.Empty(UI.Messages)
        ' Convert.ToString turns a DBNull into "", so a FUEL2 with no stored percent gives
        ' "FUEL2:" and fails, just as a carried-over 5 would.
        Assert.Equal("FUEL1:5|FUEL2:0", String.Join("|", {"FUEL1", "FUEL2"}.Select(Function(i) i & ":" & Convert.ToString(Db.Scalar(Db.Local, "SELECT dl_percent FROM discount_lines WHERE dl_item = ?", i)))))
    End Sub

    <Fact>
    Public Sub TestEmailReachesTheMailServer()
        UI.AnswerMessages()
        ' The folder where delivered mail files are counted before the click and searched
        ' afterwards.
        Dim inbox = "/srv/smtp/new"
        ' The recipient comes only from this saved setting, and the mail's To header is checked
        ' against it.
        Saved.EODEmailTo = "office@coop.test"
        Using f = ShowEnergySettings()
            f.TabControl1.SelectedTab = f.TabPage4
            f.CheckEmailEOD.Checked = True
            f.TextSMTPServer.Text = "127.0.0.1"
            f.TextSMTPPort.Text = "2525"
            f.TextEmailFromAddress.Text = "truck12@coop.test"
            ' The count is taken just before the click, so a change in it signals a new delivery.
            Dim before = Directory.GetFiles(inbox).Length
            f.ButtonTestEmail.PerformClick()
            ' The loop ends when the file count changes or after ten seconds. On timeout no file
            ' matches, mail is Nothing and NotNull fails.
            Dim until = Date.Now.AddSeconds(10)
            Do While Directory.GetFiles(inbox).Length = before And Date.Now < until
                UI.Pump(100)
            Loop
        End Using
        ' The first file that mentions the sender address is the one checked for the recipient and
        ' the subject text.
        Dim mail = Directory.GetFiles(inbox).Select(Function(m) IO.File.ReadAllText(m)).FirstOrDefault(Function(m) m.Contains("truck12@coop.test"))
        Assert.NotNull(mail)
        Assert.Contains("To: office@coop.test", mail)
        Assert.Contains("Test Email", mail)
    End Sub

    <Fact>
    Public Sub EachPortSetupSavesItsPortAndBaud()
        UI.AnswerMessages()
        ' CreateDirectory does nothing if the desktop folder already exists; this only makes sure
        ' it exists before the dialogs open.
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        ' Each entry holds a form, the name of its port combo box, the name of its baud combo box
        ' (Nothing when it has none) and a reader for the saved port and baud. The reader is a
        ' function so it runs after OK rather than when the list is built. The Ithaca reader
        ' returns 19200 itself because that dialog has no baud box.
        Dim dialogs As New List(Of Tuple(Of Form, String, String, Func(Of Integer())))From {
            Tuple.Create(Of Form, String, String, Func(Of Integer()))(New SetupEMH, "ComboEMHComm", "ComboEMHBaud", Function() {Saved.EMHCommPort, Saved.EMHBaudRate}),
            Tuple.Create(Of Form, String, String, Func(Of Integer()))(New SetupEpson, "ComboEpsonComm", "ComboEpsonBaud", Function() {Saved.EpsonCommPort, Saved.EpsonBaudRate}),
            Tuple.Create(Of Form, String, String, Func(Of Integer()))(New SetupGPS, "ComboGPSComm", "ComboGPSBaud", Function() {Saved.GPSCommPort, Saved.GPSBaudRate}),
            Tuple.Create(Of Form, String, String, Func(Of Integer()))(New SetupMidcom, "ComboMidcomComm", "ComboMidcomBaud", Function() {Saved.MidcomCommPort, Saved.MidcomBaudRate}),
            Tuple.Create(Of Form, String, String, Func(Of Integer()))(New SetupNeptune, "ComboNeptuneComm", "ComboNeptuneBaud", Function() {Saved.NeptuneCommPort, Saved.NeptuneBaudRate}),
            Tuple.Create(Of Form, String, String, Func(Of Integer()))(New SetupIthaca, "ComboIthacaComm", Nothing, Function() {Saved.IthacaCommPort, 19200})}
        For Each d In dialogs
            Using f = d.Item1
                f.Show()
                UI.Pump()
                ' Controls.Find with True searches nested containers. The (0) index throws when no
                ' control has that name. "7" must be one of the combo box's values, and it is read
                ' back as the Integer 7.
                CType(f.Controls.Find(d.Item2, True)(0), ComboBox).SelectedValue = "7"
                If d.Item3 IsNot Nothing Then CType(f.Controls.Find(d.Item3, True)(0), ComboBox).SelectedValue = "19200"
                ' Only the Midcom dialog has a buffer box, and it is filled so that OK can accept.
                If TypeOf f Is SetupMidcom Then CType(f, SetupMidcom).TextMidcomBuffer.Text = "100"
                CType(f.Controls.Find("ButtonOK", True)(0), Button).PerformClick()
                UI.Pump()
                Assert.Equal({7, 19200}, d.Item4.Invoke())
            End Using
        Next
        Assert.Empty(UI.Messages)
        ' This dialog takes the port with its "COM" prefix and keeps its choice in the current
        ' user's registry rather than in MySettings.
        Using f As New newLCSetup
            f.Show()
            UI.Pump()
            f.ComboLCMeters.Text = "1"
            f.ComboMidcomComm.SelectedValue = "COM7"
            f.ComboMidcomBaud.SelectedValue = "19200"
            f.ComboTimeout.Text = "100"
            f.ButtonOK.PerformClick()
            UI.Pump()
        End Using
        ' OpenSubKey returns Nothing when the key is missing, and the GetValue calls below then
        ' throw.
        Dim lcr = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Liquid Controls\LCR\Environment")
        Assert.Equal({"COM7", "19200"}, {CStr(lcr.GetValue("PortName")), CStr(lcr.GetValue("Baud"))})
    End Sub

    <Fact>
    Public Sub EodReportSelectionSavesItsOrder()
        UI.AnswerMessages()
        ' Clearing the order first means the reopened form's ticks can only come from this save.
        Saved.EODReportOrder = Nothing
        Using f As New EODReportSelection
            f.Show()
            UI.Pump()
            f.CheckDailyRecap.Checked = True
            f.CheckInventory.Checked = True
            f.ButtonOK.PerformClick()
        End Using
        ' The boxes were ticked DailyRecap first, yet Inventory comes first, so the stored order
        ' does not follow the order of ticking.
        Assert.Equal("Inventory,DailyRecap", Saved.EODReportOrder)
        Using f As New EODReportSelection
            f.Show()
            UI.Pump()
            ' The ticks are restored from the saved order text, and a report not named there,
            ' DriverActivity, stays unticked.
            Assert.True(f.CheckDailyRecap.Checked And f.CheckInventory.Checked And Not f.CheckDriverActivity.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub PrinterBrowserSavesItsChoice()
        UI.AnswerMessages()
        Saved.ThermalPrinter = Nothing
        ' InstalledPrinters(0) needs at least one installed printer, otherwise it throws.
        Dim printer = Drawing.Printing.PrinterSettings.InstalledPrinters(0)
        Dim eodShown As Boolean
        Using f = ShowEnergySettings()
            f.TabControl1.SelectedTab = f.TabPage4
            f.CheckIthaca.Checked = True
            WhenShown(Function(d) TypeOf d Is PrinterBrowser,
                      Sub(d)
                          With CType(d, PrinterBrowser)
                              .ComboPrinter.SelectedValue = printer
                              .TextMeterBlockLength.Text = "12"
                              .CheckEOD.Checked = True
                              .ButtonOK.PerformClick()
                          End With
                      End Sub)
            f.ButtonSelectPrinter.PerformClick()
            ' Everything is compared as strings: the block length 12 becomes "12", and CStr(True)
            ' becomes "True", which shows that ticking CheckEOD stores noEodToThermal as True.
            Assert.Equal({printer, "12", "True"}, {Saved.ThermalPrinter, CStr(Saved.meterBlockLength), CStr(Saved.noEodToThermal)})
            ' The second opening records whether the dialog shows the saved EOD tick, then accepts
            ' without changes, so the flag must survive a plain OK.
            WhenShown(Function(d) TypeOf d Is PrinterBrowser,
                      Sub(d)
                          eodShown = CType(d, PrinterBrowser).CheckEOD.Checked
                          CType(d, PrinterBrowser).ButtonOK.PerformClick()
                      End Sub)
            f.ButtonSelectPrinter.PerformClick()
        End Using
        Assert.True(eodShown)
        Assert.True(Saved.noEodToThermal)
    End Sub

End Class
