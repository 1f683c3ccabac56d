' Extends WebClient so each request it builds gets a caller-chosen timeout in milliseconds, given
' to the constructor or to setTimeout before a download starts.
Imports System.Net

Public Class ASI_WebClient
    Inherits WebClient

    Private _TimeoutMS As Integer = 0

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(TimeoutMS As Integer)
        MyBase.New()
        _TimeoutMS = TimeoutMS
    End Sub

    Public WriteOnly Property setTimeout() As Integer
        Set(value As Integer)
            _TimeoutMS = value
        End Set
    End Property

    Protected Overrides Function GetWebRequest(ByVal address As Uri) As System.Net.WebRequest
        Dim result As System.Net.WebRequest
        result = MyBase.GetWebRequest(address)
        ' Zero means no timeout was chosen, so the request keeps the framework default.
        If _TimeoutMS <> 0 Then
            result.Timeout = _TimeoutMS
        End If
        Return result
    End Function
End Class
