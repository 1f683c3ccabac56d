''' <summary>
''' Shows the map that the MapLink setting points at, a web address or a file. The caller names
''' itself in MapCaller before opening it. A new address typed here is shown and kept in MapLink.
''' </summary>
Public Class Map

    Private Sub Map_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Trim(My.Settings.MapCaller) <> "" Then Me.Text = "Map - " & My.Settings.MapCaller
        TextAddress.Text = Trim(My.Settings.MapLink)
        ShowMap()
    End Sub

    Private Sub ButtonGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGo.Click
        My.Settings.MapLink = Trim(TextAddress.Text)
        ShowMap()
    End Sub

    Private Sub ShowMap()
        Try
            If TextAddress.Text <> "" Then WebMap.Navigate(TextAddress.Text)
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

End Class
