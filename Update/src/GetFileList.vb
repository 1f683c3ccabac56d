' Pairs a package name string with a list of Files objects.
Imports System.Collections.Generic
Public Class GetFileList

    Property package As String
    Property files As List(Of Files)
End Class
