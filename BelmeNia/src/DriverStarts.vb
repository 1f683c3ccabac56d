' Lets the user pick a driver and edit that driver's list of start points, each with latitude,
' longitude, description and sequence. Loading the form fills the driver combo from u7drivr, and
' choosing a driver refills the grid's ST table from u7drvstrt. OK replaces that driver's stored
' rows with the ones now in ST, then closes. Every command shares the one con connection, which
' each handler opens only if it is not already open.
Imports System.Data.OleDb
Public Class DriverStarts

    Private con As New oConn()

    Private Sub DriverStarts_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim Command As New OleDbCommand("Select * from u7drivr where dract =''")
            Command.Connection = con.Connection()
            If Not con.IsOpen Then
                con.Open()
            End If
            Command.Prepare()
            Dim DR As OleDbDataReader = Command.ExecuteReader
            If DR.HasRows Then
                Do While DR.Read
                    ' The first column holds the driver code, passed later as the query parameter,
                    ' and the second shows the code and name joined by a dash.
                    DT.Rows.Add(DR("DRDRVR"), String.Format("{0} - {1}", DR("DRDRVR"), DR("DRNAM")))
                Loop
            End If
            DR.Close()
            ' With no driver chosen, the selection handler's guard skips the start query until the
            ' user picks one.
            ComboDriver.SelectedIndex = -1
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ComboDriver_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboDriver.SelectedIndexChanged
        Try
            If Not ComboDriver.SelectedIndex = -1 Then
                Dim Command As New OleDbCommand("Select * from u7drvstrt where drvr=?")
                ' OleDb binds ? placeholders by position, so the parameter name only labels it.
                Command.Parameters.Add("@drvr", OleDbType.Char, 5).Value = ComboDriver.SelectedValue
                Command.Connection = con.Connection()
                If Not con.IsOpen Then
                    con.Open()
                End If
                Command.Prepare()
                Dim DR As OleDbDataReader = Command.ExecuteReader
                ' The grid's new row stays out while the table is refilled: under Mono the grid
                ' would step onto it as the first row comes and show that row as a blank new one.
                DataGridDStarts.AllowUserToAddRows = False
                ' Clearing first keeps the previous driver's start points out of the grid.
                ST.Rows.Clear()
                If DR.HasRows Then
                    Do While DR.Read
                        ST.Rows.Add(DR("drvr"), DR("lat"), DR("lng"), DR("description"), DR("Seq"))
                    Loop
                End If
                DR.Close()
                DataGridDStarts.AllowUserToAddRows = True
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Try
            ' Deleting before the inserts makes the stored set equal the grid's rows, including
            ' rows the user removed.
            Dim Command As New OleDbCommand("Delete from u7drvstrt where drvr =?")
            Command.Parameters.Add("@drvr", OleDbType.Char, 5).Value = ComboDriver.SelectedValue
            Command.Connection = con.Connection()
            If Not con.IsOpen Then
                con.Open()
            End If
            Command.Prepare()
            Command.ExecuteNonQuery()

            For Each row As DataRow In ST.Rows
                ' With no column list, the values must follow the table's column order: driver,
                ' sequence, latitude, longitude, description.
                Command = New OleDbCommand("Insert into u7drvstrt Values(?,?,?,?,?)")
                Command.Parameters.Add("@drvr", OleDbType.Char, 5).Value = ComboDriver.SelectedValue
                Command.Parameters.Add("@seq", OleDbType.Char, 5).Value = row("seq")
                ' Precision 11 with scale 6 allows five whole digits and six decimals, so
                ' -122.419415 fits.
                With Command.Parameters.Add("@lat", OleDbType.Decimal, 11)
                    .Precision = 11
                    .Scale = 6
                    .Value = row("lat")
                End With
                With Command.Parameters.Add("@lng", OleDbType.Decimal, 11)
                    .Precision = 11
                    .Scale = 6
                    .Value = row("long")
                End With
                Command.Parameters.Add("@description", OleDbType.Char, 25).Value = row("description")
                Command.Connection = con.Connection()
                If Not con.IsOpen Then
                    con.Open()
                End If
                Command.Prepare()
                Command.ExecuteScalar()
            Next

            ' The form closes only after every insert succeeds; on an error it stays open after
            ' the message is shown.
            Me.Close()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
End Class
