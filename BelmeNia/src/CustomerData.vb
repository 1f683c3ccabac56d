Imports System.Data.OleDb

''' <summary>
''' The call's customer as the iSeries keeps him: address, phones, balances and codes, and his
''' tanks.
''' </summary>
Public Class CustomerData

    ''' <summary>
    ''' Callers fill acct and conn through the write-only properties before the form is shown. Load
    ''' reads acct first, and reads conn only once acct is valid.
    ''' </summary>
    Private acct As oCustomer
    Private conn As oConn

    Public WriteOnly Property Account() As oCustomer
        Set(ByVal value As oCustomer)
            acct = value
        End Set
    End Property

    Public WriteOnly Property Connection() As oConn
        Set(ByVal value As oConn)
            conn = value
        End Set
    End Property

    Private Sub CustomerData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' OrElse keeps Valid from being read on Nothing. Without a valid account the form
            ' shows only this message, leaves the tank grid empty and never opens the connection.
            If acct Is Nothing OrElse Not acct.Valid Then
                TextDetails.Text = "No account has been chosen."
                Exit Sub
            End If
            Text = String.Format("Customer Information - {0}", acct.Account)
            ' The lines are joined with CRLF, so the text box shows one field per line. The second
            ' address line is always present, even when blank. FormatNumber gives two decimals in
            ' the current culture, so 1234.5 shows as 1,234.50 in a US setting.
            TextDetails.Text = String.Join(vbCrLf, {
                String.Format("Account:     {0}", acct.Account),
                String.Format("Name:        {0}", acct.LookupName),
                String.Format("Address:     {0}", acct.Address1),
                String.Format("             {0}", acct.Address2),
                String.Format("             {0} {1}", acct.City, acct.State),
                String.Format("Home phone:  {0}", acct.HomePhone),
                String.Format("Cell phone:  {0}", acct.CellPhone),
                String.Format("E-mail:      {0}", acct.EMAIL),
                String.Format("COD code:    {0}", acct.CODCode),
                String.Format("Tax code:    {0}", acct.TaxCode),
                String.Format("Balance:     {0}", FormatNumber(acct.AccountBalance, 2)),
                String.Format("Prepaid:     {0}", FormatNumber(acct.PrepayBalance, 2)),
                String.Format("Budget:      {0}", FormatNumber(acct.Budget, 2)),
                String.Format("A/R memo:    {0}", acct.ARMemo)})

            ' The connection is opened only if it is not already open, and it stays open
            ' afterward.
            If Not conn.IsOpen Then conn.Open()
            Dim tanks As New DataTable
            ' OleDb binds ? markers by position, so the single parameter below fills it whatever
            ' its name. Tanks whose CTACT is 'I' are left out, and the aliases become the grid's
            ' column headers.
            Dim cmd As New OleDbCommand("SELECT CTSEQ AS Tank, CTTKDS AS Description, CTTAD1 AS Address, CTCITY AS City, CTTKSZ AS Capacity, CTFUEL AS Fuel, CTDRVR AS Driver, CTROUT AS Route FROM U7CSTNK WHERE CTCNO = ? AND CTACT <> 'I' ORDER BY CTSEQ", conn.Connection)
            cmd.Parameters.Add("CTCNO", OleDbType.BigInt).Value = acct.Account
            Using da As New OleDbDataAdapter(cmd)
                ' Using disposes only the adapter. The filled table outlives it as the grid's data
                ' source.
                da.Fill(tanks)
            End Using
            DataGridTanks.DataSource = tanks
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Close()
    End Sub

End Class
