' Holds a package name and a build string as two settable text properties.
Imports BelmeNia
Namespace Global.Zuerst
    Public Class CheckVersion
        Public Property package As String
        Public Property build As String
    End Class
End Namespace
