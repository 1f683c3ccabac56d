''' <summary>
''' Lists the tickets already sent to the back office (no longer marked modified), the latest sent
''' first.
''' </summary>
Public Class UploadHistory

    Private ReadOnly tickets As New data.invoice_headerDataTable

    Private Sub UploadHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Using adapter As New dataTableAdapters.invoice_headerTableAdapter
                adapter.Fill(tickets)
            End Using
            DataGridHistory.DataSource = New DataView(tickets, "ih_modified = 0", "ih_updated DESC", DataViewRowState.CurrentRows)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

End Class
