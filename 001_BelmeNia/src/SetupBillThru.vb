''' <summary>
''' Edits the bill-thru headers in company_info: for each bill-thru number, the company name,
''' address and phone that its invoices print in place of the company's own (CompanyHeader).
''' Rows are added, changed and deleted in the grid; OK saves them.
''' </summary>
Public Class SetupBillThru

    Private ReadOnly Table As New data.company_infoDataTable

    Private Sub SetupBillThru_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Company_infoTableAdapter.Fill(Table)
            Company_infoBindingSource.DataSource = Table
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Try
            Company_infoBindingSource.EndEdit()
            Company_infoTableAdapter.Update(Table)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

End Class
