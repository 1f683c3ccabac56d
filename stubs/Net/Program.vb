' Stands in for the Windows command "net", which the main window runs as it loads
' ("net start MSSQL$SQLEXPRESS") to start the SQL Server of the suite's data cache. That
' database's stand-in (stubs/Suite, DataCache.LSD) is a file and has no service to start, so
' "net start" says so; anything else is refused. It is built as net.exe and copied beside it as
' "net", the name the program starts it by.
Module Program

    Function Main(args As String()) As Integer
        If args.Length = 2 AndAlso String.Equals(args(0), "start", StringComparison.OrdinalIgnoreCase) Then
            Console.WriteLine("net: {0} stands in as a file and has no service to start.", args(1))
            Return 0
        End If
        Console.Error.WriteLine("net: this stand-in takes only ""net start <service>"".")
        Return 1
    End Function

End Module
