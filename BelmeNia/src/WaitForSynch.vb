''' <summary>
''' Counts down from 30 once loaded: each timer tick lowers the count, shows it in the status label,
''' and at zero returns OK.
''' </summary>
Public Class WaitForSynch
    Dim seconds As Integer = 30
    Private Sub WaitForSynch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PictureBox1.Image = My.Resources._exit
        Me.Text = "BelmeNia - Final Ticket Upload"
        Timer.Start()

    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        seconds = seconds - 1
        If seconds = 1 Then
            Labelstatus.Text = $"Closing in {seconds} second..."
        Else
            Labelstatus.Text = $"Closing in {seconds} seconds..."
        End If
        If seconds = 0 Then
            ' Setting DialogResult on a form shown modally closes it and hands OK back to the
            ' caller.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
