''' <summary>
''' A customer's address, account details and delivered lines. Opened on the Find tab, or on the
''' Account tab with the account set through acct.
''' </summary>
Public Class CustomerInfo
    ''' <summary>
    ''' Zero means no account is set, and Load then shows nothing until one is picked.
    ''' </summary>
    Private _acct As Long

    Public WriteOnly Property acct As Long
        Set(value As Long)
            _acct = value
        End Set
    End Property

    Private Sub CustomerInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim accounts As New data.account_masterDataTable
            Using ta As New dataTableAdapters.account_masterTableAdapter
                ta.Fill(accounts)
            End Using
            ComboAccount.DataSource = accounts
            ComboAccount.DisplayMember = "am_display"
            ComboAccount.ValueMember = "am_account"
            ' Starting with no selection keeps ButtonShow from acting until the user picks an
            ' account.
            ComboAccount.SelectedIndex = -1
            ' Load fills the Account tab here but does not switch to it. Only ButtonShow selects
            ' that tab.
            If _acct <> 0 Then ShowAccount()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonShow_Click(sender As Object, e As EventArgs) Handles ButtonShow.Click
        If ComboAccount.SelectedIndex = -1 Then Exit Sub
        ' SelectedValue is the am_account value of the chosen row.
        _acct = ComboAccount.SelectedValue
        ShowAccount()
        TabControl1.SelectTab(1)
    End Sub

    Private Sub ShowAccount()
        Try
            Dim a As New AccountInfo(_acct)
            LabelName.Text = String.Format("{0} {1}", _acct, a.LookupName)
            TextAddress.Text = a.TextAddress
            TextInfo.Text = a.TextInfo
            Dim lines As New data.invoice_detailDataTable
            Using ta As New dataTableAdapters.invoice_detailTableAdapter
                ' CInt throws OverflowException for an account beyond Integer range. The Catch
                ' below reports it, and the grid keeps its old rows.
                ta.Fill_account(lines, CInt(_acct))
            End Using
            ' The newest invoice date comes first, then higher invoice numbers, with each
            ' invoice's lines in sequence order. ToTable(False, ...) keeps duplicate rows and only
            ' the seven listed columns, in that order.
            Dim view As New DataView(lines, "", "id_invdate DESC, id_invoice DESC, id_seq", DataViewRowState.CurrentRows)
            DataGridHistory.DataSource = view.ToTable(False, "id_invdate", "id_invoice", "id_item", "id_desc", "id_qty", "id_upr", "id_amt")
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

End Class
