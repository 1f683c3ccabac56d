''' <summary>
''' Sets the administrator password that the main window asks for before its settings screens.
''' General Settings opens it while no password is set; an empty entry leaves none set.
''' </summary>
Public Class SetPassword

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        My.Settings.AdminPassword = TextPassword.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
