' Stand-in for System.Data.OleDb (see OleDbConnection.vb): parameters, bound by position.
Imports System.Data.Common

Namespace Global.System.Data.OleDb

    ''' <summary>The OLE DB types the code names.</summary>
    Public Enum OleDbType
        BigInt = 20
        [Boolean] = 11
        [Char] = 129
        Currency = 6
        [Date] = 7
        DBDate = 133
        [Decimal] = 14
        [Double] = 5
        [Integer] = 3
        VarBinary = 204
        VarChar = 200
        VarWChar = 202
        WChar = 130
    End Enum

    Public Class OleDbParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        Public Sub New(name As String, dataType As OleDbType)
            ParameterName = name
            OleDbType = dataType
        End Sub

        Public Sub New(name As String, dataType As OleDbType, size As Integer)
            Me.New(name, dataType)
            Me.Size = size
        End Sub

        ''' <summary>
        ''' Unlike System.Data.OleDb, which infers the OleDbType from the value, this overload
        ''' leaves the parameter untyped, so OleDbType keeps its default and Coerced hands the value
        ''' back unchanged.
        ''' </summary>
        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(name As String, dataType As OleDbType, size As Integer, direction As ParameterDirection,
                       precision As Byte, scale As Byte, sourceColumn As String, sourceVersion As DataRowVersion,
                       sourceColumnNullMapping As Boolean, value As Object)
            Me.New(name, dataType, size)
            Me.Direction = direction
            Me.SourceColumn = sourceColumn
            Me.SourceVersion = sourceVersion
            Me.SourceColumnNullMapping = sourceColumnNullMapping
            Me.Value = value
        End Sub

        Private _type As OleDbType
        Private _typed As Boolean

        Public Property OleDbType As OleDbType
            Get
                Return _type
            End Get
            Set(value As OleDbType)
                _type = value
                _typed = True
            End Set
        End Property

        ''' <summary>
        ''' DbType is stored apart from OleDbType in this stub, whereas in System.Data.OleDb setting
        ''' either one also sets the other.
        ''' </summary>
        Public Overrides Property DbType As DbType
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        ''' <summary>
        ''' Only clears the flag Coerced reads; OleDbType still returns the last type set, while
        ''' System.Data.OleDb makes it follow the value again.
        ''' </summary>
        Public Overrides Sub ResetDbType()
            _typed = False
        End Sub

        ''' <summary>The value as the provider sends it: turned into the parameter's type, text cut to its size.</summary>
        Friend ReadOnly Property Coerced As Object
            Get
                If Value Is Nothing OrElse IsDBNull(Value) OrElse Not _typed Then Return Value
                Select Case _type
                    Case OleDb.OleDbType.Char, OleDb.OleDbType.VarChar, OleDb.OleDbType.WChar, OleDb.OleDbType.VarWChar
                        Dim s = CStr(Value)
                        Return If(Size > 0 AndAlso s.Length > Size, s.Substring(0, Size), s)
                    Case OleDb.OleDbType.Integer : Return CInt(Value)
                    Case OleDb.OleDbType.BigInt : Return CLng(Value)
                    Case OleDb.OleDbType.Double : Return CDbl(Value)
                    Case OleDb.OleDbType.Decimal, OleDb.OleDbType.Currency : Return CDec(Value)
                    Case OleDb.OleDbType.Boolean : Return CBool(Value)
                    Case OleDb.OleDbType.Date, OleDb.OleDbType.DBDate : Return CDate(Value)
                    Case Else : Return Value
                End Select
            End Get
        End Property

    End Class

    Public Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _items As New List(Of OleDbParameter)

        ''' <summary>
        ''' Takes any argument without the checks of System.Data.OleDb, which throws on a null or on
        ''' a parameter that another collection already holds.
        ''' </summary>
        Public Overloads Function Add(parameter As OleDbParameter) As OleDbParameter
            _items.Add(parameter)
            Return parameter
        End Function

        Public Overloads Function Add(name As String, dataType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(name, dataType))
        End Function

        Public Overloads Function Add(name As String, dataType As OleDbType, size As Integer) As OleDbParameter
            Return Add(New OleDbParameter(name, dataType, size))
        End Function

        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter(name, value))
        End Function

        Default Public Shadows Property Item(index As Integer) As OleDbParameter
            Get
                Return _items(index)
            End Get
            Set(value As OleDbParameter)
                _items(index) = value
            End Set
        End Property

        Default Public Shadows Property Item(name As String) As OleDbParameter
            Get
                Return _items(IndexOf(name))
            End Get
            Set(value As OleDbParameter)
                _items(IndexOf(name)) = value
            End Set
        End Property

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _items
            End Get
        End Property

        Public Overrides Function Add(value As Object) As Integer
            _items.Add(DirectCast(value, OleDbParameter))
            Return _items.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return _items.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            DirectCast(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return _items.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return _items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _items.Insert(index, DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            _items.Remove(DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            _items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return _items(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _items(index) = DirectCast(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _items(IndexOf(parameterName)) = DirectCast(value, OleDbParameter)
        End Sub

    End Class

End Namespace
