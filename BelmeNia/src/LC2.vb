''' <summary>
''' Controls a flow meter by running the external LCPSample.exe once for each command, passing a
''' numeric command code as the first argument. Each method builds the argument string, starts the
''' process hidden, blocks until it exits and then disposes it. Calls therefore run one after
''' another, and no state is kept between them.
''' </summary>
Public Class LC2
    'this class is the previous flow commander implementation using process.  However I had communication issues and decided not to use it.

Public Sub CloseLC(ByVal device As Integer)
    ' The device number fills the three slots after the code, and the meter count from settings
    ' comes last: device 2 with LCMeters 4 gives "6 2 2 2 4".
    Dim StartInfo As New ProcessStartInfo("LCPSample.exe", String.Format("6 {0} {0} {0} {1}", device, My.Settings.LCMeters))
    StartInfo.WindowStyle = ProcessWindowStyle.Hidden
    Dim process As New Process()
    process.StartInfo = StartInfo
    process.Start()
    process.WaitForExit()
    process.Dispose()

End Sub
Public Function GetGallons(ByVal device As Integer, ByVal NorG As String) As Double
    Dim gallons As Double
    Dim process As New Process()
    ' Here NorG takes the second slot and the meter count the third, with no repeated device
    ' numbers.
    Dim StartInfo As New ProcessStartInfo("LCPSample.exe", String.Format("5 {0} {1} {2}", device, NorG, My.Settings.LCMeters))
    StartInfo.WindowStyle = ProcessWindowStyle.Hidden
    process.StartInfo = StartInfo
    process.Start()
    process.WaitForExit()
    process.Dispose()
    Return gallons
End Function

Public Sub OpenLC(ByVal device As Integer)
    Dim StartInfo As New ProcessStartInfo("LCPSample.exe", String.Format("0 {0} {0} {0} {1}", device, My.Settings.LCMeters))
    StartInfo.WindowStyle = ProcessWindowStyle.Hidden
    Dim process As New Process()
    process.StartInfo = StartInfo
    process.Start()
    process.WaitForExit()
    process.Dispose()
End Sub
Public Sub PresetGallons(ByVal device As Integer, ByVal Gallons As Integer, ByVal NorG As String)
    Dim StartInfo As ProcessStartInfo
    Dim process As New Process
    ' Uses the same order as GetGallons, with the preset amount added as a fifth argument.
    StartInfo = New ProcessStartInfo("LCPSample.exe", String.Format("3 {0} {1} {2} {3}", device, NorG, My.Settings.LCMeters, Gallons))
    StartInfo.WindowStyle = ProcessWindowStyle.Hidden
    process.StartInfo = StartInfo
    process.Start()
    process.WaitForExit()
    process.Dispose()

End Sub
Public Sub PrintTextLine(ByVal device As Integer, ByVal line As String)
    Dim w = "                              "
    line &= w
    ' Padding with 30 spaces and then cutting at 32 gives a fixed width: "ABC" becomes "ABC" plus
    ' 29 spaces. A one-character line stays at 31 characters.
    If Len(line) > 32 Then line = line.Substring(0, 32)
    Dim StartInfo As New ProcessStartInfo("LCPSample.exe", String.Format("4 {0} {0} {0} {0} {1}", device, line))

    Dim process As New Process()
    process.StartInfo = StartInfo
    process.Start()
    process.WaitForExit()
    process.Dispose()

End Sub
Public Sub StartPump(ByVal device As Integer)
    Dim StartInfo As ProcessStartInfo
    Dim process As New Process
    ' Start and stop send only the device, repeated four times, with no meter count.
    StartInfo = New ProcessStartInfo("LCPSample.exe", String.Format("1 {0} {0} {0} {0} ", device))
    StartInfo.WindowStyle = ProcessWindowStyle.Hidden
    process.StartInfo = StartInfo
    process.Start()
    process.WaitForExit()
    process.Dispose()
End Sub

Public Sub StopPump(ByVal device As Byte)
    Dim StartInfo As ProcessStartInfo
    Dim process As New Process
    StartInfo = New ProcessStartInfo("LCPSample.exe", String.Format("2 {0} {0} {0} {0} ", device))
    StartInfo.WindowStyle = ProcessWindowStyle.Hidden
    process.StartInfo = StartInfo
    process.Start()
    process.WaitForExit()
    process.Dispose()
End Sub
End Class
