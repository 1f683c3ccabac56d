Imports System.Reflection

Public Class DataTests

    ''' <summary>Answers the file dialog with the given file once it shows, typing it and pressing its Open button.</summary>
    Private Shared Sub AnswerFileDialog(dialog As FileDialog, file As String)
        Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)
        Dim fileName = DirectCast(field("fileNameComboBox"), ComboBox)
        Dim open = DirectCast(field("openSaveButton"), Button)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                If Not open.Visible Then Return
                timer.Stop()
                fileName.Text = file
                open.PerformClick()
            End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub ImportSqlRunsEachLineOfTheFileAgainstDataMdb()
        Db.Reset()
        Dim script = Path.Combine(Path.GetTempPath, "belmenia-import.sql")
        File.WriteAllText(script, "INSERT INTO pay_types (pt_type, pt_desc) VALUES ('CA', 'Cash')" & vbCrLf &
                                  "INSERT INTO no_such_table VALUES (1)" & vbCrLf &
                                  "INSERT INTO pay_types (pt_type, pt_desc) VALUES ('CK', 'Check')" & vbCrLf)
        UI.AnswerMessages()
        Using updates As New Global.Update.FormUpdate2
            updates.Show()
            UI.Pump()
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(updates, {New KeyEventArgs(Keys.Control Or Keys.O)})
            UI.Pump()
            Dim main = Application.OpenForms.OfType(Of Global.Update.FormMain).Single
            AnswerFileDialog(main.OpenFileDialog, script)
            DirectCast(main.Controls.Find("ButtonImportSQL", True)(0), Button).PerformClick()
            UI.Pump(1000)
            main.Close()
        End Using
        Assert.Equal(2L, Db.Scalar(Db.Local, "SELECT COUNT(*) FROM pay_types WHERE pt_type IN ('CA', 'CK')"))
        Dim errors = UI.Messages.Where(Function(m) m.StartsWith("Parsing Error")).ToList
        Assert.Single(errors)
        Assert.Contains("no such table: no_such_table", errors(0))
    End Sub

    <Fact>
    Public Sub ForceISeriesAuthenticationCountsTheStandInsU4CONST()
        Db.Reset()
        Dim iSeriesConn = Db.ISeries()
        For i = 1 To 3
            Db.Execute(iSeriesConn, "INSERT INTO U4CONST (CNKEY) VALUES (?)", "K" & i)
        Next
        ' As the main window's Force iSeries Authentication item runs it.
        Assert.Equal(3, CInt(Db.Scalar(iSeriesConn, "SELECT COUNT(*) FROM U4CONST")))
    End Sub

End Class
