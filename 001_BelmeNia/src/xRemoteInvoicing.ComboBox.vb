Partial Public Class xRemoteInvoicing

    ''' <summary>
    ''' The screen's lists bound to its tables. Clearing the selection (SelectedIndex -1, as the
    ''' ticket's resets do) leaves no row selected, as .NET's bound combo box does. Mono's moves the
    ''' list to its first row instead, which selects that row: the first item with its price, the
    ''' first discount, tax code or bill-to account.
    ''' </summary>
    Friend Class BoundComboBox
        Inherits ComboBox

        Private _clearing As Boolean

        Public Overrides Property SelectedIndex As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(value As Integer)
                ' The list is moved to its first row unseen, so that leaving it there on -1 is no
                ' change of row.
                If value = -1 AndAlso DataManager IsNot Nothing AndAlso DataManager.Position > 0 Then
                    _clearing = True
                    Try
                        DataManager.Position = 0
                    Finally
                        _clearing = False
                    End Try
                End If
                MyBase.SelectedIndex = value
            End Set
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If Not _clearing Then MyBase.OnSelectedIndexChanged(e)
        End Sub

    End Class

End Class
