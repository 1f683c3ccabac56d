' Stand-in for System.Data.OleDb (see OleDbConnection.vb): puts the Access and DB2 SQL the
' programs send into SQLite's dialect, and gives SQLite the Access and DB2 functions they call.
Imports System.Globalization
Imports System.Security.Cryptography
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend Module SqlDialect

        Private ReadOnly Invariant As CultureInfo = CultureInfo.InvariantCulture
        Private ReadOnly Words As New Regex("[A-Za-z_$@][A-Za-z0-9_$@#]*")
        Private ReadOnly Top As New Regex("^(\s*SELECT\s+(?:DISTINCT\s+)?)TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
        Private ReadOnly Library As New Regex("\b(FROM|JOIN|INTO|UPDATE|VIEW)(\s+)[A-Za-z_$#@][A-Za-z0-9_$#@]*\.", RegexOptions.IgnoreCase)
        Private ReadOnly Parenthesised As New Regex("^(\s*(?:INSERT\s+INTO\s+\S+|CREATE\s+VIEW\s+\S+\s+AS)\s*)\((\s*SELECT\b.*)\)\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Private ReadOnly ReadOnlyClause As New Regex("\s+FOR\s+(FETCH|READ)\s+ONLY\b", RegexOptions.IgnoreCase)

        ''' <summary>
        ''' The statement in SQLite's dialect. Outside quotes and brackets: an Access #date# literal
        ''' becomes the text SQLite keeps dates as; a name holding # is bracketed; a library before a
        ''' table name is dropped; DB2's FOR FETCH ONLY is dropped; Access's TOP n becomes LIMIT n; DB2's
        ''' parenthesised SELECT after INSERT INTO t or CREATE VIEW v AS loses its parentheses.
        ''' </summary>
        Public Function Translate(sql As String) As String
            Dim out As New StringBuilder
            Dim i = 0
            While i < sql.Length
                Dim c = sql(i)
                Dim close As Char = If(c = "'"c, "'"c, If(c = """"c, """"c, If(c = "["c, "]"c, Nothing)))
                If close <> Nothing Then
                    Dim j = sql.IndexOf(close, i + 1)
                    While j > 0 AndAlso close <> "]"c AndAlso j + 1 < sql.Length AndAlso sql(j + 1) = close
                        j = sql.IndexOf(close, j + 2)
                    End While
                    If j < 0 Then j = sql.Length - 1
                    out.Append(sql, i, j - i + 1)
                    i = j + 1
                ElseIf c = "#"c Then
                    Dim j = sql.IndexOf("#"c, i + 1)
                    Dim d As Date
                    If j > 0 AndAlso Date.TryParse(sql.Substring(i + 1, j - i - 1), Invariant, DateTimeStyles.None, d) Then
                        out.Append("'").Append(DateText(d)).Append("'")
                        i = j + 1
                    Else
                        out.Append(c)
                        i += 1
                    End If
                Else
                    Dim m = Words.Match(sql, i)
                    If m.Success AndAlso m.Index = i Then
                        out.Append(If(m.Value.Contains("#"), "[" & m.Value & "]", m.Value))
                        i += m.Length
                    Else
                        out.Append(c)
                        i += 1
                    End If
                End If
            End While
            Dim result = Library.Replace(ReadOnlyClause.Replace(out.ToString, ""), "$1$2")
            result = Parenthesised.Replace(result, "$1$2")
            Dim topMatch = Top.Match(result)
            If topMatch.Success Then
                result = topMatch.Groups(1).Value & result.Substring(topMatch.Length).TrimEnd().TrimEnd(";"c) & " LIMIT " & topMatch.Groups(2).Value
            End If
            Return result
        End Function

        ''' <summary>A date as SQLite keeps it here, the same text Mono.Data.Sqlite writes for a Date parameter.</summary>
        Public Function DateText(d As Date) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss.FFFFFFF", Invariant)
        End Function

    End Module

    ''' <summary>The functions the SQL calls that SQLite lacks.</summary>
    Friend Module SqlFunctions

        Private _registered As Boolean

        Public Sub Register()
            If _registered Then Return
            SqliteFunction.RegisterFunction(GetType(DecryptChar))
            SqliteFunction.RegisterFunction(GetType(Encrypt))
            SqliteFunction.RegisterFunction(GetType(VarcharFunction))
            _registered = True
        End Sub

        ''' <summary>The AES key DB2's ENCRYPT and DECRYPT_CHAR take from their password.</summary>
        Friend Function Cipher(password As Object) As Aes
            Dim aes = Security.Cryptography.Aes.Create()
            aes.Key = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(CStr(password)))
            aes.IV = New Byte(15) {}
            Return aes
        End Function

        ''' <summary>DB2's DECRYPT_CHAR(data, password): the text ENCRYPT stored with that password.</summary>
        <SqliteFunction(Name:="DECRYPT_CHAR", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Public Class DecryptChar
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                If IsDBNull(args(0)) Then Return DBNull.Value
                Dim data = DirectCast(args(0), Byte())
                Using aes = Cipher(args(1)), d = aes.CreateDecryptor()
                    Return Encoding.UTF8.GetString(d.TransformFinalBlock(data, 0, data.Length))
                End Using
            End Function
        End Class

        ''' <summary>DB2's ENCRYPT(text, password), the way the back office stores the passwords DECRYPT_CHAR reads.</summary>
        <SqliteFunction(Name:="ENCRYPT", Arguments:=2, FuncType:=FunctionType.Scalar)>
        Public Class Encrypt
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                If IsDBNull(args(0)) Then Return DBNull.Value
                Dim data = Encoding.UTF8.GetBytes(CStr(args(0)))
                Using aes = Cipher(args(1)), e = aes.CreateEncryptor()
                    Return e.TransformFinalBlock(data, 0, data.Length)
                End Using
            End Function
        End Class

        ''' <summary>DB2's VARCHAR(value): the value as text, trailing blanks kept.</summary>
        <SqliteFunction(Name:="VARCHAR", Arguments:=1, FuncType:=FunctionType.Scalar)>
        Public Class VarcharFunction
            Inherits SqliteFunction
            Public Overrides Function Invoke(args() As Object) As Object
                If IsDBNull(args(0)) Then Return DBNull.Value
                Return Convert.ToString(args(0), CultureInfo.InvariantCulture)
            End Function
        End Class

    End Module

End Namespace
