' Stand-in for the devices at the far end of the program's serial lines: the Midcom (Smartlink and
' MID:COM 8000) and eCount meter registers, the EMH meter, the Neptune register and its printer, a
' GPS receiver, and the Epson and Ithaca ticket printers. Each device sits on a pair of
' pseudo-terminals made by socat: the program opens COM<n> in the given folder, the name that
' Rs232 and the forms build from a port number, and the device opens COM<n>.device. What a printer
' receives, and what a meter's printer prints, is appended to COM<n>.txt.
'
' Usage: Devices.exe <folder> <kind>:<n>[:<latitude>,<longitude>] ...
'        kinds: midcom, ecount, emh, neptune, gps, epson, ithaca
' It prints "ready" when the devices answer, then reads commands, one a line:
'        gps <n> <latitude> <longitude>   where the receiver is, in degrees, south and west negative
'        pump <n> <gallons>               a delivery at the EMH or Neptune register
' When its input ends, the links go.
Module Program

    Private ReadOnly devices As New Dictionary(Of Integer, Device)
    Private ReadOnly links As New List(Of Process)
    Private ReadOnly names As New List(Of String)

    Function Main(ByVal args() As String) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("Usage: Devices.exe <folder> <kind>:<n>[:<latitude>,<longitude>] ...")
            Return 2
        End If
        Try
            For Each spec As String In args.Skip(1)
                Dim part() As String = spec.Split(":"c)
                Dim name As String = Path.Combine(Path.GetFullPath(args(0)), "COM" & part(1))
                MakeLink(name)
                Dim d As Device = Device.Create(part(0), name)
                devices(CInt(part(1))) = d
                If part.Length > 2 Then d.Command(("gps " & part(1) & " " & part(2).Replace(","c, " "c)).Split(" "c))
            Next
            Console.WriteLine("ready")
            Dim command As String = Console.ReadLine()
            Do While command IsNot Nothing
                Dim word() As String = command.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                If word.Length > 1 AndAlso devices.ContainsKey(Val(word(1))) Then
                    devices(Val(word(1))).Command(word)
                ElseIf word.Length > 0 Then
                    Console.Error.WriteLine("No device on " & command)
                End If
                command = Console.ReadLine()
            Loop
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            Return 1
        Finally
            For Each p As Process In links
                If Not p.HasExited Then p.Kill()
            Next
            For Each name As String In names
                File.Delete(name)
                File.Delete(name & ".device")
            Next
        End Try
    End Function

    ' Makes the pair COM<n> / COM<n>.device, unless COM<n> answers already.
    Private Sub MakeLink(ByVal name As String)
        Try
            Using test As New SerialPort(name)
                test.Open()
            End Using
            Throw New InvalidOperationException(name & " is in use.")
        Catch ex As IOException
        End Try
        File.Delete(name)
        File.Delete(name & ".device")
        names.Add(name)
        links.Add(Process.Start(New ProcessStartInfo("socat", String.Format("pty,raw,echo=0,link={0} pty,raw,echo=0,link={0}.device", name)) With {.UseShellExecute = False}))
        For i As Integer = 1 To 50
            If File.Exists(name) And File.Exists(name & ".device") Then Exit Sub
            Threading.Thread.Sleep(100)
        Next
        Throw New IOException("socat made no link " & name)
    End Sub

End Module
