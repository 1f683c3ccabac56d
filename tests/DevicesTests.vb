Imports BelmeNia

''' <summary>
''' The device stand-in (stubs/Devices) with its ports in this folder, where the program opens
''' COM(n): started once for the tests unless its ports answer already.
''' </summary>
Public Class DeviceLines
    Implements IDisposable

    Public Const Gps As Integer = 41, Midcom As Integer = 42, ECount As Integer = 43, Epson As Integer = 44, Missing As Integer = 49
    Private ReadOnly standIn As Process

    Public Sub New()
        If Rs232.IsPortAvailable(Gps) Then Exit Sub
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "stubs", "Devices", "bin", "Devices.exe")
        Dim args As String = String.Format("""{0}"" . gps:{1}:43.0731,-89.4012 midcom:{2} ecount:{3} epson:{4}", exe, Gps, Midcom, ECount, Epson)
        standIn = Process.Start(New ProcessStartInfo("mono", args) With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Assert.Equal("ready", standIn.StandardOutput.ReadLine())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If standIn Is Nothing Then Exit Sub
        standIn.StandardInput.Close()
        If Not standIn.WaitForExit(5000) Then standIn.Kill()
    End Sub

End Class

Public Class DevicesTests
    Implements IClassFixture(Of DeviceLines)

    <Fact>
    Public Sub TestPortFindsTheStandInPortAndNotAMissingOne()
        Assert.True(Rs232.IsPortAvailable(DeviceLines.Epson))
        Assert.False(Rs232.IsPortAvailable(DeviceLines.Missing))
    End Sub

    <Fact>
    Public Sub SerialGpsReadsThePositionWithWestNegative()
        BelmeNia.My.MySettings.Default.GPSCommPort = DeviceLines.Gps
        Dim receiver As New SerialGPS With {.BaudRate = 4800}
        receiver.Open()
        Try
            Assert.True(receiver.Connected)
            Dim until As Date = Now.AddSeconds(20)
            Do While receiver.Latitude = 0 And Now < until
                Threading.Thread.Sleep(200)
            Loop
            Assert.Equal(43.0731, receiver.Latitude, 4)
            Assert.Equal(-89.4012, receiver.Longitude, 4)
        Finally
            receiver.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ECountDeliveryGivesTheGallonsMeasured()
        UI.AnswerMessages()
        Dim meter As New eCount With {.CommPort = DeviceLines.ECount, .BaudRate = 9600}
        meter.Open()
        Try
            Assert.True(meter.Connected)
            meter.StartTicket(1, 1, 2.5)
            Threading.Thread.Sleep(3000)
            meter.StopTicket()
            meter.GetInfo()
            Assert.Equal(2.5, meter.QuantityGross)
            Assert.Equal(2.5, meter.QuantityNet)
        Finally
            meter.Close()
        End Try
        Assert.Empty(UI.Messages)
    End Sub

End Class
