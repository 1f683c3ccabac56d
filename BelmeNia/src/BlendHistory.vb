''' <summary>
''' Lists one account's saved blends, newest first, to pick one. Pulled blends are listed only with
''' ShowPulled, and RecFilter, when not 0, keeps the blends ordered within that many days. On
''' Select the blend is in BlendID and the dialog closes with OK.
''' </summary>
Public Class BlendHistory

    Private acct As Integer
    Private bid As Long
    Private days As Integer
    Private pulled As Boolean

    ''' <summary>The account, of am_account's type, so the caller's account list can select it.</summary>
    Public Property Account() As Integer
        Get
            Return acct
        End Get
        Set(ByVal value As Integer)
            acct = value
        End Set
    End Property

    Public ReadOnly Property BlendID() As Long
        Get
            Return bid
        End Get
    End Property

    Public WriteOnly Property RecFilter() As Integer
        Set(ByVal value As Integer)
            days = value
        End Set
    End Property

    Public WriteOnly Property ShowPulled() As Boolean
        Set(ByVal value As Boolean)
            pulled = value
        End Set
    End Property

    Private Sub BlendHistory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Blend_masterTableAdapter.Fill(Me.blend_master)
            Dim filter As String = "bm_account = " & acct
            If Not pulled Then filter &= " AND ISNULL(bm_pulled, 0) = 0"
            If days <> 0 Then filter &= String.Format(" AND bm_orderdate >= #{0:MM/dd/yyyy}#", Today.AddDays(-days))
            Me.Blend_masterBindingSource.Filter = filter
            Me.Blend_masterBindingSource.Sort = "bm_orderdate DESC, bm_bid DESC"
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        SelectBlend()
    End Sub

    Private Sub DataGridBlends_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridBlends.CellDoubleClick
        If e.RowIndex >= 0 Then SelectBlend()
    End Sub

    Private Sub SelectBlend()
        If DataGridBlends.SelectedRows.Count = 0 Then Exit Sub
        bid = CLng(DataGridBlends.SelectedRows(0).Cells("bm_bid").Value)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
