Imports System.Reflection

''' <summary>
''' Drives the program's forms and data classes against freshly reset databases, checking the rows
''' they leave and the messages they show.
''' </summary>
Public Class DataTests

    ''' <summary>Answers the file dialog with the given file once it shows, typing it and pressing its Open button.</summary>
    Private Shared Sub AnswerFileDialog(dialog As FileDialog, file As String)
        ' Reads a non-public instance field of the dialog by name through reflection. The two
        ' names below must match the dialog's private fields, because GetField gives Nothing for
        ' an unknown name and GetValue then fails.
        Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
        Dim fileName = DirectCast(field("fileNameComboBox"), ComboBox)
        Dim open = DirectCast(field("openSaveButton"), Button)
        ' A Windows Forms timer ticks on the UI thread only while a message loop runs. The handler
        ' therefore fires from inside the dialog's own modal loop once the dialog is open.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                ' The Open button is not visible until the dialog shows, so the timer keeps
                ' checking.
                If Not open.Visible Then Return
                ' Stopped before acting, so a later tick cannot type and click a second time.
                timer.Stop()
                fileName.Text = file
                open.PerformClick()
            End Sub
        ' Started before the caller opens the dialog, because ShowDialog blocks until the dialog
        ' closes.
        timer.Start()
    End Sub

    <Fact>
    Public Sub ImportSqlRunsEachLineOfTheFileAgainstDataMdb()
        ' Deletes data.mdb so the counts below start from a database built afresh.
        Db.Reset()
        Dim script = Path.Combine(Path.GetTempPath, "belmenia-import.sql")
        ' Three CRLF-ended statements. The middle one names a table that does not exist, so it
        ' fails between two that succeed.
        File.WriteAllText(script, "INSERT INTO pay_types (pt_type, pt_desc) VALUES ('CA', 'Cash')" & vbCrLf &
                                  "INSERT INTO no_such_table VALUES (1)" & vbCrLf &
                                  "INSERT INTO pay_types (pt_type, pt_desc) VALUES ('CK', 'Check')" & vbCrLf)
        UI.AnswerMessages()
        Using updates As New Global.Update.FormUpdate2
            updates.Show()
            UI.Pump()
            ' Calls the protected OnKeyDown directly with Ctrl+O, as the key press would; this
            ' opens the FormMain found next.
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(updates, {New KeyEventArgs(Keys.Control Or Keys.O)})
            UI.Pump()
            ' Single fails the test unless exactly one FormMain is open.
            Dim main = Application.OpenForms.OfType(Of Global.Update.FormMain).Single
            ' Armed before the click, because the click opens the file dialog modally and
            ' PerformClick does not return until it closes.
            AnswerFileDialog(main.OpenFileDialog, script)
            ' Find with True also searches nested containers.
            DirectCast(main.Controls.Find("ButtonImportSQL", True)(0), Button).PerformClick()
            UI.Pump(1000)
            main.Close()
        End Using
        ' COUNT(*) comes back as a Long. A count of 2 shows the failing line did not stop the line
        ' after it.
        Assert.Equal(2L, Db.Scalar(Db.Local, "SELECT COUNT(*) FROM pay_types WHERE pt_type IN ('CA', 'CK')"))
        Dim errors = UI.Messages.Where(Function(m) m.StartsWith("Parsing Error")).ToList
        ' Exactly one parse error, for the one failing line, carrying the database's own error
        ' text.
        Assert.Single(errors)
        Assert.Contains("no such table: no_such_table", errors(0))
    End Sub

    <Fact>
    Public Sub ArchiveCallsMovesClosedCallsToTheArchiveAndBack()
        Db.Reset()
        Dim iSeries = Db.ISeries()
        ' Call 100 closes before the cutoff set below, with status 7. Call 101 closes the same day
        ' but has status 2, and 102 closes after the cutoff, so only 100 should move.
        Db.Execute(iSeries, "INSERT INTO U7LPCALLS (LPCNO, LPSEQ, LPDATE, LPTIME, LPCDATE, LPSTATUS, LPNAME) VALUES (?, 1, 20240501, 800, 20240501, 7, 'CLOSED')", 100)
        Db.Execute(iSeries, "INSERT INTO U7LPCALLS (LPCNO, LPSEQ, LPDATE, LPTIME, LPCDATE, LPSTATUS, LPNAME) VALUES (?, 1, 20240501, 900, 20240501, 2, 'OPEN')", 101)
        Db.Execute(iSeries, "INSERT INTO U7LPCALLS (LPCNO, LPSEQ, LPDATE, LPTIME, LPCDATE, LPSTATUS, LPNAME) VALUES (?, 1, 20240601, 800, 20240601, 9, 'LATER')", 102)
        UI.AnswerMessages()
        Using f As New BelmeNia.ArchiveCalls
            f.Show()
            f.RadioArchive.Checked = True
            f.DateTimeArchive.Value = New Date(2024, 5, 15)
            f.ButtonOK.PerformClick()
            UI.Pump()
            ' Single also fails if more than one message was shown.
            Assert.Equal("Archive Operation Successful: Successfully archived 1 calls", UI.Messages.Single)
            Assert.Equal("CLOSED", Db.Scalar(iSeries, "SELECT LPNAME FROM U7LPCLSARC"))
            Assert.Equal(2L, Db.Scalar(iSeries, "SELECT COUNT(*) FROM U7LPCALLS WHERE LPCNO IN (101, 102)"))
            ' Cleared so the next Single sees only the restore's message.
            UI.Messages.Clear()
            ' The date picker keeps its value, so the restore uses the same cutoff.
            f.RadioRestore.Checked = True
            f.ButtonOK.PerformClick()
            UI.Pump()
            Assert.Equal("Archive Operation Successful: Successfully restored 1 calls from archive", UI.Messages.Single)
            Assert.Equal(3L, Db.Scalar(iSeries, "SELECT COUNT(*) FROM U7LPCALLS"))
            Assert.Equal(0L, Db.Scalar(iSeries, "SELECT COUNT(*) FROM U7LPCLSARC"))
        End Using
    End Sub

    <Fact>
    Public Sub TankIsReadFromTheISeriesWithItsFuelDescription()
        Db.Reset()
        Dim iSeries = Db.ISeries()
        ' One tank, seq 2 of customer 1234, with fuel code LP. The code's description is looked up
        ' in U4FLC, filled in next.
        Db.Execute(iSeries, "INSERT INTO U7CSTNK (CTCNO, CTSEQ, CTTKDS, CTTKSZ, CTFUEL, CTTAD1, CTCFDT, CTINS2) VALUES (?, ?, ?, ?, ?, ?, ?, ?)",
                   1234, 2, "BACK YARD", 500, "LP", "1 MAIN ST", 20240510, "CALL FIRST")
        Db.Execute(iSeries, "INSERT INTO U4FLC (FLFLC, FLIMDS) VALUES ('LP', 'PROPANE')")
        Dim conn As New BelmeNia.oConn
        Dim tank As New BelmeNia.oTank(conn, 1234, 2)
        ' IsOpen is True although Open was never called; constructing the tank left the connection
        ' open.
        Assert.True(conn.IsOpen)
        Assert.Equal("BACK YARD", tank.TankDescription)
        Assert.Equal(500L, tank.TankCapacity)
        Assert.Equal("LP - PROPANE", tank.FuelType & " - " & tank.FuelTypeDesc)
        Assert.Equal("1 MAIN ST", tank.Address1)
        Assert.Equal(20240510L, tank.ComputedFillDate)
        Assert.Equal("CALL FIRST", tank.Instruction2)
        ' No row has seq 3, so the tank comes back with empty text and zero numbers instead of an
        ' error.
        Dim missing As New BelmeNia.oTank(conn, 1234, 3)
        Assert.Equal("", missing.TankDescription)
        Assert.Equal(0L, missing.ComputedFillDate)
        conn.Dispose()
    End Sub

    <Fact>
    Public Sub ConnectionThatCannotOpenSaysSoAndStaysClosed()
        ' Saved so Finally can restore the address for later tests.
        Dim saved = BelmeNia.My.Settings.iSeriesAddress
        BelmeNia.My.Settings.iSeriesAddress = ""
        Try
            UI.AnswerMessages()
            Dim conn As New BelmeNia.oConn
            ' Open does not throw. The failure shows as exactly one message, and IsOpen stays
            ' False.
            conn.Open()
            UI.Pump()
            Assert.False(conn.IsOpen)
            Assert.Single(UI.Messages)
        Finally
            BelmeNia.My.Settings.iSeriesAddress = saved
        End Try
    End Sub

End Class
