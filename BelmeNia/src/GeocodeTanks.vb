' Windows form that loads the tank master table, walks every tank row building a space-separated
' address string while advancing a progress bar, then writes the table back through the same
' adapter. It also opens a map form after clearing the map settings, shows the saved map link on
' load, and can store the bytes of settings.xml in a per-driver row of u7pcset. The table adapter,
' data table and address string are form fields shared across these steps.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.IO

Public Class GeocodeTanks
    Dim saddr As String
    Dim tank As Integer
    Dim acct As Long
    Dim conn As New oConn
    Dim r As DataRow
    Dim row As DataTableReader
    Dim taT As dataTableAdapters.tank_masterTableAdapter = New dataTableAdapters.tank_masterTableAdapter
    Dim dtT As New data.tank_masterDataTable
    Dim drt As data.tank_masterRow
    Private Sub ButtonGeocode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGeocode.Click
        doall()

    End Sub
    Private Sub doall()


        ProgressBar1.Value = 0
        Label1.Text = "Starting to Geocode tanks"

        ' Fill must run before the progress bar maximum is set, because the row count sets the
        ' bar's range; a table of 2 rows gives Maximum 2 and labels "1 of 2" then "2 of 2".
        taT.Fill(dtT)
        ProgressBar1.Maximum = dtT.Rows.Count

        For Each drt In dtT
            ProgressBar1.Value += 1
            Label1.Text = " Geocoding tank " & ProgressBar1.Value & " of " & ProgressBar1.Maximum
            With drt
                ' Each part is appended with a leading space only when present; a zip of 0 counts
                ' as absent.
                If .tm_address1 IsNot Nothing Then
                    saddr = .tm_address1
                End If
                If .tm_address2 IsNot Nothing Then
                    saddr = saddr & " " & .tm_address2
                End If
                If .tm_city IsNot Nothing Then
                    saddr = saddr & " " & .tm_city
                End If
                If .tm_state IsNot Nothing Then
                    saddr = saddr & " " & .tm_state
                End If
                If .tm_zip <> 0 Then
                    saddr = saddr & " " & .tm_zip
                End If
            End With
        Next

        ' Update pushes any changed rows in dtT back through taT.
        taT.Update(dtT)
        ProgressBar1.Value = 0
        Label1.Text = "Geocoding Complete..."

    End Sub

    Private Sub ButtonMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMap.Click

        ' The map settings are cleared before the Map form is created; Show returns at once,
        ' without waiting for the form to close.
        My.Settings.MapCaller = " "
        My.Settings.MapLink = Nothing

        Dim M As New Map
        With M

            .StartPosition = FormStartPosition.CenterScreen
            .Show()

        End With
    End Sub

    Private Sub ImportBLOB()
        'get file contents into varbinary field in u7pcset
        Dim comm As OleDbCommand = New OleDbCommand
        Dim reader As OleDbDataReader
        Try
        With comm
            'id existing driver
            Dim energydriver As Integer = My.Settings.EnergyDriver
            ' The lookup only tests whether any row exists for the driver; the reader is closed
            ' before the next command because that command uses the same connection.
            If conn.IsOpen = False Then conn.Open()
            .CommandText = "select * from u7pcset where pcdrvr = ?"
            .Parameters.Add("PCDRVR", OleDbType.Integer).Value = energydriver
            .Connection = conn.Connection
            reader = .ExecuteReader()
        End With
        Dim found As Boolean = reader.HasRows
        reader.Close()
        If found Then
            Dim co1 As New OleDb.OleDbCommand("UPDATE U7PCSET SET PCFILE = ? WHERE PCDRVR = ?")
            With co1
                .Connection = conn.Connection
                ' settings.xml is read relative to the current working directory.
                .Parameters.Add("PCFILE", OleDbType.VarBinary).Value = File.ReadAllBytes("settings.xml")
                .Parameters.Add("PCDRVR", OleDbType.Integer).Value = My.Settings.EnergyDriver
                .ExecuteNonQuery()
            End With
            conn.Close()
        Else
            Dim co As New OleDb.OleDbCommand("INSERT INTO U7PCSET (PCDRVR, PCFILE) VALUES(?,?)")
            With co

                .Connection = conn.Connection
                .Parameters.Add("PCDRVR", OleDbType.Integer).Value = My.Settings.EnergyDriver
                .Parameters.Add("PCFILE", OleDbType.VarBinary).Value = File.ReadAllBytes("settings.xml")
                .ExecuteNonQuery()

            End With
            conn.Close()
        End If
        Finally
            ' Finally closes the connection if an exception skipped the explicit Close calls.
            If conn.IsOpen Then conn.Close()
        End Try
    End Sub

    Private Sub GeocodeTanks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Trim removes surrounding spaces from the stored link.
        Me.TextUrl.Text = Trim(My.Settings.MapLink)

    End Sub
End Class
