''' <summary>
''' Settings of Vertrax invoicing: the inventory locations whose items the Vertrax synchronisation
''' loads, one after another (comma separated, e.g. 3,7), and the user and password of the
''' service it calls.
''' </summary>
Public Class VertraxInvoicing

    Private Sub VertraxInvoicing_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextLocations.Text = My.Settings.vertraxLocs
        TextUser.Text = My.Settings.VertraxServiceUser
        TextPassword.Text = My.Settings.VertraxServicePassword
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        My.Settings.vertraxLocs = TextLocations.Text.Trim
        My.Settings.VertraxServiceUser = TextUser.Text
        My.Settings.VertraxServicePassword = TextPassword.Text
        My.Settings.Save()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
