' Sets the rescue form's window caption and icon as it loads, ignoring any exception this raises.
Imports BelmeNia
Namespace Global.Zuerst
Public Class Rescue

    Private Sub Rescue_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = "AldeRia Rescue"
            Me.Icon = My.Resources.doctor_ico
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
