' Counts down from 30 seconds once per timer tick after load, showing the time left, and sets an
' OK dialog result at zero.
Imports BelmeNia
Namespace Global.Zuerst
Public Class WaitForSynch

    Dim seconds As Integer = 30

    Private Sub WaitForSynch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "BelmeNia - Final Ticket Upload"
        Me.Timer.Start()
    End Sub


    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        seconds -= 1

        ' The singular wording is used only when exactly one second remains.
        If seconds = 1 Then
            Me.LabelStatus.Text = String.Format("Closing in {0} second...", seconds)
        Else
            Me.LabelStatus.Text = String.Format("Closing in {0} seconds...", seconds)
        End If


        ' Setting the result closes the form when it was shown as a modal dialog.
        If seconds = 0 Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If

    End Sub
End Class
End Namespace
