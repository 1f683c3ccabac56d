' Stand-in for the IBM iSeries back office (see stubs/OleDb/OleDbConnection.vb): the procedures the
' programs CALL, doing their work on the stand-in's tables (iseries.sql).
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Friend Module ISeriesProcedures

        Private ReadOnly CallText As New Regex("^\s*CALL\s+(?:[A-Za-z0-9_$#@]+\.)?([A-Za-z0-9_$#@]+)\s*(?:\((.*)\))?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)

        ''' <summary>The procedure a command calls on the iSeries, with its arguments bound; Nothing for other statements.</summary>
        Public Function Find(command As OleDbCommand) As Func(Of Integer)
            Dim conn = command.Connection
            If conn Is Nothing OrElse Not conn.IsISeries Then Return Nothing
            Dim name As String
            Dim args As New List(Of OleDbParameter)
            If command.CommandType = CommandType.StoredProcedure Then
                name = command.CommandText.Substring(command.CommandText.LastIndexOf("."c) + 1).Trim
                args.AddRange(command.Parameters.Cast(Of OleDbParameter))
            Else
                Dim m = CallText.Match(command.CommandText)
                If Not m.Success Then Return Nothing
                name = m.Groups(1).Value
                Dim marker = 0
                For Each arg In Regex.Split(m.Groups(2).Value, ",(?=(?:[^']*'[^']*')*[^']*$)").Where(Function(a) a.Trim <> "")
                    arg = arg.Trim
                    If arg = "?" Then
                        args.Add(command.Parameters(marker))
                        marker += 1
                    Else
                        args.Add(New OleDbParameter("", If(arg.StartsWith("'"), CObj(arg.Trim("'"c).Replace("''", "'")), CObj(Val(arg)))))
                    End If
                Next
            End If
            Select Case name.ToUpperInvariant
                Case "UASETLIBL" : Return Function() SetLibraryList(conn, args)
                Case "EXTBLOB" : Return Function() ExtractBlob(conn, args)
                Case "PCDLTTRN" : Return Function() DeleteTransaction(conn, args)
                Case Else : Throw New OleDbException(String.Format("SQL0204: {0} in *LIBL type *N not found.", name.ToUpperInvariant))
            End Select
        End Function

        ''' <summary>qusrsys.uasetlibl(env): sets the job's library list to the environment's letter.</summary>
        Private Function SetLibraryList(conn As OleDbConnection, args As List(Of OleDbParameter)) As Integer
            Dim env = CStr(args(0).Coerced)
            If env.Length <> 1 Then Throw New OleDbException("SQL0171: Argument 1 of UASETLIBL not valid.")
            conn.LibraryList = env
            Return 0
        End Function

        ''' <summary>qgpl.EXTBLOB(statement, path): writes the first field of the statement's first row to the path.</summary>
        Private Function ExtractBlob(conn As OleDbConnection, args As List(Of OleDbParameter)) As Integer
            Dim value As Object
            Using cmd As New OleDbCommand(CStr(args(0).Coerced), conn)
                value = cmd.ExecuteScalar()
            End Using
            If value Is Nothing OrElse IsDBNull(value) Then Throw New OleDbException("SQL0100: Row not found for EXTBLOB.")
            IO.File.WriteAllBytes(CStr(args(1).Coerced), If(TryCast(value, Byte()), Text.Encoding.UTF8.GetBytes(CStr(value))))
            Return 0
        End Function

        ''' <summary>
        ''' PCDLTTRN(batch, invoice, account, date, rc): deletes the invoice's transaction from U4TRNH.
        ''' RC comes back 0 when it was deleted and 1 when no such transaction was there.
        ''' </summary>
        Private Function DeleteTransaction(conn As OleDbConnection, args As List(Of OleDbParameter)) As Integer
            Dim deleted As Integer
            Using cmd As New OleDbCommand("DELETE FROM U4TRNH WHERE THBTCH = ? AND THINV# = ? AND THCNO = ? AND THIVDT = ?", conn)
                cmd.Parameters.AddWithValue("@THBTCH", args(0).Coerced)
                cmd.Parameters.AddWithValue("@THINV#", args(1).Coerced)
                cmd.Parameters.AddWithValue("@THCNO", args(2).Coerced)
                cmd.Parameters.AddWithValue("@THIVDT", CInt(CDate(args(3).Coerced).ToString("yyyyMMdd", CultureInfo.InvariantCulture)))
                deleted = cmd.ExecuteNonQuery()
            End Using
            args(4).Value = If(deleted > 0, 0, 1)
            Return deleted
        End Function

    End Module

End Namespace
