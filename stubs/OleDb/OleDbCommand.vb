' Stand-in for System.Data.OleDb (see OleDbConnection.vb): a command runs its SQL, put into
' SQLite's dialect by SqlDialect, on the connection's SQLite file. "?" markers bind the parameters
' by position, as OLE DB does. A CALL, or a stored procedure on the iSeries, runs in ISeriesProcedures.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Inherits DbCommand

        Private ReadOnly _parameters As New OleDbParameterCollection
        Private _connection As OleDbConnection

        Public Sub New()
        End Sub

        Public Sub New(commandText As String)
            Me.CommandText = commandText
        End Sub

        Public Sub New(commandText As String, connection As OleDbConnection)
            Me.CommandText = commandText
            _connection = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        ''' <summary>
        ''' Kept but never handed to the SQLite command, so no statement times out here, unlike
        ''' OleDbCommand, which passes the timeout to the provider.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
            Set(value As OleDbConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(value As DbConnection)
                _connection = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        ''' <summary>
        ''' Held but not given to the SQLite command, unlike OleDbCommand, which checks it against
        ''' the connection's transaction and runs in it.
        ''' </summary>
        Protected Overrides Property DbTransaction As DbTransaction

        ''' <summary>
        ''' Only checks the connection; unlike OleDbCommand it prepares nothing ahead of execution.
        ''' </summary>
        Public Overrides Sub Prepare()
            Check()
        End Sub

        ''' <summary>
        ''' Does nothing, unlike OleDbCommand, which tries to cancel the command that is running.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Dim procedure = ISeriesProcedures.Find(Me)
            If procedure IsNot Nothing Then Return procedure()
            Using cmd = Prepared()
                Return Run(Function() cmd.ExecuteNonQuery())
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using cmd = Prepared()
                Return Run(Function() cmd.ExecuteScalar())
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Dim cmd = Prepared()
            Return New OleDbDataReader(Run(Function() cmd.ExecuteReader(behavior)), cmd, _connection.IsISeries)
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        Private Sub Check()
            If _connection Is Nothing Then Throw New InvalidOperationException("ExecuteReader: Connection property has not been initialized.")
            If _connection.State <> ConnectionState.Open Then Throw New InvalidOperationException("ExecuteReader requires an open and available Connection. The connection's current state is closed.")
        End Sub

        ''' <summary>The SQLite command for this text and these parameters.</summary>
        Private Function Prepared() As SqliteCommand
            Check()
            Dim cmd = _connection.Inner.CreateCommand()
            cmd.CommandText = SqlDialect.Translate(CommandText)
            For Each p As OleDbParameter In _parameters
                cmd.Parameters.Add(New SqliteParameter With {.Value = p.Coerced})
            Next
            Return cmd
        End Function

        Private Function Run(Of T)(work As Func(Of T)) As T
            Return Run(work, _connection.IsISeries)
        End Function

        ''' <summary>Runs on SQLite and gives its errors as OLE DB's; on the iSeries a duplicate key is DB2's SQL0803.</summary>
        Friend Shared Function Run(Of T)(work As Func(Of T), iSeries As Boolean) As T
            Try
                Return work()
            Catch ex As SqliteException
                Dim duplicate = iSeries AndAlso ex.ErrorCode = SQLiteErrorCode.Constraint AndAlso ex.Message.Contains("UNIQUE")
                Throw New OleDbException(If(duplicate, "SQL0803: Duplicate key value specified. ", "") & ex.Message, ex)
            End Try
        End Function

    End Class

End Namespace
