''' <summary>
''' Edits the bill-thru headers in company_info: for each bill-thru number, the company name,
''' address and phone that its invoices print in place of the company's own (CompanyHeader).
''' Add puts the boxes in as a header, or over the header with the same bill-thru number; Delete
''' takes out the header chosen in the list; OK saves them.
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

    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
        Try
            Dim row As data.company_infoRow = Table.Rows.Find(CInt(TextBillThru.Text))
            Dim isNew As Boolean = row Is Nothing
            If isNew Then row = Table.NewRow()
            row.ci_billthru = CInt(TextBillThru.Text)
            row.ci_company = TextCompany.Text
            row.ci_address1 = TextAddress1.Text
            row.ci_address2 = TextAddress2.Text
            row.ci_city = TextCity.Text
            row.ci_state = TextState.Text
            row.ci_zip = TextZip.Text
            row.ci_phone = TextPhone.Text
            If isNew Then Table.Rows.Add(row)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonDelete_Click(sender As Object, e As EventArgs) Handles ButtonDelete.Click
        If Company_infoBindingSource.Current IsNot Nothing Then Company_infoBindingSource.RemoveCurrent()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Try
            Company_infoTableAdapter.Update(Table)
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

End Class
