' Plain data shapes that pair a package name with a list of records, each describing one file.
Imports BelmeNia
Namespace Global.Zuerst
    Public Class GetFileList
        Public Property package As String
        Public Property files As List(Of Files)
    End Class

    Public Class Files
        Public Property uid As Integer
        Public Property timestamp As String
        Public Property filename As String
        Public Property version As String
        ''' <summary>
        ''' A Long rather than an Integer, so sizes above 2,147,483,647 still fit.
        ''' </summary>
        Public Property filesize As Long
    End Class
End Namespace
