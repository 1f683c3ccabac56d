''' <summary>
''' Guards the settings screens. It closes with OK only for the administrator password, or for the
''' settings password the iSeries hands out to support.
''' </summary>
Public Class Password

    Dim Err As Helpers.ErrorWriter
    Dim Settings As Helpers.Settings

    Public WriteOnly Property ErrorWriter() As Helpers.ErrorWriter
        Set(value As Helpers.ErrorWriter)
            Err = value
        End Set
    End Property

    Public WriteOnly Property MySettings() As Helpers.Settings
        Set(value As Helpers.Settings)
            Settings = value
        End Set
    End Property

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        If TextPassword.Text = Settings.AdminPassword OrElse (Settings.SupportPassword <> "" AndAlso TextPassword.Text = Settings.SupportPassword) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("The password is not correct.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            TextPassword.SelectAll()
            TextPassword.Focus()
        End If
    End Sub

End Class
