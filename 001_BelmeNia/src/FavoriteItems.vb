''' <summary>
''' Keeps the list of favorite items (item_favorites). The iSeries synchronisation marks these
''' items in the item master, and invoicing lists them first. Items are added, changed and deleted
''' in the grid; OK saves them.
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

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Try
            Item_favoritesBindingSource.EndEdit()
            Item_favoritesTableAdapter.Update(Table)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

End Class
