Partial Module Helpers

    ''' <summary>
    ''' The program's encryption, under the name the main window uses.
    ''' </summary>
    Public Class Encryption
        Inherits RijSimple
    End Class

    Partial Public Class PublicParms
        ''' <summary>
        ''' The key the iSeries decrypts stored passwords with: the program's decryptHash.
        ''' </summary>
        Public Shared ReadOnly Property decryptHash() As String
            Get
                Return Helpers.decryptHash
            End Get
        End Property
    End Class

End Module
