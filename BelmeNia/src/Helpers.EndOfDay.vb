Partial Module Helpers

    ''' <summary>
    ''' Prints today's daily recap, an end-of-day report, on the truck's printer: the LC meter's
    ''' printer, the Epson or the Neptune register's when one is in use, else the page printer.
    ''' </summary>
    Public Sub PrintDailyRecap()
        If My.Settings.EnableLC And My.Settings.LCPrint Then
            PrintLDRR()
        ElseIf My.Settings.EnableEpson Then
            PrintEDRR()
        ElseIf My.Settings.EnableNeptune Then
            PrintNDRR()
        Else
            PrintSDRR()
        End If
    End Sub

    ''' <summary>
    ''' Prints today's driver activity, an end-of-day report.
    ''' </summary>
    Public Sub PrintDriverActivityReport()
        PrintDriverActivity()
    End Sub

End Module
