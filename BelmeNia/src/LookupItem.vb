''' <summary>
''' Lets staff find an item by number or description. On Select the chosen item is in ItemNumber
''' and the dialog closes with OK; Cancel leaves ItemNumber empty.
''' </summary>
Public Class LookupItem

    Private item As String

    Public ReadOnly Property ItemNumber() As String
        Get
            Return item
        End Get
    End Property

    Private Sub LookupItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Item_masterTableAdapter.Fill(Me.data.item_master)
            Me.Item_masterBindingSource.Sort = "im_desc"
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The text matches items whose number starts with it or whose description contains it.
    ''' </summary>
    Private Sub TextFilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextFilter.TextChanged
        Dim safeFilter As String = Replace(TextFilter.Text, "'", "''")
        If safeFilter = Nothing Then
            Me.Item_masterBindingSource.Filter = Nothing
        Else
            Me.Item_masterBindingSource.Filter = "im_item LIKE '" & safeFilter & "%' OR im_desc LIKE '%" & safeFilter & "%'"
        End If
    End Sub

    Private Sub ButtonSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        SelectItem()
    End Sub

    Private Sub DataGridItems_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridItems.CellDoubleClick
        If e.RowIndex >= 0 Then SelectItem()
    End Sub

    Private Sub DataGridItems_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DataGridItems.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            SelectItem()
        End If
    End Sub

    Private Sub SelectItem()
        If DataGridItems.SelectedRows.Count = 0 Then Exit Sub
        item = CStr(DataGridItems.SelectedRows(0).Cells("im_item").Value)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
