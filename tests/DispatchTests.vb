Imports BelmeNia

''' <summary>
''' The fuel dispatch board on an iSeries holding three accounts with four tanks, two drivers and
''' their calls: three open (a fill, a will-call with the driver told, a scheduled one), a
''' delivered and a cancelled one, and an invoiced one of last year; put in afresh for each test.
''' </summary>
Public Class DispatchTests

    ''' <summary>
    ''' Set once when the class is first used and shared by every test, so seeded dates and expected
    ''' dates are both reckoned from the same day. They still agree if a run crosses midnight.
    ''' </summary>
    Private Shared ReadOnly D0 As Date = Today

    ''' <summary>
    ''' xUnit makes a new instance for each test, so this rebuilds the settings and both databases
    ''' before every test.
    ''' </summary>
    Public Sub New()
        Db.Reset()
        ' failure is Shared, so clearing it here stops an exception caught in one test's dialog
        ' from being rethrown by Check in the next test.
        failure = Nothing
        ' Settings start at their defaults in memory; other runs share the user settings file.
        For Each setting As Configuration.SettingsProperty In BelmeNia.My.MySettings.Default.Properties
            ' Each default is stored as a string and is turned back into the setting's own type
            ' with that type's converter. Parsing with the invariant culture keeps numbers and
            ' booleans independent of the machine's regional format.
            BelmeNia.My.MySettings.Default(setting.Name) = ComponentModel.TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(CStr(setting.DefaultValue))
        Next
        ' The user name set here is the value later tests expect as the call's opening user and as
        ' the closed-by text.
        With BelmeNia.My.MySettings.Default
            .dataConnectionString = Db.Local
            .OfficeUpdateFreq = 3600
            .user = "OFFICE"
            .EnergyPrintDefault = True
            .EnergyPrintCopies = 1
        End With
        ' All four accounts go into the local account list, but 1009 is never written to the
        ' iSeries customer table. That gap is what the test for an account the iSeries does not
        ' have relies on. Each entry is an Object array, so the comparisons on it are late-bound.
        For Each account In {({1001, "ANDERSON FARMS"}), ({1002, "BERG DAIRY"}), ({1003, "CARLSON LODGE"}), ({1009, "GHOST ACCOUNT"})}
            Db.Execute(Db.Local, "INSERT INTO account_master (am_account, am_display) VALUES (?, ?)", account(0), account(1))
            If account(0) <> 1009 Then Db.Execute(Db.ISeries, "INSERT INTO U4CSTMR (CSCNO, CSLKNM, CSAD1, CSCITY, CSSTAT, CSPHON) VALUES (?, ?, '12 ELM RD', 'VERONA', 'WI', '6085550101')", account(0), account(1))
        Next
        For Each tank In {({1001, 1, "HOUSE TANK", 43.1, -89.4, "R", "K", 500, 0.25, "R1"}), ({1001, 2, "SHOP TANK", 43.2, -89.5, "C", "W", 250, 0.6, "C1"}),
                          ({1002, 1, "BARN TANK", 43.3, -89.6, "A", "K", 1000, 0.2, "R1"}), ({1003, 1, "LODGE TANK", 43.4, -89.7, "R", "K", 500, 0.15, "R1"})}
            ' Tank tuple order: account, tank sequence, description, latitude, longitude, CTFUSE
            ' code, delivery type, size, fraction full, filter group. Every tank gets driver 12,
            ' and only account 1002 gets route B2, so filtering on B2 leaves exactly one call. The
            ' fractions 0.25, 0.6, 0.2 and 0.15 decide which tanks the percent-full batches pick.
            Db.Execute(Db.ISeries, "INSERT INTO U7CSTNK (CTCNO, CTSEQ, CTTKDS, CTLAT, CTLONG, CTFUSE, CTDTYP, CTTKSZ, CTPCTF, CTDSC5, CTDRVR, CTROUT, CTFUEL, CTTAD1, CTCITY, CTST, CTTKSR) " &
                       "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, 12, ?, 'P', '12 ELM RD', 'VERONA', 'WI', 'S-1')", tank(0), tank(1), tank(2), tank(3), tank(4), tank(5), tank(6), tank(7), tank(8), tank(9), If(tank(0) = 1002, "B2", "A1"))
        Next
        ' Drivers 12 and 14 both exist, but only 12 has an email row and a start point. The R1
        ' filter row comes before C1, which matches the order the filter-group test expects.
        For Each statement In {"INSERT INTO U4FLC (FLFLC, FLIMDS) VALUES ('P', 'PROPANE')",
                               "INSERT INTO U7DRIVR (DRDRVR, DRNAM, DRACT) VALUES (12, 'SMITH', '')",
                               "INSERT INTO U7DRIVR (DRDRVR, DRNAM, DRACT) VALUES (14, 'JONES', '')",
                               "INSERT INTO U7DRVEM (DEDRV, DEMAIL) VALUES (12, 'smith@coop.test')",
                               "INSERT INTO U7FILTER (FLSTRCD, FLDESC) VALUES ('R1', 'RESIDENTIAL')",
                               "INSERT INTO U7FILTER (FLSTRCD, FLDESC) VALUES ('C1', 'COMMERCIAL')",
                               "INSERT INTO U7DRVSTRT (DRVR, SEQ, LAT, LNG, DESCRIPTION) VALUES ('12', '1', 43.05, -89.35, 'YARD')"}
            ' Each lookup statement runs on the iSeries connection with no parameters.
            Db.Execute(Db.ISeries, statement)
        Next
        ' Account, tank, days ago, time, status, fill, quantity, scheduled in days (or none).
        For Each c In {({1001, 1, 3, 90500, 0, "Y", 0, -1}), ({1001, 2, 2, 101500, 1, "N", 200, -1}), ({1002, 1, 1, 140000, 2, "N", 300, 1}),
                       ({1002, 1, 40, 80000, 7, "N", 250, -1}), ({1003, 1, 30, 80000, 9, "N", 100, -1}), ({1001, 1, 400, 80000, 8, "N", 150, -1})}
            ' INSERT…SELECT joins customer and tank, so each call copies its name, route, position
            ' and tank description from the seeded rows. It adds a row only where both exist. For
            ' example, {1002, 1, 1, 140000, 2, "N", 300, 1} becomes a call dated yesterday at
            ' 14:00:00 with status 2 and 300 gallons, scheduled "Y" for tomorrow. A -1 in the last
            ' slot gives "N" and a schedule date of 0. LPDNOT is "Y" only for status 1.
            Db.Execute(Db.ISeries, "INSERT INTO U7LPCALLS (LPCNO, LPSEQ, LPDATE, LPTIME, LPSTATUS, LPFILL, LPQTY, LPSCHD, LPSDATE, LPNAME, LPDRVR, LPROUTE, LPLAT, LPLONG, LPDNOT, LPTKDD, LPOUSR) " &
                       "SELECT ?, ?, ?, ?, ?, ?, ?, ?, ?, CSLKNM, 12, CTROUT, CTLAT, CTLONG, ?, CTTKDS, 'OFFICE' FROM U4CSTMR, U7CSTNK WHERE CSCNO = CTCNO AND CTCNO = ? AND CTSEQ = ?",
                       c(0), c(1), DayNumber(-c(2)), c(3), c(4), c(5), c(6), If(c(7) >= 0, "Y", "N"), If(c(7) >= 0, DayNumber(c(7)), 0), If(c(4) = 1, "Y", "N"), c(0), c(1))
        Next
        ' A second call table gets one status-7 row 50 days old, which the delete test expects to
        ' be gone afterwards.
        Db.Execute(Db.ISeries, "INSERT INTO U7RFCALLS (RFDATE, RFSTATUS) VALUES (?, 7)", DayNumber(-50))
    End Sub

    ''' <summary>
    ''' Turns an offset from D0 into the eight-digit year-month-day integer the call tables hold.
    ''' For example, -3 gives the date three days before D0 written as yyyyMMdd and read as a
    ''' number.
    ''' </summary>
    Private Shared Function DayNumber(ByVal days As Integer) As Integer
        Return CInt(D0.AddDays(days).ToString("yyyyMMdd"))
    End Function

    <Fact>
    Public Sub TheBoardLoadsTheOpenCalls()
        Using f = OpenBoard()
            ' The rows are sorted before comparing because the grid's order is not what is under
            ' test. Only statuses 0, 1 and 2 appear by default, which is why the total reads 3.
            Assert.Equal({"1001/1 Open", "1001/2 Driver Notified", "1002/1 Scheduled"}, Board(f).Select(Function(r) String.Format("{0}/{1} {2}", r.Cells("CNO").Value, r.Cells("SEQ").Value, r.Cells("LP_Status").Value)).OrderBy(Function(s) s))
            Assert.Equal("3", f.TextTotalCalls.Text)
            Dim shop = Board(f).First(Function(r) r.Cells("SEQ").Value = 2)
            ' The 10:15 expected here comes from the seeded LPTIME of 101500 on the call dated two
            ' days back.
            Assert.Equal("ANDERSON FARMS|SHOP TANK|200|" & D0.AddDays(-2).ToString("yyyy-MM-dd") & " 10:15", String.Format("{0}|{1}|{2}|{3:yyyy-MM-dd HH:mm}", shop.Cells("ANAME").Value, shop.Cells("TKDD").Value, shop.Cells("QTY").Value, shop.Cells("CALLDATE").Value))
            ' Choosing status 7 is expected to leave only the 40-day-old delivered call once the
            ' message queue has been pumped.
            f.ComboFilter.SelectedValue = 7
            UI.Pump()
            Assert.Equal({"1002/1 Delivered"}, Board(f).Select(Function(r) String.Format("{0}/{1} {2}", r.Cells("CNO").Value, r.Cells("SEQ").Value, r.Cells("LP_Status").Value)))
        End Using
        ' Said is checked after the board is disposed, so any message shown while it closes also
        ' counts.
        Assert.Empty(Said())
    End Sub

    <Fact>
    Public Sub ACallAddedThroughFuelCallGoesToTheISeries()
        Using f = OpenBoard()
            ' The handler must be registered before the click, because the click shows the dialog
            ' and does not return until the dialog closes.
            OnDialog(Of FuelCall)(Sub(fc)
                                      fc.ComboAccount.SelectedValue = 1003
                                      ' Setting SelectedValue does not move focus, so the
                                      ' LostFocus handler is called by reflection. The assertion
                                      ' that follows checks that it filled in name, tank, driver
                                      ' and route from the iSeries rows.
                                      Handler(fc, "ComboAccount_LostFocus")
                                      Assert.Equal("CARLSON LODGE|LODGE TANK|12|A1", String.Join("|", fc.LabelName.Text, fc.ComboTank.Text, fc.TextDriver.Text, fc.TextRoute.Text))
                                      fc.TextGallons.Text = "150"
                                      fc.TextOpenComment1.Text = "GATE CODE 4455"
                                      fc.ButtonSave.PerformClick()
                                  End Sub)
            f.ButtonAddLPCall.PerformClick()
            ' Assertions made inside the dialog callback are caught there, so Check is what makes
            ' them fail the test.
            Check()
            Assert.Equal("4", f.TextTotalCalls.Text)
        End Using
        Assert.Empty(Said())
        ' LPSTATUS < 7 separates the new open call for 1003 from its cancelled one. The latitude
        ' 43.4 is copied from the tank row.
        Assert.Equal("CARLSON LODGE|LODGE TANK|150|N|12|A1|0|X|GATE CODE 4455|OFFICE|43.4", Fields("SELECT LPNAME, LPTKDD, LPQTY, LPFILL, LPDRVR, LPROUTE, LPSTATUS, LPTYPE, LPOCMT1, LPOUSR, LPLAT FROM U7LPCALLS WHERE LPCNO = 1003 AND LPSTATUS < 7"))
    End Sub

    <Fact>
    Public Sub EditingACallChangesItOnTheISeries()
        Using f = OpenBoard()
            ' This is the fill call, so the edit dialog is expected to open with the fill box
            ' ticked.
            SelectCalls(f, {1001, 1})
            OnDialog(Of FuelCall)(Sub(fc)
                                      Assert.Equal("ANDERSON FARMS|HOUSE TANK|True", String.Join("|", fc.ComboAccount.Text, fc.ComboTank.Text, fc.CheckFillTank.Checked))
                                      fc.CheckFillTank.Checked = False
                                      fc.TextGallons.Text = "300"
                                      fc.TextOpenComment1.Text = "GATE CODE 4455"
                                      fc.ButtonSave.PerformClick()
                                  End Sub)
            f.ButtonEditLPCall.PerformClick()
            Check()
            Assert.Equal("3", f.TextTotalCalls.Text)
        End Using
        Assert.Empty(Said())
        ' A count of 1 shows the edit changed the row in place rather than adding one. printf pads
        ' the kept time 90500 to six digits so it compares as 090500.
        Assert.Equal("1|300|N|GATE CODE 4455|090500", Fields("SELECT COUNT(*), MAX(LPQTY), MAX(LPFILL), MAX(LPOCMT1), printf('%06d', MAX(LPTIME)) FROM U7LPCALLS WHERE LPCNO = 1001 AND LPSEQ = 1 AND LPDATE = ?", DayNumber(-3)))
    End Sub

    <Fact>
    Public Sub AnAccountTheISeriesDoesNotHaveIsSaidSo()
        Using f = OpenBoard()
            ' Unlike the other account tests, focus really moves from the account box to another
            ' field, so LostFocus is raised by the form itself and not through Handler.
            OnDialog(Of FuelCall)(Sub(fc)
                                      fc.ComboAccount.Focus()
                                      fc.ComboAccount.SelectedValue = 1009
                                      fc.TextCallContact.Focus()
                                      UI.Pump()
                                      ' No tanks load for 1009, since its tank and customer rows
                                      ' are absent from the iSeries.
                                      Assert.Equal(0, fc.ComboTank.Items.Count)
                                      fc.ButtonCancel.PerformClick()
                                  End Sub)
            f.ButtonAddLPCall.PerformClick()
            Check()
        End Using
        Assert.Equal({"BelmeNia: The account number you entered could not be found."}, Said())
        ' Cancelling after the not-found message writes no call row for 1009.
        Assert.Equal("0", Fields("SELECT COUNT(*) FROM U7LPCALLS WHERE LPCNO = 1009"))
    End Sub

    <Fact>
    Public Sub CallsAreScheduledForTodayTomorrowOrADateAndUnscheduled()
        ' Five days ahead, so the third call should end with schedule date DayNumber(5).
        Dim chosen = D0.AddDays(5)
        Using f = OpenBoard()
            SelectCalls(f, {1001, 1})
            ' The three menu paths, today, tomorrow and a chosen date, are each expected to give
            ' LPSCHD "Y", their own day number and status 2.
            f.ContextLPScheduleToday.PerformClick()
            SelectCalls(f, {1001, 2})
            f.ContextLPScheduleTomorrow.PerformClick()
            SelectCalls(f, {1002, 1})
            ' ScheduleCall is only shown by the date menu item, so the handler waits until that
            ' click.
            OnDialog(Of ScheduleCall)(Sub(d)
                                          d.DateSchedule.Value = chosen
                                          d.ButtonOK.PerformClick()
                                      End Sub)
            f.ContextScheduleLPDate.PerformClick()
            Check()
            Assert.Equal({"Scheduled", "Scheduled", "Scheduled"}, Board(f).Select(Function(r) CStr(r.Cells("LP_Status").Value)))
            Assert.Equal(String.Format("Y|{0}|2", DayNumber(0)), Fields("SELECT LPSCHD, LPSDATE, LPSTATUS FROM U7LPCALLS WHERE LPCNO = 1001 AND LPSEQ = 1 AND LPSTATUS < 7"))
            Assert.Equal(String.Format("Y|{0}|2", DayNumber(1)), Fields("SELECT LPSCHD, LPSDATE, LPSTATUS FROM U7LPCALLS WHERE LPCNO = 1001 AND LPSEQ = 2 AND LPSTATUS < 7"))
            Assert.Equal(String.Format("Y|{0}|2", DayNumber(5)), Fields("SELECT LPSCHD, LPSDATE, LPSTATUS FROM U7LPCALLS WHERE LPCNO = 1002 AND LPSEQ = 1 AND LPSTATUS < 7"))
            ' Taken off the schedule, a call the driver was told of goes back to Driver Notified.
            SelectCalls(f, {1001, 1}, {1001, 2})
            f.ContextLPUnschedule.PerformClick()
        End Using
        Assert.Empty(Said())
        ' Both calls lose their schedule flag and date. Only the status differs: 1001/1 goes back
        ' to 0, while 1001/2, seeded with status 1 and LPDNOT "Y", goes back to 1.
        Assert.Equal("N|0|0", Fields("SELECT LPSCHD, LPSDATE, LPSTATUS FROM U7LPCALLS WHERE LPCNO = 1001 AND LPSEQ = 1 AND LPSTATUS < 7"))
        Assert.Equal("N|0|1", Fields("SELECT LPSCHD, LPSDATE, LPSTATUS FROM U7LPCALLS WHERE LPCNO = 1001 AND LPSEQ = 2 AND LPSTATUS < 7"))
    End Sub

    <Fact>
    Public Sub ACancelledCallLeavesTheBoard()
        Using f = OpenBoard()
            SelectCalls(f, {1001, 2})
            ' Yes is queued before the click as the answer to the cancel confirmation, so no
            ' message box waits for a person.
            UI.AnswerMessages(DialogResult.Yes)
            f.ContextLPCancel.PerformClick()
            Assert.Equal("2", f.TextTotalCalls.Text)
        End Using
        Assert.Equal({"BelmeNia: Are you sure you want to cancel this fuel call?"}, Said())
        ' The cancelled call keeps its row with status 9, and the total on the board drops from 3
        ' to 2.
        Assert.Equal("9", Fields("SELECT LPSTATUS FROM U7LPCALLS WHERE LPCNO = 1001 AND LPSEQ = 2"))
    End Sub

    <Fact>
    Public Sub CloseCallClosesTheCallWithItsComments()
        Using f = OpenBoard()
            SelectCalls(f, {1001, 2})
            OnDialog(Of CloseCall)(Sub(d)
                                       ' Closed-by is expected to be prefilled from the user
                                       ' setting.
                                       Assert.Equal("OFFICE", d.TextClosedBy.Text)
                                       d.TextComments1.Text = "DELIVERED 200 GAL"
                                       ' The invoiced choice is expected to store status 8. The
                                       ' text typed in the first comment box is expected in
                                       ' LPCCMT3.
                                       d.RadioInvoiced.Checked = True
                                       d.ButtonOK.PerformClick()
                                   End Sub)
            f.ContextLPClose.PerformClick()
            Check()
            Assert.Equal("2", f.TextTotalCalls.Text)
        End Using
        Assert.Empty(Said())
        Assert.Equal("8|OFFICE|DELIVERED 200 GAL", Fields("SELECT LPSTATUS, LPCUSR, LPCCMT3 FROM U7LPCALLS WHERE LPCNO = 1001 AND LPSEQ = 2"))
    End Sub

    <Fact>
    Public Sub ADriverIsAssignedToTheSelectedCalls()
        Using f = OpenBoard()
            SelectCalls(f, {1001, 1}, {1001, 2})
            OnDialog(Of AddDriver)(Sub(d)
                                       ' With no driver chosen, OK must leave DialogResult at
                                       ' None, so the dialog stays open for the second try.
                                       d.ComboDriver.SelectedIndex = -1
                                       d.OK_Button.PerformClick()
                                       Assert.Equal(DialogResult.None, d.DialogResult)
                                       Pick(d.ComboDriver, "14")
                                       d.OK_Button.PerformClick()
                                   End Sub)
            f.ContextAddDriver.PerformClick()
            Check()
            ' Only the two selected calls move to driver 14, and 1002/1 keeps its seeded driver
            ' 12, which makes the iSeries count 2.
            Assert.Equal({"1001/1 14", "1001/2 14", "1002/1 12"}, Board(f).Select(Function(r) String.Format("{0}/{1} {2}", r.Cells("CNO").Value, r.Cells("SEQ").Value, r.Cells("DRVR").Value)).OrderBy(Function(k) k))
        End Using
        Assert.Empty(Said())
        Assert.Equal("2", Fields("SELECT COUNT(*) FROM U7LPCALLS WHERE LPDRVR = 14"))
    End Sub

    <Fact>
    Public Sub ClosedCallsAreDeletedUpToTheDate()
        ' The manager setting is set before the board is created.
        BelmeNia.My.MySettings.Default.EnergyDispatchManger = True
        Using f = OpenBoard()
            ' The cutoff is 35 days back. The delivered call at 40 days and the invoiced one at
            ' 400 days fall before it, while the cancelled call at 30 days does not.
            f.DateDeleteCalls.Value = D0.AddDays(-35)
            UI.AnswerMessages(DialogResult.Yes)
            f.ButtonDeleteCalls.PerformClick()
        End Using
        Assert.Equal({"BelmeNia: Are you sure you want to delete all of the closed calls?" & vbCrLf & "This operation cannot be undone."}, Said())
        ' Each SUM of a comparison counts the rows with that status. Expected are none delivered
        ' or invoiced, the one cancelled call kept and the three open calls untouched.
        Assert.Equal("0|0|1|3", Fields("SELECT SUM(LPSTATUS = 7), SUM(LPSTATUS = 8), SUM(LPSTATUS = 9), SUM(LPSTATUS < 7) FROM U7LPCALLS"))
        ' The 50-day-old row in the second call table is also expected to be deleted.
        Assert.Equal("0", Fields("SELECT COUNT(*) FROM U7RFCALLS"))
    End Sub

    <Fact>
    Public Sub AKeepFullBatchAddsTheLowKeepFullTanksWithoutACall()
        ' Keep-full batches are switched on before the board opens.
        BelmeNia.My.MySettings.Default.EnergyShowKeepFull = True
        Using f = OpenBoard()
            OnDialog(Of BatchDelivery)(Sub(d)
                                           d.CheckDeliveryType.Checked = True
                                           d.CheckPercentFull.Checked = True
                                           ' At 30 percent, tanks 1001/1 (0.25), 1002/1 (0.2) and
                                           ' 1003/1 (0.15) qualify. The first two already have
                                           ' open calls, so only 1003/1 is expected to get a call.
                                           d.TextPercentFull.Text = "30"
                                           d.ButtonOK.PerformClick()
                                       End Sub)
            f.ButtonBatch.PerformClick()
            Check()
            Assert.Equal("4", f.TextTotalCalls.Text)
        End Using
        Assert.Empty(Said())
        ' Batch calls are told apart by their opening user. The expected 350 gallons and 15
        ' percent belong to the 500-gallon tank seeded at 0.15.
        Assert.Equal("1|CARLSON LODGE|LODGE TANK|Y|350|0|15", Fields("SELECT COUNT(*), LPNAME, LPTKDD, LPFILL, LPQTY, LPSTATUS, LPPFULL FROM U7LPCALLS WHERE LPOUSR = 'KEEP FILL BATCH'"))
    End Sub

    <Fact>
    Public Sub TheBatchKeepsItsDeliveryTypesForTheNextBatch()
        BelmeNia.My.MySettings.Default.EnergyShowKeepFull = True
        ' The saved "W,M" is expected to come back as list indices 1 and 2. Selecting 0 and 2 is
        ' then saved as "K,M", so the list runs K, W, M.
        BelmeNia.My.MySettings.Default.ListDeliveryType = "W,M"
        Dim restored As String = Nothing
        Using f = OpenBoard()
            OnDialog(Of BatchDelivery)(Sub(d)
                                           ' The restored selection is recorded before the test
                                           ' clears it.
                                           restored = String.Join(",", d.ListDeliveryType.SelectedIndices.Cast(Of Integer))
                                           d.ListDeliveryType.ClearSelected()
                                           d.ListDeliveryType.SetSelected(0, True)
                                           d.ListDeliveryType.SetSelected(2, True)
                                           d.CheckDeliveryType.Checked = True
                                           d.ButtonOK.PerformClick()
                                       End Sub)
            f.ButtonBatch.PerformClick()
            Check()
        End Using
        Assert.Equal("1,2", restored)
        Assert.Equal("K,M", BelmeNia.My.MySettings.Default.ListDeliveryType)
    End Sub

    <Fact>
    Public Sub ABatchOnPercentFullAloneAsksForANumberAndTakesEveryDriverWhenNoneIsPicked()
        BelmeNia.My.MySettings.Default.EnergyShowKeepFull = True
        Using f = OpenBoard()
            OnDialog(Of BatchDelivery)(Sub(d)
                                           d.CheckDeliveryType.Checked = False
                                           d.CheckPercentFull.Checked = True
                                           ' An empty percent is expected to raise the numeric
                                           ' message and leave the dialog visible, which is why OK
                                           ' is pressed again afterwards.
                                           d.TextPercentFull.Text = ""
                                           d.ButtonOK.PerformClick()
                                           Assert.True(d.Visible)
                                           d.TextPercentFull.Text = "22"
                                           ' Driver filtering is turned on with no driver
                                           ' selected; the test name says every driver is then
                                           ' taken.
                                           d.CheckDriver.Checked = True
                                           d.ListDrivers.ClearSelected()
                                           d.ButtonOK.PerformClick()
                                       End Sub)
            f.ButtonBatch.PerformClick()
            Check()
            ' At 22 percent, only 1002/1 (0.20) and 1003/1 (0.15) qualify. That makes one new call
            ' and a total of 4.
            Assert.Equal("4", f.TextTotalCalls.Text)
        End Using
        Assert.Equal({"BelmeNia: Percent full must be numeric."}, Said())
        ' Of the tanks at 22 percent or less, BERG DAIRY's already has an open call.
        Assert.Equal("1|1003|1", Fields("SELECT COUNT(*), LPCNO, LPSEQ FROM U7LPCALLS WHERE LPOUSR = 'KEEP FILL BATCH'"))
    End Sub

    <Fact>
    Public Sub ATankWhoseOnlyCallIsClosedGetsABatchCall()
        BelmeNia.My.MySettings.Default.EnergyShowKeepFull = True
        Using f = OpenBoard()
            ' The board shows the cancelled calls, CARLSON LODGE's among them.
            f.ComboFilter.SelectedValue = 9
            UI.Pump()
            OnDialog(Of BatchDelivery)(Sub(d)
                                           d.CheckDeliveryType.Checked = False
                                           ' Route A1 leaves out account 1002, and 22 percent then
                                           ' leaves only 1003/1. Its only call is the cancelled
                                           ' one, and the new call is expected with status 0.
                                           d.CheckRoute.Checked = True
                                           d.TextRoute.Text = "A1"
                                           d.CheckPercentFull.Checked = True
                                           d.TextPercentFull.Text = "22"
                                           d.ButtonOK.PerformClick()
                                       End Sub)
            f.ButtonBatch.PerformClick()
            Check()
        End Using
        Assert.Empty(Said())
        Assert.Equal("1003|1|0", Fields("SELECT LPCNO, LPSEQ, LPSTATUS FROM U7LPCALLS WHERE LPOUSR = 'KEEP FILL BATCH'"))
    End Sub

    <Fact>
    Public Sub TheBoardIsFilteredByRouteAndGroupAndColumnsAreHidden()
        Using f = OpenBoard()
            OnDialog(Of FilterCalls)(Sub(d)
                                         ' The route list holds the two routes the seeded tanks
                                         ' carry, each once.
                                         Assert.Equal({"A1", "B2"}, d.ComboRoute.Items.Cast(Of Object).Select(Function(i) CStr(i)))
                                         d.ComboRoute.Text = "B2"
                                         d.ButtonOK.PerformClick()
                                     End Sub)
            f.ButtonFilter.PerformClick()
            Check()
            Assert.Equal("1", f.TextTotalCalls.Text)
            f.ButtonClearFilter.PerformClick()
            ' Clearing the filter returns the board to the three open calls.
            Assert.Equal("3", f.TextTotalCalls.Text)

            OnDialog(Of FilterGroup)(Sub(d)
                                         ' Filter groups are listed as code-description in table
                                         ' order. Picking the first, R1, keeps 1001/1 and 1002/1
                                         ' and drops 1001/2, whose tank is C1. The setting stores
                                         ' it as code:description.
                                         Assert.Equal({"R1-RESIDENTIAL", "C1-COMMERCIAL"}, d.ListFilters.Items.Cast(Of Object).Select(Function(i) CStr(i)))
                                         d.ListFilters.SetSelected(0, True)
                                         d.buttonOK.PerformClick()
                                     End Sub)
            f.ButtonFilterGroup.PerformClick()
            Check()
            Assert.Equal({"1001/1", "1002/1"}, Board(f).Select(Function(r) r.Cells("CNO").Value & "/" & r.Cells("SEQ").Value))
            ' The chosen group is expected to persist in the filterGroup setting.
            Assert.Equal("R1:RESIDENTIAL", BelmeNia.My.MySettings.Default.filterGroup)

            OnDialog(Of HideDeliveries)(Sub(d)
                                            ' Unticking these two boxes is expected to hide the
                                            ' CNO and ROUTE columns and save their names
                                            ' comma-joined in dispatchColumns.
                                            d.CheckBoxLPCNO.Checked = False
                                            d.CheckBoxLPROUT.Checked = False
                                            d.ButtonOK.PerformClick()
                                        End Sub)
            f.ButtonHide.PerformClick()
            Check()
            Assert.Equal("False|False|True", String.Join("|", f.CNO.Visible, f.ROUTE.Visible, f.DRVR.Visible))
        End Using
        Assert.Empty(Said())
        Assert.Equal("CNO,ROUTE", BelmeNia.My.MySettings.Default.dispatchColumns)
    End Sub

    <Fact>
    Public Sub TheFuelDeliveryReportPrintsTheBoardsCalls()
        Using f = OpenBoard()
            ' Printed is given the click and the report title, and the text it returns is searched
            ' for accounts and tanks of the open calls.
            Dim text = Printed(Sub() f.ButtonLPPrint.PerformClick(), "FUEL DELIVERY REPORT")
            Assert.Matches("ACCOUNT: 1001", text)
            Assert.Matches("ACCOUNT: 1002", text)
            Assert.Contains("BERG DAIRY", text)
            Assert.Contains("BARN TANK", text)
        End Using
        Assert.Empty(Said())
    End Sub

    <Fact>
    Public Sub TheMapRouteIsBuiltFromTheCallsPositions()
        Using f = OpenBoard()
            ' Scheduling these two for tomorrow puts all three selected calls, including 1002/1
            ' seeded for tomorrow, on the same day and on driver 12.
            SelectCalls(f, {1001, 1}, {1001, 2})
            f.ContextLPScheduleTomorrow.PerformClick()
            SelectCalls(f, {1001, 1}, {1001, 2}, {1002, 1})
            Dim ends As New List(Of String)
            ' The StartingPoint dialog is expected twice, once for the start and once for the end.
            ' Both default to driver 12's only start row.
            OnDialog(Of StartingPoint)(Sub(d)
                                           ends.Add(d.Text & " " & d.ComboStart.Text & " " & d.TextLat.Text & " " & d.TextLng.Text)
                                           d.ButtonOK.PerformClick()
                                       End Sub, 2)
            f.MapRouteToolStripMenuItem.PerformClick()
            Check()
            ' The list records the dialog title with each end, so the start is expected before the
            ' end.
            Assert.Equal({"Starting Point YARD 43.05 -89.35", "Ending Point YARD 43.05 -89.35"}, ends)
            ' Exactly one map window must be open, and it is closed before the asserts so it does
            ' not outlive the test.
            Dim map = Application.OpenForms.OfType(Of Map).Single
            Dim link = BelmeNia.My.MySettings.Default.MapLink
            map.Close()
            ' The link is read from the MapLink setting. Spaces are URL-encoded, and each waypoint
            ' is latitude:longitude:account-dash followed by the first six characters of the
            ' account name.
            Assert.Contains("ph=Driver%20deliveries%20for%20driver%2012&slat=43.05&slong=-89.35&sdesc=0&elat=43.05&elong=-89.35&edesc=0&wp=", link)
            Assert.Contains("43.1:-89.4:1001-ANDERS", link)
            Assert.Contains("43.2:-89.5:1001-ANDERS", link)
            Assert.Contains("43.3:-89.6:1002-BERG%20D", link)
        End Using
        Assert.Empty(Said())
    End Sub

    <Fact>
    Public Sub DriverStartsAreKeptForTheDriver()
        Using f = OpenBoard()
            OnDialog(Of DriverStarts)(Sub(d)
                                          Pick(d.ComboDriver, "12")
                                          ' Grid cells 1 to 4 are expected to show sequence,
                                          ' latitude, longitude and description. The blank new-row
                                          ' line at the bottom is skipped.
                                          Assert.Equal({"1 43.05 -89.35 YARD"}, d.DataGridDStarts.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join(" ", Enumerable.Range(1, 4).Select(Function(c) r.Cells(c).FormattedValue))))
                                          Pick(d.ComboDriver, "14")
                                          ' Rows go straight into the dialog's table in the order
                                          ' driver, latitude, longitude, description, sequence.
                                          d.ST.Rows.Add("14", 43.5, -89.9, "SHOP", "1")
                                          d.ST.Rows.Add("14", 43.6, -89.8, "HOME", "2")
                                          d.ButtonOK.PerformClick()
                                      End Sub)
            f.DriverStartsToolStripMenuItem.PerformClick()
            Check()
        End Using
        Assert.Empty(Said())
        ' For driver 14's two saved rows, MIN(LAT) 43.5 and MAX(LNG) -89.8 come from different
        ' rows. That shows both were stored.
        Assert.Equal("2|43.5|-89.8|HOME", Fields("SELECT COUNT(*), MIN(LAT), MAX(LNG), MIN(DESCRIPTION) FROM U7DRVSTRT WHERE DRVR = '14'"))
    End Sub

    <Fact>
    Public Sub ADriverMapIsUploaded()
        ' The file name holds a space, which is expected to be stored as an underscore.
        Dim file = Path.Combine(Path.GetTempPath, "route 12.pdf")
        ' Seven bytes are written, which is the length the stored file is checked against.
        IO.File.WriteAllBytes(file, {37, 80, 68, 70, 1, 2, 3})
        Using f = OpenBoard()
            ' Two handlers are registered, and each polls for its own form type. The driver choice
            ' is shown first, and its driver becomes the maps dialog's title.
            OnDialog(Of AddDriver)(Sub(d)
                                       Pick(d.ComboDriver, "12")
                                       d.OK_Button.PerformClick()
                                   End Sub)
            OnDialog(Of DriverDeliveryMaps)(Sub(d)
                                                Dim drop As New DataObject(DataFormats.FileDrop, {file})
                                                ' The drop is simulated by calling the private
                                                ' drag-drop handler with a file-drop carrying this
                                                ' one path.
                                                Handler(d, "ListViewMaps_DragDrop", New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
                                                Assert.Equal("Driver 12 Maps|route_12.pdf", d.Text & "|" & d.ListViewMaps.Items(0).SubItems(1).Text)
                                                d.ButtonClose.PerformClick()
                                            End Sub)
            f.UploadMapsToolStripMenuItem.PerformClick()
            Check()
            ' The board is expected to be enabled again once both dialogs have closed.
            Assert.True(f.Enabled)
        End Using
        Assert.Empty(Said())
        Assert.Equal("12|1|route_12.pdf|7", Fields("SELECT DMDRVR, DMSEQ, DMFNAME, LENGTH(DMFILE) FROM U7DRVMAPS"))
    End Sub

    <Fact>
    Public Sub TheDriverIsEmailedTheNewCall()
        ' Outgoing mail is expected to be written as files to this directory by a local SMTP
        ' server on port 2525.
        Dim inbox = "/srv/smtp/new"
        With BelmeNia.My.MySettings.Default
            .OfficeEmailDriver = True
            .EnergySMTPServer = "127.0.0.1"
            .EnergySMTPPort = 2525
            .emailFromAddress = "dispatch@coop.test"
        End With
        Dim before = Directory.GetFiles(inbox).Length
        Using f = OpenBoard()
            OnDialog(Of FuelCall)(Sub(fc)
                                      fc.ComboAccount.SelectedValue = 1003
                                      Handler(fc, "ComboAccount_LostFocus")
                                      ' The email box is expected to be ticked and filled because
                                      ' the tank's driver, 12, is the only driver with an email
                                      ' row.
                                      Assert.Equal("True|smith@coop.test", fc.CheckEmailDriver.Checked & "|" & fc.TextEmailDriver.Text)
                                      fc.TextGallons.Text = "150"
                                      fc.ButtonSave.PerformClick()
                                  End Sub)
            f.ButtonAddLPCall.PerformClick()
            Check()
        End Using
        Assert.Empty(Said())
        ' LPDNOT "Y" shows the call was recorded as sent to the driver.
        Assert.Equal("Y", Fields("SELECT LPDNOT FROM U7LPCALLS WHERE LPCNO = 1003 AND LPSTATUS < 7"))
        Dim until = Date.Now.AddSeconds(10)
        Dim mail As String = Nothing
        ' The mail can arrive after the test body has finished, so the directory is polled for up
        ' to ten seconds. A match must name both the driver's address and the account.
        Do While mail Is Nothing And Date.Now < until
            UI.Pump(100)
            mail = Directory.GetFiles(inbox).Select(Function(m) IO.File.ReadAllText(m)).FirstOrDefault(Function(m) m.Contains("To: smith@coop.test") And m.Contains("CARLSON LODGE"))
        Loop
        Assert.NotNull(mail)
        Assert.Contains("Quantity:  150", mail)
    End Sub

    <Fact>
    Public Sub ACallDeclinedAsADuplicateClosesFuelCallWithCancel()
        Dim result As DialogResult
        Using f = OpenBoard()
            ' No is queued as the answer to the duplicate question, since 1001/1 already has an
            ' open call.
            UI.AnswerMessages(DialogResult.No)
            OnDialog(Of FuelCall)(Sub(fc)
                                      fc.ComboAccount.SelectedValue = 1001
                                      Handler(fc, "ComboAccount_LostFocus")
                                      fc.ComboTank.SelectedValue = 1
                                      fc.ButtonSave.PerformClick()
                                      result = fc.DialogResult
                                  End Sub)
            f.ButtonAddLPCall.PerformClick()
            Check()
            ' Declining leaves the board at three calls, and the form's DialogResult is expected
            ' to be Cancel.
            Assert.Equal("3", f.TextTotalCalls.Text)
        End Using
        Assert.StartsWith("BelmeNia: The customer and tank number you are entering already exists in the call records.", Said().Single)
        Assert.Equal(DialogResult.Cancel, result)
    End Sub

    <Fact>
    Public Sub ACallForATankWhoseListedCallIsClosedIsAddedWithoutAsking()
        Using f = OpenBoard()
            ' The board lists 1003's cancelled call, and the new call is still expected to be
            ' added without the duplicate question.
            f.ComboFilter.SelectedValue = 9
            UI.Pump()
            OnDialog(Of FuelCall)(Sub(fc)
                                      fc.ComboAccount.SelectedValue = 1003
                                      Handler(fc, "ComboAccount_LostFocus")
                                      fc.ButtonSave.PerformClick()
                                  End Sub)
            f.ButtonAddLPCall.PerformClick()
            Check()
        End Using
        Assert.Empty(Said())
        Assert.Equal("CARLSON LODGE|LODGE TANK|0", Fields("SELECT LPNAME, LPTKDD, LPSTATUS FROM U7LPCALLS WHERE LPCNO = 1003 AND LPSTATUS < 7"))
    End Sub

    ''' <summary>Runs act on the dialog of type T each time it shows, times times, from within its modal loop.</summary>
    Private Shared Sub OnDialog(Of T As Form)(act As Action(Of T), Optional times As Integer = 1)
        ' Tick is raised through the message loop, so it still fires while the dialog's own modal
        ' loop runs inside PerformClick.
        Dim poll As New Timer With {.Interval = 100}
        Dim last As T = Nothing
        AddHandler poll.Tick, Sub()
                                  Dim d As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                  ' The condition acts on a new instance, or on the same one again
                                  ' while uses remain. Each act spends one use, and the timer
                                  ' stops at zero. With the default of 1, the first visible dialog
                                  ' found is the only one handled.
                                  If d IsNot Nothing AndAlso (d IsNot last OrElse times > 0) Then
                                      times -= 1
                                      If times <= 0 Then poll.Stop()
                                      last = d
                                      Try
                                          act(d)
                                      Catch ex As Exception
                                          ' Only the first exception is kept. Closing the dialog
                                          ' ends its modal loop, so the click returns and Check
                                          ' can report the exception.
                                          If failure Is Nothing Then failure = ex
                                          d.Close()
                                      End Try
                                  End If
                              End Sub
        poll.Start()
    End Sub

    ''' <summary>
    ''' Holds the first exception caught inside a dialog callback until Check rethrows it.
    ''' </summary>
    Private Shared failure As Exception

    Private Shared Sub Check()
        ' The wrapped message uses ToString, so the original stack trace appears in the test
        ' output.
        If failure IsNot Nothing Then Throw New Xunit.Sdk.XunitException(failure.ToString)
    End Sub


    ''' <summary>The board, shown and loaded, the way the main window opens it.</summary>
    Private Shared Function OpenBoard() As FuelDispatch
        UI.AnswerMessages()
        Dim f As New FuelDispatch
        f.Show()
        ' Pumps for up to ten seconds until the total box is filled, which marks the first load as
        ' done. If it never fills, the board is returned anyway and later assertions fail on it.
        Dim until = Date.Now.AddSeconds(10)
        Do
            UI.Pump(100)
        Loop While f.TextTotalCalls.Text = "" And Date.Now < until
        Return f
    End Function

    Private Shared Function Board(f As FuelDispatch) As IEnumerable(Of DataGridViewRow)
        Return f.DataGridLPCalls.Rows.Cast(Of DataGridViewRow)
    End Function

    ''' <summary>Picks the driver in a driver list, as a click on it does.</summary>
    Private Shared Sub Pick(combo As ComboBox, driver As String)
        ' Items are DataRowView rows matched on their "driver" column. First throws if the driver
        ' is not in the list.
        combo.SelectedIndex = Enumerable.Range(0, combo.Items.Count).First(Function(i) CStr(DirectCast(combo.Items(i), DataRowView)("driver")) = driver)
    End Sub

    ''' <summary>Selects the calls of these account/tank pairs on the board.</summary>
    Private Shared Sub SelectCalls(f As FuelDispatch, ParamArray calls As Integer()())
        ' The earlier selection is cleared so that only the listed pairs end up selected. The
        ' comparison is late-bound against the cell values.
        f.DataGridLPCalls.ClearSelection()
        For Each r In Board(f)
            If calls.Any(Function(c) c(0) = r.Cells("CNO").Value And c(1) = r.Cells("SEQ").Value) Then r.Selected = True
        Next
    End Sub

    ''' <summary>What the program said, less the notice every screen gives on a Windows it no longer supports.</summary>
    Private Shared Function Said() As List(Of String)
        ' Returns a new list, leaving UI.Messages itself unfiltered.
        Return UI.Messages.Where(Function(m) Not m.StartsWith("Non-supported Windows Version")).ToList
    End Function

    Private Shared Sub Handler(ByVal f As Form, ByVal name As String, Optional ByVal e As EventArgs = Nothing)
        ' Calls a private instance handler by name with the form as sender, using EventArgs.Empty
        ' when no arguments are given. A wrong name leaves GetMethod returning Nothing, and Invoke
        ' then fails.
        f.GetType.GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>The fields of the first row on the iSeries, joined by "|".</summary>
    Private Shared Function Fields(sql As String, ParamArray values() As Object) As String
        ' The parameters are unnamed and added in order, so they fill the "?" marks from left to
        ' right.
        Using conn = Db.Open(Db.ISeries), cmd = conn.CreateCommand()
            cmd.CommandText = sql
            For Each v In values
                Dim p = cmd.CreateParameter()
                p.Value = v
                cmd.Parameters.Add(p)
            Next
            Using r = cmd.ExecuteReader()
                ' Returns Nothing when no row matches.
                If Not r.Read() Then Return Nothing
                ' Each field is trimmed, so the expected strings carry no padding.
                Return String.Join("|", Enumerable.Range(0, r.FieldCount).Select(Function(i) Trim(CStr(r(i)))))
            End Using
        End Using
    End Function

End Class
