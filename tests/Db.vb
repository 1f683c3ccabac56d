Imports System.Data.Common

''' <summary>
''' The databases the programs in tests/bin use: the local data.mdb and the iSeries stand-in's files.
''' Reset removes them, so the next connection makes them afresh from data.sql and iseries.sql, and
''' rows are put in through the program's own System.Data.OleDb.
''' </summary>
Public Module Db

    ''' <summary>The local database, as My.Settings.dataConnectionString names it.</summary>
    Public Const Local As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\data.mdb;Persist Security Info=True"

    ''' <summary>An iSeries connection string as the main window builds it, by default to the saved iSeries address.</summary>
    Public Function ISeries(Optional host As String = Nothing, Optional library As String = "COADATA") As String
        Return "Provider=IBMDA400;Data Source=" & If(host, BelmeNia.My.Settings.iSeriesAddress) & ";Default Collection=" & library & ";"
    End Function

    ''' <summary>Removes data.mdb and every iSeries stand-in file beside the programs, with their logs.</summary>
    Public Sub Reset()
        Dim folder = AppDomain.CurrentDomain.BaseDirectory
        For Each f In Directory.GetFiles(folder, "data.mdb*").Concat(Directory.GetFiles(folder, "*.db*"))
            File.Delete(f)
        Next
    End Sub

    ''' <summary>An open connection through BelmeNia's own OleDbConnection.</summary>
    Public Function Open(connectionString As String) As DbConnection
        Dim type = GetType(BelmeNia.My.MySettings).Assembly.GetType("System.Data.OleDb.OleDbConnection")
        Dim conn = DirectCast(Activator.CreateInstance(type, connectionString), DbConnection)
        conn.Open()
        Return conn
    End Function

    ''' <summary>Runs a statement with "?" values and gives the number of rows it changed.</summary>
    Public Function Execute(connectionString As String, sql As String, ParamArray values() As Object) As Integer
        Using conn = Open(connectionString), cmd = Command(conn, sql, values)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>Runs a query with "?" values and gives its first field.</summary>
    Public Function Scalar(connectionString As String, sql As String, ParamArray values() As Object) As Object
        Using conn = Open(connectionString), cmd = Command(conn, sql, values)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Function Command(conn As DbConnection, sql As String, values() As Object) As DbCommand
        Dim cmd = conn.CreateCommand()
        cmd.CommandText = sql
        For Each v In values
            Dim p = cmd.CreateParameter()
            p.Value = v
            cmd.Parameters.Add(p)
        Next
        Return cmd
    End Function

End Module
