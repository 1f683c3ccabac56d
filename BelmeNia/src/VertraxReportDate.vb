''' <summary>
''' Asks for the day whose Vertrax deliveries are pulled in as invoices.
''' </summary>
Public Class VertraxReportDate

    ''' <summary>
    ''' The day picked; read it after ShowDialog returns OK.
    ''' </summary>
    Public ReadOnly Property reportDate() As Date
        Get
            Return DateTimeReport.Value
        End Get
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
