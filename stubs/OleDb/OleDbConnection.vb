' Stand-in for System.Data.OleDb, which throws under Mono and whose engines (Jet, IBMDA400) are not
' here. Each connection opens a SQLite file through Mono.Data.Sqlite:
' - a Jet connection string opens its Data Source file; data.mdb is made from data.sql beside the
'   program when it is missing;
' - an IBMDA400 one opens the iSeries stand-in, "<Data Source>.db" in the program's folder, made
'   from iseries.sql beside the program when it is missing.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits DbConnection

        Private _connectionString As String = ""
        Private _dataSource As String = ""
        Friend Inner As SqliteConnection
        Friend IsISeries As Boolean
        ''' <summary>The library list letter set by qusrsys.uasetlibl on this job.</summary>
        Friend LibraryList As String

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                _connectionString = If(value, "")
                Dim parts As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For Each pair In _connectionString.Split(";"c)
                    Dim eq = pair.IndexOf("="c)
                    If eq > 0 Then parts(pair.Substring(0, eq).Trim) = pair.Substring(eq + 1).Trim
                Next
                Dim provider As String = Nothing
                parts.TryGetValue("Provider", provider)
                IsISeries = provider IsNot Nothing AndAlso provider.ToUpperInvariant.Contains("IBMDA400")
                If Not parts.TryGetValue("Data Source", _dataSource) Then _dataSource = ""
            End Set
        End Property

        ''' <summary>The folder of the program this stand-in is built into.</summary>
        Friend Shared ReadOnly Property ProgramFolder As String
            Get
                Return Path.GetDirectoryName(GetType(OleDbConnection).Assembly.Location)
            End Get
        End Property

        ''' <summary>The SQLite file this connection's Data Source names.</summary>
        Friend ReadOnly Property FilePath As String
            Get
                If IsISeries Then Return Path.Combine(ProgramFolder, _dataSource & ".db")
                Dim dataDirectory = TryCast(AppDomain.CurrentDomain.GetData("DataDirectory"), String)
                Dim p = _dataSource.Replace("|DataDirectory|", If(dataDirectory, ProgramFolder))
                Return p.Replace("\"c, Path.DirectorySeparatorChar)
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return _dataSource
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, Inner.State)
            End Get
        End Property

        Public Overrides Sub Open()
            If State = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            If _dataSource = "" Then Throw New OleDbException("No data source is named in the connection string.")
            SqlFunctions.Register()
            Dim file = FilePath
            Dim script = Path.Combine(ProgramFolder, If(IsISeries, "iseries.sql", "data.sql"))
            Dim create = Not IO.File.Exists(file)
            Dim made = IsISeries OrElse Path.GetFileName(file).Equals("data.mdb", StringComparison.OrdinalIgnoreCase)
            If create AndAlso Not (made AndAlso IO.File.Exists(script)) Then
                Throw New OleDbException(String.Format("Could not find file '{0}'.", file))
            End If
            If create Then
                ' The file is made whole beside its place and then moved in, so that no other
                ' connection meets it half made; the first one moved in stays.
                Dim making = file & "." & Guid.NewGuid.ToString("N")
                Using maker As New SqliteConnection("Data Source=" & making), cmd = maker.CreateCommand()
                    maker.Open()
                    cmd.CommandText = IO.File.ReadAllText(script)
                    cmd.ExecuteNonQuery()
                End Using
                Try
                    IO.File.Move(making, file)
                Catch ex As IOException
                    IO.File.Delete(making)
                End Try
            End If
            ' With a write-ahead log a reader left open does not hold off another connection's
            ' writes, as neither engine does.
            Inner = New SqliteConnection("Data Source=" & file & ";Journal Mode=WAL")
            Inner.Open()
            LibraryList = Nothing
        End Sub

        Public Overrides Sub Close()
            If Inner IsNot Nothing Then
                Inner.Dispose()
                Inner = Nothing
            End If
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Throw New NotSupportedException()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

    End Class

    ''' <summary>The error a statement or a connection gives.</summary>
    Public Class OleDbException
        Inherits DbException

        Public Sub New(message As String, Optional inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub

    End Class

End Namespace
