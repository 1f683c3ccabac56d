Public Class BegPercentFull
    Public ReadOnly Property _beginTankPercent() As Long
        Get
            ' Text converts implicitly to Long on every read; OK closes the dialog only when
            ' the text is numeric.
            Return TextPercentFull.Text
        End Get
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Not IsNumeric(TextPercentFull.Text) Then
            TextPercentFull.Focus()
            Return
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
