Partial Public Class xRemoteInvoicing

    ''' <summary>
    ''' The screen's lists bound to its tables, kept to what .NET's bound combo box does. Clearing
    ''' the selection (SelectedIndex -1, as the ticket's resets do) leaves no row selected: Mono's
    ''' moves the list to its first row instead, which selects that row (the first item with its
    ''' price, the first discount, tax code or bill-to account). A list refilled or filtered keeps
    ''' its current row selected: Mono's drops the selection (the tran code of a ticket whose
    ''' codes were filtered).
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

        Protected Overrides Sub SetItemsCore(items As IList)
            MyBase.SetItemsCore(items)
            If DataManager IsNot Nothing AndAlso DataManager.Position >= 0 AndAlso DataManager.Position < Me.Items.Count AndAlso
                    MyBase.SelectedIndex <> DataManager.Position Then SelectedIndex = DataManager.Position
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            If Not _clearing Then MyBase.OnSelectedIndexChanged(e)
        End Sub

    End Class

End Class
