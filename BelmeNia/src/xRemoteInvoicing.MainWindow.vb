''' <summary>
''' The helpers the main window hands this screen when it opens it; the properties are write-only.
''' </summary>
Partial Class xRemoteInvoicing

    Dim Err As Helpers.ErrorWriter
    Dim Settings As Helpers.Settings
    Dim ProcLog As Helpers.ProcessLog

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

    Public WriteOnly Property ProcessLog() As Helpers.ProcessLog
        Set(value As Helpers.ProcessLog)
            ProcLog = value
        End Set
    End Property

End Class
