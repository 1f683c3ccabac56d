' Lets the user pick one active driver and hand its number back to the caller. On load it reads
' each row of u7drivr whose dract is not 'I' into the first table of DriverInfo. OK accepts only a
' numeric combo value: it stores it in driver and closes with an OK result. Cancel closes with a
' Cancel result, so callers should read driver only after OK.
Imports System.Data
Imports System.Data.OleDb

Public Class AddDriver
    Dim conn As New oConn

    Private _driver As Integer
    Public ReadOnly Property driver() As Integer
        Get
            Return _driver
        End Get
    End Property

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If ComboDriver.SelectedValue Is Nothing OrElse Not IsNumeric(ComboDriver.SelectedValue) Then
            ' Setting None keeps the dialog open, so the user can choose again.
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End If
        _driver = ComboDriver.SelectedValue
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub AddDriver_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetDriverList()
    End Sub

    Private Sub GetDriverList()
        Try

            Dim sql As String
            sql = "select * from u7drivr where dract <> 'I'"
            Dim cmd As New OleDbCommand(sql, conn.Connection)
            If Not conn.IsOpen Then conn.Open()
            cmd.Prepare()
            Dim rdr As OleDb.OleDbDataReader = cmd.ExecuteReader()
            Dim r As DataRow
            If rdr.HasRows Then
                While rdr.Read()
                    r = DriverInfo.Tables(0).NewRow()
                    r.Item("driver") = Trim(rdr("drdrvr"))
                    r.Item("name") = Trim(rdr("drnam"))
                    ' Uses the untrimmed column values, so any padding stays in the lookup text.
                    r.Item("lookup") = String.Format("{0} - {1}", rdr("drdrvr"), rdr("drnam"))

                    DriverInfo.Tables(0).Rows.Add(r)
                End While

            End If
        Catch ex As Exception

            ' Rows added before the error stay in the table.
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' Runs on success and on error alike.
            conn.Close()

        End Try

    End Sub
End Class
