''' <summary>
''' Searches customer tanks by the account number typed in TextFilter, lists the results in the
''' "tanks" table of DataSet, and hands the chosen row back to the caller. A search must run before
''' a row can be picked. Clicking a grid cell or pressing Close copies grid columns 1 and 9 into the
''' public fields acct and tank and sets DialogResult to OK.
''' </summary>
Public Class LookupByTank
    Dim conn As New oConn

    Public acct As Long
    Public tank As Long

    Private Sub LookupByTank_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ButtonSearch_Click(sender As Object, e As EventArgs) Handles ButtonSearch.Click
        Dim cmd As New OleDb.OleDbCommand

        If conn.IsOpen = False Then conn.Open()

        cmd.Connection = conn.Connection

        cmd.CommandText = "SELECT CTCNO, CSLKNM, CTBCNO, CTDCNO, CTSIDS, CTTAD1, CTTAD2, CTCITY, CTST, CTSEQ, CTTKDS FROM U4CSTMR LEFT OUTER JOIN U7CSTNK ON (CSCNO = CTCNO) WHERE CTCNO = ?"

        ' Size is the filter length but never below 1, so an empty filter still gets a valid size;
        ' "12345" gives size 5.
        Dim param As New OleDb.OleDbParameter("CTCNO", OleDb.OleDbType.VarChar, Math.Max(TextFilter.Text.Length, 1))
        param.Value = TextFilter.Text
        cmd.Parameters.Add(param)

        cmd.Prepare()

        ' Clearing first keeps rows from an earlier search out of the results.
        DataSet.Tables("tanks").Rows.Clear()

        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader
        While reader.Read
            Dim dr As DataRow

            dr = DataSet.Tables("tanks").NewRow

            dr.Item("account") = reader("CTCNO")
            dr.Item("name") = reader("CSLKNM")

            dr.Item("tankdesc") = reader("CTTKDS")
            dr.Item("tankserial") = reader("CTSEQ")
            dr.Item("delivto") = reader("CTDCNO")
            dr.Item("billto") = reader("CTBCNO")
            dr.Item("address") = reader("CTTAD1")
            dr.Item("address2") = reader("CTTAD2")
            dr.Item("city") = reader("CTCITY")
            dr.Item("state") = reader("CTST")

            DataSet.Tables("tanks").Rows.Add(dr)
        End While

        ' Each search opens the connection on demand and closes it here.
        conn.Close()
    End Sub

    Private Sub DataGridCustomers_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridTanks.CellContentClick
        Try
            ' A header click gives RowIndex -1, which throws; the Catch reports it and the dialog
            ' stays open.
            acct = DataGridTanks.Item(1, e.RowIndex).Value
            tank = DataGridTanks.Item(9, e.RowIndex).Value

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Try
            ' With no selected row, SelectedRows(0) throws, so Close reports the error and leaves
            ' the dialog open.
            acct = DataGridTanks.Item(1, DataGridTanks.SelectedRows(0).Index).Value
            tank = DataGridTanks.Item(9, DataGridTanks.SelectedRows(0).Index).Value

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
End Class
