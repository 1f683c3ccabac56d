Imports BelmeNia

''' <summary>
''' The fuel dispatch board on an iSeries holding three accounts with four tanks, two drivers and
''' their calls: three open (a fill, a will-call with the driver told, a scheduled one), a
''' delivered and a cancelled one, and an invoiced one of last year; put in afresh for each test.
''' </summary>
Public Class DispatchTests

    Private Shared ReadOnly D0 As Date = Today

    Public Sub New()
        Db.Reset()
        failure = Nothing
        BelmeNia.My.MySettings.Default.Reset()
        With BelmeNia.My.MySettings.Default
            .dataConnectionString = Db.Local
            .OfficeUpdateFreq = 3600
            .user = "OFFICE"
            .EnergyPrintDefault = True
            .EnergyPrintCopies = 1
        End With
        For Each account In {({1001, "ANDERSON FARMS"}), ({1002, "BERG DAIRY"}), ({1003, "CARLSON LODGE"}), ({1009, "GHOST ACCOUNT"})}
            Db.Execute(Db.Local, "INSERT INTO account_master (am_account, am_display) VALUES (?, ?)", account(0), account(1))
            If account(0) <> 1009 Then Db.Execute(Db.ISeries, "INSERT INTO U4CSTMR (CSCNO, CSLKNM, CSAD1, CSCITY, CSSTAT, CSPHON) VALUES (?, ?, '12 ELM RD', 'VERONA', 'WI', '6085550101')", account(0), account(1))
        Next
        For Each tank In {({1001, 1, "HOUSE TANK", 43.1, -89.4, "R", "K", 500, 0.25, "R1"}), ({1001, 2, "SHOP TANK", 43.2, -89.5, "C", "W", 250, 0.6, "C1"}),
                          ({1002, 1, "BARN TANK", 43.3, -89.6, "A", "K", 1000, 0.2, "R1"}), ({1003, 1, "LODGE TANK", 43.4, -89.7, "R", "K", 500, 0.15, "R1"})}
            Db.Execute(Db.ISeries, "INSERT INTO U7CSTNK (CTCNO, CTSEQ, CTTKDS, CTLAT, CTLONG, CTFUSE, CTDTYP, CTTKSZ, CTPCTF, CTDSC5, CTDRVR, CTROUT, CTFUEL, CTTAD1, CTCITY, CTST, CTTKSR) " &
                       "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, 12, ?, 'P', '12 ELM RD', 'VERONA', 'WI', 'S-1')", tank(0), tank(1), tank(2), tank(3), tank(4), tank(5), tank(6), tank(7), tank(8), tank(9), If(tank(0) = 1002, "B2", "A1"))
        Next
        For Each statement In {"INSERT INTO U4FLC (FLFLC, FLIMDS) VALUES ('P', 'PROPANE')",
                               "INSERT INTO U7DRIVR (DRDRVR, DRNAM, DRACT) VALUES (12, 'SMITH', '')",
                               "INSERT INTO U7DRIVR (DRDRVR, DRNAM, DRACT) VALUES (14, 'JONES', '')",
                               "INSERT INTO U7DRVEM (DEDRV, DEMAIL) VALUES (12, 'smith@coop.test')",
                               "INSERT INTO U7FILTER (FLSTRCD, FLDESC) VALUES ('R1', 'RESIDENTIAL')",
                               "INSERT INTO U7FILTER (FLSTRCD, FLDESC) VALUES ('C1', 'COMMERCIAL')",
                               "INSERT INTO U7DRVSTRT (DRVR, SEQ, LAT, LNG, DESCRIPTION) VALUES ('12', '1', 43.05, -89.35, 'YARD')"}
            Db.Execute(Db.ISeries, statement)
        Next
        ' Account, tank, days ago, time, status, fill, quantity, scheduled in days (or none).
        For Each c In {({1001, 1, 3, 90500, 0, "Y", 0, -1}), ({1001, 2, 2, 101500, 1, "N", 200, -1}), ({1002, 1, 1, 140000, 2, "N", 300, 1}),
                       ({1002, 1, 40, 80000, 7, "N", 250, -1}), ({1003, 1, 30, 80000, 9, "N", 100, -1}), ({1001, 1, 400, 80000, 8, "N", 150, -1})}
            Db.Execute(Db.ISeries, "INSERT INTO U7LPCALLS (LPCNO, LPSEQ, LPDATE, LPTIME, LPSTATUS, LPFILL, LPQTY, LPSCHD, LPSDATE, LPNAME, LPDRVR, LPROUTE, LPLAT, LPLONG, LPDNOT, LPTKDD, LPOUSR) " &
                       "SELECT ?, ?, ?, ?, ?, ?, ?, ?, ?, CSLKNM, 12, CTROUT, CTLAT, CTLONG, ?, CTTKDS, 'OFFICE' FROM U4CSTMR, U7CSTNK WHERE CSCNO = CTCNO AND CTCNO = ? AND CTSEQ = ?",
                       c(0), c(1), DayNumber(-c(2)), c(3), c(4), c(5), c(6), If(c(7) >= 0, "Y", "N"), If(c(7) >= 0, DayNumber(c(7)), 0), If(c(4) = 1, "Y", "N"), c(0), c(1))
        Next
        Db.Execute(Db.ISeries, "INSERT INTO U7RFCALLS (RFDATE, RFSTATUS) VALUES (?, 7)", DayNumber(-50))
    End Sub

    Private Shared Function DayNumber(ByVal days As Integer) As Integer
        Return CInt(D0.AddDays(days).ToString("yyyyMMdd"))
    End Function

    <Fact>
    Public Sub TheBoardLoadsTheOpenCalls()
        Using f = OpenBoard()
            Assert.Equal({"1001/1 Open", "1001/2 Driver Notified", "1002/1 Scheduled"}, Board(f).Select(Function(r) String.Format("{0}/{1} {2}", r.Cells("CNO").Value, r.Cells("SEQ").Value, r.Cells("LP_Status").Value)).OrderBy(Function(s) s))
            Assert.Equal("3", f.TextTotalCalls.Text)
            Dim shop = Board(f).First(Function(r) r.Cells("SEQ").Value = 2)
            Assert.Equal("ANDERSON FARMS|SHOP TANK|200|" & D0.AddDays(-2).ToString("yyyy-MM-dd") & " 10:15", String.Format("{0}|{1}|{2}|{3:yyyy-MM-dd HH:mm}", shop.Cells("ANAME").Value, shop.Cells("TKDD").Value, shop.Cells("QTY").Value, shop.Cells("CALLDATE").Value))
            f.ComboFilter.SelectedValue = 7
            UI.Pump()
            Assert.Equal({"1002/1 Delivered"}, Board(f).Select(Function(r) String.Format("{0}/{1} {2}", r.Cells("CNO").Value, r.Cells("SEQ").Value, r.Cells("LP_Status").Value)))
        End Using
        Assert.Empty(Said())
    End Sub

    <Fact>
    Public Sub ACallAddedThroughFuelCallGoesToTheISeries()
        Using f = OpenBoard()
            OnDialog(Of FuelCall)(Sub(fc)
                                      fc.ComboAccount.SelectedValue = 1003
                                      Handler(fc, "ComboAccount_LostFocus")
                                      Assert.Equal("CARLSON LODGE|LODGE TANK|12|A1", String.Join("|", fc.LabelName.Text, fc.ComboTank.Text, fc.TextDriver.Text, fc.TextRoute.Text))
                                      fc.TextGallons.Text = "150"
                                      fc.TextOpenComment1.Text = "GATE CODE 4455"
                                      fc.ButtonSave.PerformClick()
                                  End Sub)
            f.ButtonAddLPCall.PerformClick()
            If failure IsNot Nothing Then Throw failure
            Assert.Equal("4", f.TextTotalCalls.Text)
        End Using
        Assert.Empty(Said())
        Assert.Equal("CARLSON LODGE|LODGE TANK|150|N|12|A1|0|X|GATE CODE 4455|OFFICE|43.4", Fields("SELECT LPNAME, LPTKDD, LPQTY, LPFILL, LPDRVR, LPROUTE, LPSTATUS, LPTYPE, LPOCMT1, LPOUSR, LPLAT FROM U7LPCALLS WHERE LPCNO = 1003 AND LPSTATUS < 7"))
    End Sub

    ''' <summary>Runs act on the dialog of type T each time it shows, times times, from within its modal loop.</summary>
    Private Shared Sub OnDialog(Of T As Form)(act As Action(Of T), Optional times As Integer = 1)
        Dim poll As New Timer With {.Interval = 100}
        Dim last As T = Nothing
        AddHandler poll.Tick, Sub()
                                  Dim d As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                  If d IsNot Nothing AndAlso (d IsNot last OrElse times > 0) Then
                                      times -= 1
                                      If times <= 0 Then poll.Stop()
                                      last = d
                                      Try
                                          act(d)
                                      Catch ex As Exception
                                          If failure Is Nothing Then failure = ex
                                          d.Close()
                                      End Try
                                  End If
                              End Sub
        poll.Start()
    End Sub

    Private Shared failure As Exception

    ''' <summary>The board, shown and loaded, the way the main window opens it.</summary>
    Private Shared Function OpenBoard() As FuelDispatch
        UI.AnswerMessages()
        Dim f As New FuelDispatch
        f.Show()
        Dim until = Date.Now.AddSeconds(10)
        Do
            UI.Pump(100)
        Loop While f.TextTotalCalls.Text = "" And Date.Now < until
        Return f
    End Function

    Private Shared Function Board(f As FuelDispatch) As IEnumerable(Of DataGridViewRow)
        Return f.DataGridLPCalls.Rows.Cast(Of DataGridViewRow)
    End Function

    ''' <summary>Selects the calls of these account/tank pairs on the board.</summary>
    Private Shared Sub SelectCalls(f As FuelDispatch, ParamArray calls As Integer()())
        f.DataGridLPCalls.ClearSelection()
        For Each r In Board(f)
            If calls.Any(Function(c) c(0) = r.Cells("CNO").Value And c(1) = r.Cells("SEQ").Value) Then r.Selected = True
        Next
    End Sub

    ''' <summary>What the program said, less the notice every screen gives on a Windows it no longer supports.</summary>
    Private Shared Function Said() As List(Of String)
        Return UI.Messages.Where(Function(m) Not m.StartsWith("Non-supported Windows Version")).ToList
    End Function

    Private Shared Sub Handler(ByVal f As Form, ByVal name As String, Optional ByVal e As EventArgs = Nothing)
        f.GetType.GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>The fields of the first row on the iSeries, joined by "|".</summary>
    Private Shared Function Fields(sql As String, ParamArray values() As Object) As String
        Using conn = Db.Open(Db.ISeries), cmd = conn.CreateCommand()
            cmd.CommandText = sql
            For Each v In values
                Dim p = cmd.CreateParameter()
                p.Value = v
                cmd.Parameters.Add(p)
            Next
            Using r = cmd.ExecuteReader()
                If Not r.Read() Then Return Nothing
                Return String.Join("|", Enumerable.Range(0, r.FieldCount).Select(Function(i) Trim(CStr(r(i)))))
            End Using
        End Using
    End Function

End Class
