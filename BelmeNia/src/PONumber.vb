''' <summary>
''' Asks for the ticket's purchase order number when Complete is pressed. A PO that comes from the
''' tank is shown as it stands and cannot be changed.
''' </summary>
Public Class PONumber

    Public Property PONum() As String
        Get
            Return TextPONumber.Text
        End Get
        Set(ByVal value As String)
            TextPONumber.Text = value
        End Set
    End Property

    Public WriteOnly Property SetFromTank() As Boolean
        Set(ByVal value As Boolean)
            TextPONumber.ReadOnly = value
        End Set
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
