Public Class BegPercentFull
    Public ReadOnly Property _beginTankPercent() As Long
        Get
            ' Text converts implicitly to Long on every read; empty or non-numeric text throws
            ' InvalidCastException.
            Return TextPercentFull.Text
        End Get
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
