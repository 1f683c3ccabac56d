Imports BelmeNia

''' <summary>
''' The driver's list of calls (Deliveries) and the screens around it, on a local database holding
''' calls for drivers 7 and 8, put in afresh for each test: driver 7 has two open calls, 1001/1 on
''' route R1 scheduled March 5 (a new call) and 1002/1 on route R2 scheduled March 6, and one
''' delivered call, 1001/2; driver 8 has one open call.
''' </summary>
Public Class DeliveriesTests
    Implements IClassFixture(Of DeviceLines)

    ''' <summary>
    ''' xUnit makes a new instance for each test, so this runs before every test. It rebuilds the
    ''' databases, clears any captured failure, restores default settings and puts in the calls
    ''' below.
    ''' </summary>
    Public Sub New()
        Db.Reset()
        failure = Nothing
        ' Each setting's default is stored as an invariant string, and its type converter turns it
        ' back into the property's type. Values one test changed therefore never reach the next
        ' test.
        For Each setting As Configuration.SettingsProperty In BelmeNia.My.MySettings.Default.Properties
            BelmeNia.My.MySettings.Default(setting.Name) = ComponentModel.TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(CStr(setting.DefaultValue))
        Next
        ' The list shows only this driver's calls.
        BelmeNia.My.MySettings.Default.EnergyDriver = "7"
        For Each statement As String In {
            "INSERT INTO account_master (am_account, am_display, am_company, am_firstname, am_lastname, am_phone, am_cod, am_budget) VALUES (1001, 'ANDERSON FARMS', 'ANDERSON FARMS', 'ERIK', 'ANDERSON', '5155550101', 'C', 0)",
            "INSERT INTO account_master (am_account, am_display, am_company, am_firstname, am_lastname, am_phone, am_cod, am_budget) VALUES (1002, 'BERG DAIRY', 'BERG DAIRY', '', '', '5155550102', 'C', 0)",
            "INSERT INTO tank_master (tm_account, tm_tank, tm_desc, tm_fuel, tm_size, tm_billthru, tm_lat, tm_long, tm_nextdd, tm_nextfill, tm_budg, tm_comment1, tm_comment2, tm_comment3, tm_comment4, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5) VALUES (1001, 1, 'HOUSE TANK', 'P', 500, 0, 42.03, -93.62, 4200, #2026-03-10#, 'N', 'BEHIND GARAGE', '', '', '', 'CALL AHEAD', '', '', '', '')",
            "INSERT INTO tank_master (tm_account, tm_tank, tm_desc, tm_fuel, tm_size, tm_billthru, tm_lat, tm_long, tm_nextdd, tm_nextfill, tm_budg, tm_comment1, tm_comment2, tm_comment3, tm_comment4, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5) VALUES (1001, 2, 'SHOP TANK', 'P', 250, 0, 42.03, -93.62, 4300, #2026-03-12#, 'N', '', '', '', '', '', '', '', '', '')",
            "INSERT INTO tank_master (tm_account, tm_tank, tm_desc, tm_fuel, tm_size, tm_billthru, tm_lat, tm_long, tm_nextdd, tm_nextfill, tm_budg, tm_comment1, tm_comment2, tm_comment3, tm_comment4, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5) VALUES (1002, 1, 'BARN TANK', 'P', 1000, 0, 42.01, -93.45, 4400, #2026-03-14#, 'N', '', '', '', '', '', '', '', '', '')",
            "INSERT INTO item_master (im_item, im_desc, im_display) VALUES ('LP', 'PROPANE', 'PROPANE')"}
            ' Each statement runs on its own, because Execute runs a single command.
            Db.Execute(Db.Local, statement)
        Next
        ' The new call: fill N, 250 gallons at 2.1, pay type CA, PO-1, billed to account 1002, and
        ' fc_newCall Y.
        PutCall(1001, 1, 20260301, 81500, 0, 7, "R1", "ANDERSON FARMS", #3/5/2026#, "N", 250, 2.1, "CA", "PO-1", 1002, "Y")
        PutCall(1002, 1, 20260302, 90000, 0, 7, "R2", "BERG DAIRY", #3/6/2026#, "Y", 0, 0, "", "", 0, "")
        ' Status 8 marks this call delivered; the open calls have status 0.
        PutCall(1001, 2, 20260220, 100000, 8, 7, "R1", "ANDERSON FARMS", #2/22/2026#, "Y", 0, 0, "", "", 0, "")
        ' Driver 8's call has the same account and tank as one of driver 7's, so queries that must
        ' tell them apart also filter on fc_driver.
        PutCall(1002, 1, 20260303, 90000, 0, 8, "R1", "BERG DAIRY", #3/5/2026#, "Y", 0, 0, "", "", 0, "")
    End Sub

    ''' <summary>Puts in a propane call, requested March 4, with the fields a download gives.</summary>
    Private Shared Sub PutCall(account As Integer, tank As Integer, callDate As Integer, time As Integer, status As Integer, driver As Integer, route As String, name As String, scheduled As Date, fill As String, gallons As Double, price As Double, payType As String, po As String, billTo As Integer, newCall As String)
        ' The 18 placeholders take the arguments in order. fc_date2 gets the call date as text,
        ' and fc_callID is C plus the time, so 81500 gives C81500; pulled and modified start at 0.
        Db.Execute(Db.Local, "INSERT INTO fuel_calls (fc_account, fc_tank, fc_date, fc_time, fc_date2, fc_status, fc_driver, fc_route, fc_name, fc_sdate, fc_fill, fc_quantity, fc_upr, fc_paytype, fc_poNumber, fc_billToOnFly, fc_newCall, fc_callID, " &
                   "fc_modified, fc_pulled, fc_discount, fc_rdate, fc_scheduled, fc_sseq, fc_struck, fc_item1, fc_overrideCOD, fc_leak, fc_runout, fc_type, fc_dnot, fc_fuel, fc_use, fc_delivery, fc_pfull, fc_ouser, fc_address1, fc_address2, fc_city, fc_state, " &
                   "fc_homephone, fc_cellphone, fc_ocomment1, fc_ocomment2, fc_ccomment1, fc_ccomment2, fc_armemo, fc_contact, fc_bigComment) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, " &
                   "0, 0, 0, #2026-03-04#, 'Y', 1, 3, 'LP', 'N', 'N', 'N', 'LP', 'Y', 'P', 'H', 'B', 30, 'KAREN', '12 ELM RD', '', 'AMES', 'IA', '5155550101', '', 'GATE CODE 4455', '', '', '', '', '', '')",
                   account, tank, callDate, time, CStr(callDate), status, driver, route, name, scheduled, fill, gallons, price, payType, po, billTo, newCall, "C" & time)
    End Sub

    ''' <summary>The calls the list shows, as account/tank, in its order.</summary>
    Private Shared Function Shown(f As Deliveries) As String
        ' Reads the rows in display order, so the result reflects both the current filter and any
        ' sort.
        Return String.Join(" ", f.DataGridCalls.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("fc_account").Value & "/" & r.Cells("fc_tank").Value))
    End Function

    ''' <summary>Selects the list's row of the call, as a click on it does.</summary>
    Private Shared Sub SelectCall(f As Deliveries, account As Integer, tank As Integer)
        ' First fails the test if the call is not listed. The cells hold Objects, compared to the
        ' Integers by late binding.
        Dim row = f.DataGridCalls.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("fc_account").Value = account AndAlso r.Cells("fc_tank").Value = tank)
        ' Moving the current cell moves the current row, which the form reacts to; the pump lets
        ' those handlers run.
        f.DataGridCalls.CurrentCell = row.Cells("fc_name")
        row.Selected = True
        UI.Pump(100)
    End Sub

    <Fact>
    Public Sub OpenCallsShowForTheDriverRouteAndDate()
        UI.AnswerMessages()
        Using f As New Deliveries
            f.Show()
            UI.Pump()
            ' Driver 7's two open calls; the delivered call and driver 8's call are left out.
            Assert.Equal("1001/1 1002/1", Shown(f))
            ' A sort the driver picks is kept when the list is filtered again.
            f.DataGridCalls.Sort(f.DataGridCalls.Columns("fc_name"), ComponentModel.ListSortDirection.Descending)
            ' Setting the text filters at once, so no pump is needed before the check.
            f.TextRoute.Text = "R1"
            Assert.Equal("1001/1", Shown(f))
            f.TextRoute.Text = ""
            ' With the route filter gone both calls return, still in the descending name order
            ' picked above.
            Assert.Equal("1002/1 1001/1", Shown(f))
            ' Only the call scheduled on that day remains.
            f.DateTimeScheduledDateFilter.Value = #3/6/2026#
            Assert.Equal("1002/1", Shown(f))
        End Using
        Assert.Empty(UI.Messages)
        ' The picked date was stored in the settings.
        Assert.Equal(#3/6/2026#, BelmeNia.My.MySettings.Default.scheduledDateFilter)
    End Sub

    <Fact>
    Public Sub PickingACallHandsItBackAndMarksItPulled()
        UI.AnswerMessages()
        Using f As New Deliveries
            ' Armed before ShowDialog, which blocks. The action runs inside the dialog's modal
            ' loop once the dialog is visible.
            OnDialog(Of Deliveries)(Sub(d)
                                        UI.Pump()
                                        SelectCall(d, 1001, 1)
                                        ' Calls the form's private double-click handler directly,
                                        ' for column 3 of row 0, the first listed call.
                                        Handler(d, "DataGridCalls_CellContentDoubleClick", New DataGridViewCellEventArgs(3, 0))
                                    End Sub)
            Assert.Equal(DialogResult.OK, f.ShowDialog())
            ' Exceptions raised inside the dialog are held in failure; rethrowing them here fails
            ' the test.
            If failure IsNot Nothing Then Throw failure
            ' The form hands back the picked call's fields, matching what PutCall stored for
            ' 1001/1.
            Assert.Equal("1001|1|LP|250|2.1|CA|True|1002|20260301|81500|PO-1", String.Join("|", f.AcctNumber, f.TankNumber, f.ItemNumber, f.MaxGallons, f.UnitPrice, f.Paytype, f.CallBillTo, f.BillToAccount, f.CallDate, f.CallTime, f.poNumber))
        End Using
        Assert.Empty(UI.Messages)
        ' Only the picked call was marked pulled.
        Assert.Equal("1001|1", Fields(Db.Local, "SELECT fc_account, fc_tank FROM fuel_calls WHERE fc_pulled = 1"))
        Assert.Equal("1", Fields(Db.Local, "SELECT COUNT(*) FROM fuel_calls WHERE fc_pulled = 1"))
    End Sub

    <Fact>
    Public Sub MarkingACallDeliveredTakesItOffTheList()
        UI.AnswerMessages()
        Using f As New Deliveries
            f.Show()
            UI.Pump()
            SelectCall(f, 1002, 1)
            f.ButtonDelivered.PerformClick()
            ' The delivered call leaves the open list at once.
            Assert.Equal("1001/1", Shown(f))
        End Using
        Assert.Empty(UI.Messages)
        ' Expects status 8, modified 1, a closing note naming driver 7, and today's date as
        ' yyyyMMdd. The query filters on fc_driver because driver 8 has the same account and tank.
        Assert.Matches("^8\|1\|Driver 7 Marked as Delivered on .+\|" & Today.ToString("yyyyMMdd") & "$", Fields(Db.Local, "SELECT fc_status, fc_modified, fc_closingInfo, fc_closingDate FROM fuel_calls WHERE fc_account = 1002 AND fc_driver = 7"))
    End Sub

    <Fact>
    Public Sub AcceptingTheNewCallClearsItsMark()
        UI.AnswerMessages()
        Using f As New Deliveries
            f.Show()
            UI.Pump()
            ' Row 0 is 1001/1, the call with fc_newCall Y, shown in salmon.
            Assert.Equal(Drawing.Color.Salmon, f.DataGridCalls.Rows(0).DefaultCellStyle.BackColor)
            ' With no row picked, the button clears row 0's mark.
            f.ButtonAcceptNewCall.PerformClick()
            Assert.NotEqual(Drawing.Color.Salmon, f.DataGridCalls.Rows(0).DefaultCellStyle.BackColor)
        End Using
        Assert.Empty(UI.Messages)
        ' The table keeps the cleared mark as an empty string.
        Assert.Equal("", Fields(Db.Local, "SELECT fc_newCall FROM fuel_calls WHERE fc_account = 1001 AND fc_tank = 1"))
    End Sub

    <Fact>
    Public Sub ShowDeliveredListsTheDeliveredCallsAndPutsOneBack()
        UI.AnswerMessages()
        Using f As New Deliveries
            f.Show()
            UI.Pump()
            ' Switches the list to delivered calls, so only 1001/2 shows.
            f.ButtonShowDelivered.PerformClick()
            Assert.Equal("1001/2", Shown(f))
            SelectCall(f, 1001, 2)
            ' Marking an already delivered call puts it back as open. It leaves the delivered
            ' list, and its status and modified flag return to 0.
            f.ButtonDelivered.PerformClick()
            Assert.Equal("", Shown(f))
            f.ButtonShowDelivered.PerformClick()
            ' Back on the open list, the restored call shows with the two others.
            Assert.Equal("1001/2 1001/1 1002/1", Shown(f))
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("0|0", Fields(Db.Local, "SELECT fc_status, fc_modified FROM fuel_calls WHERE fc_account = 1001 AND fc_tank = 2"))
    End Sub

    <Fact>
    Public Sub ClearingTheDateFilterShowsEveryDate()
        UI.AnswerMessages()
        ' Set before the form opens, so the form starts with this filter loaded into its picker.
        BelmeNia.My.MySettings.Default.scheduledDateFilter = #3/6/2026#
        Using f As New Deliveries
            f.Show()
            UI.Pump()
            Assert.Equal("1002/1", Shown(f))
            Assert.Equal(#3/6/2026#, f.DateTimeScheduledDateFilter.Value)
            ' Clearing removes the filter and resets the saved setting to Nothing.
            f.ButtonClearDate.PerformClick()
            Assert.Equal("1001/1 1002/1", Shown(f))
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal(Nothing, BelmeNia.My.MySettings.Default.scheduledDateFilter)
    End Sub

    <Fact>
    Public Sub SendANoteToDispatch()
        UI.AnswerMessages()
        ' After the send, the mail is looked for as files in this folder.
        Dim inbox = "/srv/smtp/new"
        With BelmeNia.My.MySettings.Default
            ' Sends go to a mail server on this machine at port 2525.
            .EnergySMTPServer = "127.0.0.1"
            .EnergySMTPPort = 2525
            .emailFromAddress = "dispatch@coop.test"
        End With
        Using f As New Deliveries
            f.Show()
            UI.Pump()
            SelectCall(f, 1001, 1)
            ' Finds the Form whose direct child Label reads exactly this prompt, types the note
            ' into its single TextBox and presses its accept button. It is armed before the click
            ' because the prompt is modal.
            OnDialog(Of Form)(Sub(box)
                                  box.Controls.OfType(Of TextBox).Single.Text = "Gate 4455 is locked, call the house"
                                  box.AcceptButton.PerformClick()
                              End Sub, "Note to dispatch:")
            f.ButtonSendNote.PerformClick()
        End Using
        ' Exactly one message, confirming the send.
        Assert.Equal({"Send Note to Dispatch: Your note was sent to dispatch."}, UI.Messages)
        ' Found by its text, since the folder can hold other mail.
        Dim mail = Directory.GetFiles(inbox).Select(Function(m) IO.File.ReadAllText(m)).FirstOrDefault(Function(m) m.Contains("Gate 4455 is locked"))
        Assert.NotNull(mail)
        Assert.Contains("To: dispatch@coop.test", mail)
        ' The subject carries the driver number, account name and number, and tank.
        Assert.Contains("Subject: Note from driver 7: ANDERSON FARMS (1001) tank 1", mail)
    End Sub

    <Fact>
    Public Sub PrintAFuelCall()
        UI.AnswerMessages()
        ' A NULL first name must not stop the print; the last name then stands alone on its line.
        Db.Execute(Db.Local, "UPDATE account_master SET am_firstname = NULL WHERE am_account = 1001")
        Using f As New Deliveries
            f.Show()
            UI.Pump()
            SelectCall(f, 1001, 1)
            ' The print asks for the printer first; OK takes the default one.
            Dim answer As New Timer With {.Interval = 200}
            AddHandler answer.Tick, Sub()
                                        ' Matched by type name because the dialog's type is not
                                        ' referenced. ToList copies the list first, since clicking
                                        ' OK closes the form and changes OpenForms.
                                        For Each dialog In Application.OpenForms.Cast(Of Form).Where(Function(d) d.GetType.Name = "DialogForm").ToList
                                            answer.Stop()
                                            ' AllControls searches nested containers for the OK
                                            ' button.
                                            AllControls(dialog).OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                        Next
                                    End Sub
            answer.Start()
            Dim text = Printed(Sub() f.ButtonPrint.PerformClick(), "FUEL CALL")
            ' Any run of spaces may separate the label from the account number.
            Assert.Matches("ACCOUNT: +1001", text)
            Assert.Contains("ANDERSON FARMS", text)
            Assert.Contains("GATE CODE 4455", text)
            Assert.Contains("CALL AHEAD", text)
            ' In multiline mode this matches a line holding only the last name.
            Assert.Matches("(?m)^ANDERSON$", text)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub DeliveryMapsListsTheMapsFolder()
        ' The maps folder beside the test binaries, where the form looks for map files.
        Dim maps = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "maps")
        Directory.CreateDirectory(maps)
        For Each name In {"route R1.pdf", "route R2.pdf"}
            ' Empty files are enough, since only the names are listed.
            File.WriteAllText(Path.Combine(maps, name), "")
        Next
        ' Turning mapping on is what makes the Show Map button visible.
        Helpers.EnableMapping = True
        Using f As New Deliveries
            f.Show()
            UI.Pump()
            Assert.True(f.ButtonShowMap.Visible)
            OnDialog(Of DeliveryMaps)(Sub(d)
                                          ' The first column numbers the rows 1 and 2. The file
                                          ' names are sorted before joining, so the check does not
                                          ' depend on listing order.
                                          Assert.Equal("1 2|route R1.pdf route R2.pdf", String.Join(" ", d.ListViewMaps.Items.Cast(Of ListViewItem).Select(Function(i) i.Text)) & "|" & String.Join(" ", d.ListViewMaps.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).OrderBy(Function(n) n)))
                                          d.Close()
                                      End Sub)
            f.ButtonShowMap.PerformClick()
            If failure IsNot Nothing Then Throw failure
        End Using
    End Sub

    <Fact>
    Public Sub HiddenColumnsStayHidden()
        UI.AnswerMessages()
        Using f As New Deliveries
            f.Show()
            UI.Pump()
            OnDialog(Of HideDriverDeliveries)(Sub(d)
                                                  ' Unchecking the city and bill-to boxes hides those
                                                  ' columns.
                                                  d.CheckBoxLPCITY.Checked = False
                                                  d.CheckBoxBillTo.Checked = False
                                                  d.ButtonOK.PerformClick()
                                              End Sub)
            f.ButtonHideDeliveries.PerformClick()
            If failure IsNot Nothing Then Throw failure
            ' Hidden columns are saved as their names joined by commas.
            Assert.Equal("fc_city,fc_billTo", BelmeNia.My.MySettings.Default.DeliveriesColumns)
            Dim hidden = Function() String.Join(" ", f.DataGridCalls.Columns.Cast(Of DataGridViewColumn).Where(Function(c) Not c.Visible).Select(Function(c) c.Name))
            ' The two chosen columns plus those hidden regardless, in the grid's column order.
            Assert.Equal("fc_discount fc_callID fc_billTo fc_city fc_leak fc_runout fc_modified fc_lastfill fc_overrideCOD fc_lastDeliberyDate fc_invoiceNumber fc_billToOnFly", hidden())
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub DriverDeliveriesTotalsAndPrintsTheFilteredDriver()
        UI.AnswerMessages()
        ' Each array is driver, account, tank, gallons and amount. The invoice number is 500 +
        ' tank × account, giving 1501, 1502 and 2502, all different.
        For Each line In {({7, 1001, 1, 150.0, 375.0}), ({7, 1002, 1, 100.0, 250.0}), ({8, 1001, 2, 40.0, 100.0})}
            Db.Execute(Db.Local, "INSERT INTO invoice_header (ih_invoice, ih_account, ih_invdate, ih_driver, ih_status) VALUES (?, ?, ?, ?, 0)", 500 + line(2) * line(1), line(1), Today, line(0))
            Db.Execute(Db.Local, "INSERT INTO invoice_detail (id_invoice, id_account, id_invdate, id_seq, id_item, id_desc, id_qty, id_amt, id_driver, id_ddcno, id_tank) VALUES (?, ?, ?, 1, 'LP', 'PROPANE', ?, ?, ?, ?, ?)", 500 + line(2) * line(1), line(1), Today, line(3), line(4), line(0), line(1), line(2))
        Next
        ' The register's output is read back from a file named after the port number the
        ' DeviceLines fixture gives.
        Dim printout As String = "COM" & DeviceLines.Epson & ".txt"
        ' Deleted first so the checks see only this run's print.
        File.Delete(printout)
        With BelmeNia.My.MySettings.Default
            .EnableEpson = True
            .EpsonCommPort = DeviceLines.Epson
            .EpsonBaudRate = 9600
            .EnergyDriverDelDefault = 7
        End With
        Using f As New DriverDeliveries
            f.Show()
            UI.Pump()
            ' Driver 7's totals: 150 + 100 = 250.00 gallons and 375 + 250 = $625.00. The second
            ' pair shows the same totals.
            Assert.Equal("250.00|$625.00|250.00|$625.00", String.Join("|", f.TextQuantity.Text, f.TextAmount.Text, f.TextQuantity2.Text, f.TextAmount2.Text))
            ' Typing driver 8 refilters at once, leaving only that driver's 40 gallons and $100.
            f.TextBoxDriver.Text = "8"
            Assert.Equal("40.00|$100.00", f.TextQuantity.Text & "|" & f.TextAmount.Text)
            f.ButtonPrint.PerformClick()
        End Using
        ' Gives the printout time to reach the file.
        Threading.Thread.Sleep(1000)
        ' The label is padded: DRIVER and two spaces, then 23 spaces before the driver number.
        Assert.Contains("DRIVER  " & New String(" "c, 23) & "8" & vbCrLf, File.ReadAllText(printout))
        Assert.Contains("QTY     " & New String(" "c, 19) & "40.00" & vbCrLf, File.ReadAllText(printout))
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub DriverDeliveriesPrintsToTheNeptuneRegister()
        UI.AnswerMessages()
        Dim printout As String = "COM" & DeviceLines.Neptune & ".txt"
        File.Delete(printout)
        With BelmeNia.My.MySettings.Default
            .EnableNeptune = True
            .NeptuneCommPort = DeviceLines.Neptune
            .NeptuneBaudRate = 9600
        End With
        Using f As New DriverDeliveries
            f.Show()
            UI.Pump()
            ' With Neptune enabled, the print option shows already enabled and checked.
            Assert.True(f.CheckPrintNS.Visible And f.CheckPrintNS.Enabled And f.CheckPrintNS.Checked)
            f.ButtonPrint.PerformClick()
        End Using
        Threading.Thread.Sleep(500)
        Assert.StartsWith("DRIVER DELIVERIES REPORT" & vbCrLf, File.ReadAllText(printout))
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub CallTransferUploadsModifiedCallsAndDownloadsChangedOnes()
        UI.AnswerMessages()
        ' Marks 1001/1 changed locally, so it counts as one upload.
        Db.Execute(Db.Local, "UPDATE fuel_calls SET fc_modified = 1 WHERE fc_account = 1001 AND fc_tank = 1")
        ' Each array holds account, seq, call date, time, updated stamp as yyyyMMddHHmmss, and
        ' status.
        For Each c In {({1001, 1, 20260301, 81500, 20260228100000, 0}), ({1002, 1, 20260302, 90000, 20260301130000, 7}), ({1002, 1, 20260310, 70000, 20260310093000, 0})}
            Db.Execute(Db.ISeries(), "INSERT INTO U7LPCALLS (LPCNO, LPSEQ, LPDATE, LPTIME, LPUPDATED, LPSTATUS, LPNAME, LPDRVR, LPROUTE, LPSCHD, LPFILL, LPQTY, LPITEM) VALUES (?, ?, ?, ?, ?, ?, 'BERG DAIRY', 7, 'R2', 'N', 'Y', 0, 'LP')", c(0), c(1), c(2), c(3), c(4), c(5))
        Next
        ' Only the two rows updated after this time count for download.
        BelmeNia.My.MySettings.Default.OfficeLastUpdate = #3/1/2026 12:00:00 PM#
        Using iSeries As New oConn, f As New CallTransfer
            iSeries.Open()
            f.Connection = iSeries
            f.Show()
            UI.Pump()
            ' Two calls to download and one to upload.
            Assert.Equal("2|1", f.LabelCountDown.Text & "|" & f.LabelCountUp.Text)
            f.ButtonDownload.PerformClick()
            Assert.Equal("0|0", f.LabelCountDown.Text & "|" & f.LabelCountUp.Text)
        End Using
        Assert.Empty(UI.Messages)
        ' The uploaded call carries its schedule: scheduled Y, the scheduled date as a number, seq
        ' 1 and truck 3, taken from PutCall's fixed values.
        Assert.Equal("Y|20260305|1|3|2", Fields(Db.ISeries(), "SELECT LPSCHD, LPSDATE, LPSSEQ, LPSTRUCK, LPSTATUS FROM U7LPCALLS WHERE LPCNO = 1001"))
        ' Locally, the call downloaded with status 7 is gone and the new call from the iSeries was
        ' added. No call is left marked modified.
        Assert.Equal("1001/1/20260301/0 1001/2/20260220/0 1002/1/20260303/0 1002/1/20260310/0", Fields(Db.Local, "SELECT group_concat(fc_account || '/' || fc_tank || '/' || fc_date || '/' || fc_modified, ' ') FROM (SELECT * FROM fuel_calls ORDER BY fc_account, fc_tank, fc_date)"))
    End Sub

    <Fact>
    Public Sub ACallDownloadedByCallTransferCanBePicked()
        UI.AnswerMessages()
        ' A call for route R3: 300 gallons at 1.95, pay type CH, PO-77 and bill-to account 1001.
        Db.Execute(Db.ISeries(), "INSERT INTO U7LPCALLS (LPCNO, LPSEQ, LPDATE, LPTIME, LPUPDATED, LPSTATUS, LPNAME, LPDRVR, LPROUTE, LPSCHD, LPSDATE, LPFILL, LPQTY, LPITEM, LPUPR, LPEYN1, LPDSC1, LPDT1, LPOCMT1) VALUES (1002, 1, 20260304, 70000, 20260304093000, 0, 'BERG DAIRY', 7, 'R3', 'Y', 20260307, 'N', 300, 'LP', 1.95, 'CH', 'PO-77', 1001, 'BACK GATE')")
        BelmeNia.My.MySettings.Default.OfficeLastUpdate = #3/1/2026 12:00:00 PM#
        Using iSeries As New oConn, f As New CallTransfer
            iSeries.Open()
            f.Connection = iSeries
            f.Show()
            UI.Pump()
            f.ButtonDownload.PerformClick()
        End Using
        ' Filtered to route R3, the list holds only the downloaded call, so row 0 below is that
        ' call.
        BelmeNia.My.MySettings.Default.DriverDefaultRoute = "R3"
        Using f As New Deliveries
            f.Show()
            UI.Pump()
            SelectCall(f, 1002, 1)
            ' The comments and gallons come from the downloaded fields.
            Assert.Equal("BACK GATE|300", f.TextComments1.Text & "|" & f.TextGallons.Text)
            Handler(f, "DataGridCalls_CellContentDoubleClick", New DataGridViewCellEventArgs(3, 0))
            Assert.Equal(DialogResult.OK, f.DialogResult)
            Assert.Equal("1002|1|LP|300|1.95|CH|True|1001|20260304|70000|PO-77", String.Join("|", f.AcctNumber, f.TankNumber, f.ItemNumber, f.MaxGallons, f.UnitPrice, f.Paytype, f.CallBillTo, f.BillToAccount, f.CallDate, f.CallTime, f.poNumber))
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub ACallWithNoPhonesOrContactShowsItsOwnDetails()
        UI.AnswerMessages()
        ' 1001/1 gets a contact and is selected first. The check then shows its values do not stay
        ' in the boxes once 1002/1 is selected.
        Db.Execute(Db.Local, "UPDATE fuel_calls SET fc_contact = 'ERIK' WHERE fc_account = 1001 AND fc_tank = 1")
        Db.Execute(Db.Local, "UPDATE fuel_calls SET fc_homephone = NULL, fc_cellphone = NULL, fc_contact = NULL, fc_ocomment1 = 'BARN DOOR' WHERE fc_account = 1002 AND fc_driver = 7")
        Using f As New Deliveries
            f.Show()
            UI.Pump()
            SelectCall(f, 1001, 1)
            SelectCall(f, 1002, 1)
            ' Missing phones show as 0 and the contact as empty.
            Assert.Equal("BARN DOOR|0|0|", String.Join("|", f.TextComments1.Text, f.TextBoxHomePhone.Text, f.TextBoxCellPhone.Text, f.TextContact.Text))
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub ArchiveCallsMovesClosedCallsUpToADateAndBack()
        UI.AnswerMessages()
        ' Four pairs of closing date and status for 1001/1, with LPCDATE equal to LPDATE.
        For Each c In {({20260110, 7}), ({20260115, 0}), ({20260210, 8}), ({20260301, 7})}
            Db.Execute(Db.ISeries(), "INSERT INTO U7LPCALLS (LPCNO, LPSEQ, LPDATE, LPTIME, LPCDATE, LPSTATUS) VALUES (1001, 1, ?, 80000, ?, ?)", c(0), c(0), c(1))
        Next
        Using f As New ArchiveCalls
            f.Show()
            f.RadioArchive.Checked = True
            f.DateTimeArchive.Value = #2/28/2026#
            f.ButtonOK.PerformClick()
            ' Calls closed by the cutoff with status 7 or 8 move to the archive. The call with
            ' status 0 and the call after the cutoff stay.
            Assert.Equal("20260115 20260301|20260110 20260210", Dates())
            f.RadioRestore.Checked = True
            ' The restore cutoff lies between the two archived dates, so only the earlier call
            ' returns.
            f.DateTimeArchive.Value = #1/31/2026#
            f.ButtonOK.PerformClick()
            Assert.Equal("20260110 20260115 20260301|20260210", Dates())
        End Using
        ' The two operations' messages, in order.
        Assert.Equal({"Archive Operation Successful: Successfully archived 2 calls", "Archive Operation Successful: Successfully restored 1 calls from archive"}, UI.Messages)
    End Sub

    ''' <summary>The call dates on the iSeries, in U7LPCALLS and in the archive U7LPCLSARC.</summary>
    Private Shared Function Dates() As String
        ' group_concat over an ordered subquery lists each table's dates in ascending order,
        ' separated by spaces.
        Return String.Join("|", {"U7LPCALLS", "U7LPCLSARC"}.Select(Function(table) Fields(Db.ISeries(), "SELECT group_concat(LPCDATE, ' ') FROM (SELECT LPCDATE FROM " & table & " ORDER BY LPCDATE)")))
    End Function

    ''' <summary>The fields of the first row, joined by "|".</summary>
    Private Shared Function Fields(connection As String, sql As String) As String
        Using conn = Db.Open(connection), cmd = conn.CreateCommand()
            cmd.CommandText = sql
            Using r = cmd.ExecuteReader()
                ' Returns Nothing when the query gives no row.
                If Not r.Read() Then Return Nothing
                ' Each field is converted with CStr, in column order.
                Return String.Join("|", Enumerable.Range(0, r.FieldCount).Select(Function(i) CStr(r(i))))
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Holds the first exception raised inside an OnDialog action; the constructor clears it before
    ''' each test.
    ''' </summary>
    Private Shared failure As Exception

    Private Shared Sub Handler(f As Form, name As String, e As EventArgs)
        ' Runs a private event handler by name with the form as sender, as if the event had fired.
        f.GetType.GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, e})
    End Sub

    ''' <summary>
    ''' Runs act on the form of type T (the one showing label, when given) once it shows, from
    ''' within its modal loop.
    ''' </summary>
    Private Shared Sub OnDialog(Of T As Form)(act As Action(Of T), Optional label As String = Nothing)
        ' The timer ticks on the UI thread, so it runs while the form's modal loop pumps.
        Dim poll As New Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  ' The label is matched only among the form's direct child
                                  ' controls.
                                  Dim d As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(o) label Is Nothing OrElse o.Controls.OfType(Of Label).Any(Function(l) l.Text = label))
                                  If d IsNot Nothing AndAlso d.Visible Then
                                      ' Stopped before the action so the action runs once.
                                      poll.Stop()
                                      Try
                                          act(d)
                                      Catch ex As Exception
                                          ' Only the first failure is kept.
                                          If failure Is Nothing Then failure = ex
                                          ' Closing ends the modal loop, so the test can go on and
                                          ' rethrow the failure.
                                          d.Close()
                                      End Try
                                  End If
                              End Sub
        poll.Start()
    End Sub

    ''' <summary>
    ''' Depth first: each control, then all its descendants, before its next sibling.
    ''' </summary>
    Private Shared Iterator Function AllControls(parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each child In AllControls(c)
                Yield child
            Next
        Next
    End Function

End Class
