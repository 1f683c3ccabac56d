''' <summary>
''' Lets staff find an account by name or number. On Select the chosen account is in AcctNumber and
''' the dialog closes with OK; Cancel leaves AcctNumber at 0.
''' </summary>
Public Class LookupAccount

    Private acct As Integer

    ''' <summary>The account number, of am_account's type, so the callers' account lists can select it.</summary>
    Public ReadOnly Property AcctNumber() As Integer
        Get
            Return acct
        End Get
    End Property

    Private Sub LookupAccount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Account_masterTableAdapter.Fill(Me.data.account_master)
            Me.Account_masterBindingSource.Sort = "am_display"
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A number matches accounts whose number starts with it; other text matches the display name.
    ''' </summary>
    Private Sub TextFilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextFilter.TextChanged
        Dim safeFilter As String = Replace(TextFilter.Text, "'", "''")
        If safeFilter = Nothing Then
            Me.Account_masterBindingSource.Filter = Nothing
        ElseIf IsNumeric(safeFilter) Then
            Me.Account_masterBindingSource.Filter = "Convert(am_account, 'System.String') LIKE '" & safeFilter & "%'"
        Else
            Me.Account_masterBindingSource.Filter = "am_display LIKE '%" & safeFilter & "%'"
        End If
    End Sub

    Private Sub ButtonSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        SelectAccount()
    End Sub

    Private Sub DataGridAccounts_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridAccounts.CellDoubleClick
        If e.RowIndex >= 0 Then SelectAccount()
    End Sub

    Private Sub DataGridAccounts_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles DataGridAccounts.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            SelectAccount()
        End If
    End Sub

    Private Sub SelectAccount()
        If DataGridAccounts.SelectedRows.Count = 0 Then Exit Sub
        acct = CInt(DataGridAccounts.SelectedRows(0).Cells("am_account").Value)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
