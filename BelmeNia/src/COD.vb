''' <summary>
''' Looks up one COD code in the cod_codes table when constructed and exposes its description and
''' override value. The whole table is filled and searched by primary key, and any error goes to
''' Helpers.ShowEx.
''' </summary>
Public Class COD

    Private desc As String
    Private over As Integer
    Public ReadOnly Property CODDesc As String
        Get
            Return desc
        End Get
    End Property
    Public ReadOnly Property [Override] As Integer
        Get
            Return over
        End Get
    End Property
    Public Sub New(ByVal code As String)
        '
        'lookup information on COD code
        Dim ctable As New dataTableAdapters.cod_codesTableAdapter
        Dim cdata As New data.cod_codesDataTable
        Dim crow As data.cod_codesRow
        '
        Try
            ctable.Fill(cdata)
            ' An unknown code leaves CODDesc as Nothing and Override as 0.
            crow = cdata.Rows.Find(code)
            If crow IsNot Nothing Then
                code = crow.cc_cod
                desc = crow.cc_desc
                over = crow.cc_override
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ctable.Dispose()
            cdata.Dispose()
            crow = Nothing
        End Try

    End Sub
End Class
