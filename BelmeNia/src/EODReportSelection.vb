''' <summary>
''' Shows a dialog of report check boxes plus save options, reading and writing them through
''' My.Settings. On load, each CheckBox whose name is "Check" followed by an entry of the
''' comma-separated EODReportOrder setting is ticked, and the save flag and path are restored. OK
''' rebuilds that list from the ticked boxes, stores it with the save options, saves settings and
''' closes with DialogResult.OK.
''' </summary>
Public Class EODReportSelection
    Private Sub ButtonBrowse_Click(sender As Object, e As EventArgs) Handles ButtonBrowse.Click
        Dim FolderBrowser As New FolderBrowserDialog
        Dim dr As DialogResult
        With FolderBrowser
            dr = .ShowDialog
            If dr = DialogResult.OK Then
                TextSavePath.Text = .SelectedPath
            End If
        End With       'FolderBrowser
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Dim rpts As String
        ' The list follows the order of Me.Controls, not the order of ticking. Replace strips
        ' every "Check", so CheckeCountShift becomes "eCountShift". With nothing ticked, rpts
        ' stays Nothing.
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is CheckBox Then
                If ctrl.Name <> "CheckSaveReports" Then
                    If CType(ctrl, CheckBox).Checked Then
                        If IsNothing(rpts) Then
                            rpts = ctrl.Name.Replace("Check", "")
                        Else
                            rpts += "," + ctrl.Name.Replace("Check", "")
                        End If
                    End If
                End If
            End If
        Next
        My.Settings.EODSaveRepots = CheckSaveReports.Checked
        My.Settings.EODSavePath = TextSavePath.Text
        My.Settings.EODReportOrder = rpts
        My.Settings.Save()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub CheckSaveReports_CheckedChanged(sender As Object, e As EventArgs) Handles CheckSaveReports.CheckedChanged
        TextSavePath.Enabled = CheckSaveReports.Checked
    End Sub

    Private Sub EODReportSelection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Setting CheckSaveReports.Checked below raises CheckedChanged when the value changes,
        ' which updates this box.
        TextSavePath.Enabled = False
        Me.StartPosition = FormStartPosition.CenterParent
        Dim rptList As String = My.Settings.EODReportOrder
        ' An unset list becomes one empty entry.
        Dim rpts() = If(rptList, "").Split(","c)
        For Each rpt In rpts
            For Each ctrl As Control In Me.Controls
                If TypeOf ctrl Is CheckBox Then
                    If String.Format("Check{0}", rpt) = ctrl.Name Then
                        CType(ctrl, CheckBox).Checked = True
                    End If
                End If
            Next
        Next
        CheckSaveReports.Checked = My.Settings.EODSaveRepots
        TextSavePath.Text = My.Settings.EODSavePath
        ' Enabled only when Midcom is on and its interface is "eCount".
        CheckeCountShift.Enabled = My.Settings.EnableMidcom = True And My.Settings.MidcomInterface = "eCount"
    End Sub

End Class
