' Stand-in for the LineControls library (Liquid Controls): CIO.CIOChannelException, the error its
' channel to a meter raises. The stand-in LC raises it when a meter is used with no connection.
Namespace CIO

    Public Class CIOChannelException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

    End Class

End Namespace
