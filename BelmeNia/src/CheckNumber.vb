Public Class CheckNumber
    Private _number As Long
    ''' <summary>
    ''' Stays 0 unless OK accepts numeric text, so read it only after ShowDialog returns OK.
    ''' </summary>
    Public ReadOnly Property Number() As Long
        Get
            Return _number
        End Get
    End Property


    'Called when the OK button is clicked
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        'Since this is a dialog box instead of just a display, we actually need to make sure the values are good and return something useful to the caller.
        If IsNumeric(TextCheckNumber.Text) Then
            'All is good, set the returning fields and closew
            _number = TextCheckNumber.Text
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            'Not all is good, display an error and don't close
            MessageBox.Show("Check number required", "Check number required", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub CheckNumber_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The setting allows 10 characters instead of the designer's 6, applied on every load.
        If My.Settings.agvv81 Then
            TextCheckNumber.MaxLength = 10
        Else
            TextCheckNumber.MaxLength = 6
        End If

    End Sub

End Class
