''' <summary>
''' Keeps the list of favorite items (item_favorites). The iSeries synchronisation marks these
''' items in the item master, and invoicing lists them first. Add puts the item in the box on the
''' list, Delete takes out the item chosen in it; OK saves them.
''' </summary>
Public Class FavoriteItems

    Private ReadOnly Table As New data.item_favoritesDataTable

    Private Sub FavoriteItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Item_favoritesTableAdapter.Fill(Table)
            Item_favoritesBindingSource.DataSource = Table
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonLookupItem_Click(sender As Object, e As EventArgs) Handles ButtonLookupItem.Click
        Dim form As New LookupItem
        If form.ShowDialog() = DialogResult.OK Then TextItem.Text = form.ItemNumber
    End Sub

    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
        If TextItem.Text <> Nothing AndAlso Table.Rows.Find(TextItem.Text) Is Nothing Then
            Dim row As data.item_favoritesRow = Table.NewRow()
            row.if_item = TextItem.Text
            Table.Rows.Add(row)
        End If
        TextItem.Text = Nothing
    End Sub

    Private Sub ButtonDelete_Click(sender As Object, e As EventArgs) Handles ButtonDelete.Click
        If Item_favoritesBindingSource.Current IsNot Nothing Then Item_favoritesBindingSource.RemoveCurrent()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Try
            Item_favoritesTableAdapter.Update(Table)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

End Class
