Imports System.Data.OleDb

''' <summary>
''' The connection to the iSeries back office, made from the saved address, library, user and
''' password. Callers hand Connection to their commands before or after Open. Open never throws: a
''' failure is shown and IsOpen stays False, so callers check IsOpen after opening.
''' </summary>
Public Class oConn
    Implements IDisposable

    Private ReadOnly _connection As New OleDbConnection(String.Format("Provider=IBMDA400;Data Source={0};Default Collection={1};User ID={2};Password={3};Block Size=128",
                                                                      My.Settings.iSeriesAddress, My.Settings.iSeriesLib, My.Settings.iSeriesUser, My.Settings.iSeriesPassword))

    Public ReadOnly Property Connection() As OleDbConnection
        Get
            Return _connection
        End Get
    End Property

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return _connection.State = ConnectionState.Open
        End Get
    End Property

    Public Sub Open()
        Try
            If Not IsOpen Then _connection.Open()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Public Sub Close()
        _connection.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _connection.Dispose()
    End Sub

End Class
