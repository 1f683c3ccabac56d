Imports System.Data.OleDb

''' <summary>
''' Finds an item in the iSeries item master by number or description; Select gives its number.
''' </summary>
Public Class ItemPrompt

    ''' <summary>
    ''' Must be set through Connection before the form is shown, because Load searches at once;
    ''' Search opens it only when it is not already open.
    ''' </summary>
    Private conn As oConn
    ''' <summary>
    ''' Stays Nothing until a row is chosen; the caller reads it through Item after an OK result.
    ''' </summary>
    Private _item As String

    Public WriteOnly Property Connection() As oConn
        Set(ByVal value As oConn)
            conn = value
        End Set
    End Property

    Public ReadOnly Property Item() As String
        Get
            Return _item
        End Get
    End Property

    Private Sub ItemPrompt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Search()
    End Sub

    Private Sub ButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSearch.Click
        Search()
    End Sub

    Private Sub Search()
        Try
            If Not conn.IsOpen Then conn.Open()
            Dim items As New DataTable
            ' The ? placeholders are filled by position: first the number prefix, then the
            ' description substring. Only rows with an empty IMDEL are listed. An empty filter
            ' becomes "%" and "%%", which list every such item.
            Dim cmd As New OleDbCommand("SELECT IMPROD AS Item, IMDESC AS Description FROM U4ITMMR WHERE IMDEL = '' AND (IMPROD LIKE ? OR UPPER(IMDESC) LIKE ?) ORDER BY IMPROD", conn.Connection)
            cmd.Parameters.Add("IMPROD", OleDbType.VarChar, 50).Value = Trim(TextFilter.Text).ToUpper & "%"
            cmd.Parameters.Add("IMDESC", OleDbType.VarChar, 50).Value = "%" & Trim(TextFilter.Text).ToUpper & "%"
            Using da As New OleDbDataAdapter(cmd)
                da.Fill(items)
            End Using
            DataGridItems.DataSource = items
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        SelectItem()
    End Sub

    Private Sub DataGridItems_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridItems.CellDoubleClick
        ' Header cells have row index -1, so double-clicking a header selects nothing.
        If e.RowIndex >= 0 Then SelectItem()
    End Sub

    Private Sub SelectItem()
        If DataGridItems.SelectedRows.Count = 0 Then Exit Sub
        _item = Trim(DataGridItems.SelectedRows(0).Cells("Item").Value)
        ' Setting DialogResult closes the modal form and returns OK.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
