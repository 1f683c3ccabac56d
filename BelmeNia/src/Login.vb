''' <summary>
''' Asks for the iSeries user name and password. The main window keeps them when the dialog
''' closes with OK, and checks them against the iSeries.
''' </summary>
Public Class Login

    Dim Err As Helpers.ErrorWriter
    Dim Settings As Helpers.Settings

    Public WriteOnly Property ErrorWriter() As Helpers.ErrorWriter
        Set(value As Helpers.ErrorWriter)
            Err = value
        End Set
    End Property

    Public WriteOnly Property MySettings() As Helpers.Settings
        Set(value As Helpers.Settings)
            Settings = value
        End Set
    End Property

    Public ReadOnly Property Username() As String
        Get
            Return UCase(TextUsername.Text.Trim)
        End Get
    End Property

    Public ReadOnly Property Password() As String
        Get
            Return TextPassword.Text
        End Get
    End Property

End Class
