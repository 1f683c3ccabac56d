Imports System.Data.OleDb
Public Class ArchiveCalls

    Private Sub ArchiveCalls_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        'run the process of archiving
        ProcessArchive()
    End Sub

    Private Sub ProcessArchive()
        Dim conn As New oConn
        Dim sql As String
        Dim cmd As New OleDbCommand

        Try
            If Not conn.IsOpen Then conn.Open()

            Dim numberOfRows As Integer

            ' The date is compared to LPCDATE as a yyyyMMdd integer, so later days compare as
            ' larger numbers.
            Dim strDate As String = DateTimeArchive.Value.ToString("yyyyMMdd")
            ' If neither option is checked, nothing is moved and no message is shown.
            If RadioArchive.Checked Then
                'get the number of rows that will be moved
                sql = "SELECT count(*) FROM U7LPCALLS WHERE LPCDATE <= ? and lpstatus >6"
                cmd.Dispose()
                cmd = New OleDbCommand(sql, conn.Connection)
                ' OLE DB matches ? by position, so the parameter name is not used.
                cmd.Parameters.AddWithValue("@date", CInt(strDate))
                cmd.Prepare()
                numberOfRows = cmd.ExecuteScalar

                'Insert into the archive table calls with call date less or eq to the chosen date
                sql = "INSERT INTO U7LPCLSARC (SELECT * FROM U7LPCALLS WHERE LPCDATE <= ? and lpstatus >6)"

                ' SELECT * needs both tables to share the same columns in the same order. The copy
                ' runs before the delete, so a failure between them leaves rows in both tables
                ' rather than in neither.
                cmd.Dispose()
                cmd = New OleDbCommand(sql, conn.Connection)
                cmd.Parameters.AddWithValue("@date", CInt(strDate))
                cmd.Prepare()
                cmd.ExecuteNonQuery()

                'delete records from the active table with call date less or eq to the chosen date
                sql = "DELETE  FROM U7LPCALLS WHERE LPCDATE <= ? and lpstatus >6"

                ' Same filter as the copy, so only the copied rows are removed.
                cmd.Dispose()
                cmd = New OleDbCommand(sql, conn.Connection)
                cmd.Parameters.AddWithValue("@date", CInt(strDate))
                cmd.Prepare()
                cmd.ExecuteNonQuery()

                MessageBox.Show(String.Format("Successfully archived {0} calls", numberOfRows), "Archive Operation Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ElseIf RadioRestore.Checked Then
                'get the number of rows that will be moved
                sql = "SELECT count(*) FROM U7LPCLSARC WHERE LPCDATE <= ?"
                ' Restore has no lpstatus filter, so every archived call up to the date moves
                ' back.
                cmd.Dispose()
                cmd = New OleDbCommand(sql, conn.Connection)
                cmd.Parameters.AddWithValue("@date", CInt(strDate))
                cmd.Prepare()
                numberOfRows = cmd.ExecuteScalar
                'Insert into the active table archived calls with call date less or eq to the chosen date
                sql = "INSERT INTO U7LPCALLS (SELECT * FROM U7LPCLSARC WHERE LPCDATE <= ?)"

                cmd.Dispose()
                cmd = New OleDbCommand(sql, conn.Connection)
                cmd.Parameters.AddWithValue("@date", CInt(strDate))
                cmd.Prepare()
                cmd.ExecuteNonQuery()

                'delete records from the archive table with call date less or eq to the chosen date
                sql = "DELETE  FROM U7LPCLSARC WHERE LPCDATE <= ?"

                cmd.Dispose()
                cmd = New OleDbCommand(sql, conn.Connection)
                cmd.Parameters.AddWithValue("@date", CInt(strDate))
                cmd.Prepare()
                cmd.ExecuteNonQuery()
                MessageBox.Show(String.Format("Successfully restored {0} calls from archive", numberOfRows), "Archive Operation Successful", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)

        Finally
            conn.Close()

            cmd.Dispose()
        End Try
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        'don't do anything and close window
        Me.Dispose()
    End Sub
End Class
