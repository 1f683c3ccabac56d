Imports System.IO.Ports
Imports System.Threading

''' <summary>
''' The eCount register on the Midcom port (MidcomCommPort, MidcomBaudRate), spoken to over
''' SerialPort a command at a time: each command opens the port if it is closed and reads its reply
''' as it comes, where eCount polls the port on a timer.
''' </summary>
Public Class MidcomSerial
    Private comm As SerialPort
    Private iGQty As Double
    Private iNQty As Double
    Private _meterBlock As String
    Private _currentMeterBlock As String

    Public ReadOnly Property Connected() As Boolean
        Get
            Return comm IsNot Nothing AndAlso comm.IsOpen
        End Get
    End Property

    Public ReadOnly Property QuantityGross() As Double
        Get
            Return iGQty
        End Get
    End Property

    Public ReadOnly Property QuantityNet() As Double
        Get
            Return iNQty
        End Get
    End Property

    ''' <summary>
    ''' The meter block of the last ticket stopped, in eCount's nine fields.
    ''' </summary>
    Public ReadOnly Property MeterBlock() As String
        Get
            Return _meterBlock
        End Get
    End Property

    Public WriteOnly Property CurrentMeterBlock() As String
        Set(ByVal value As String)
            _currentMeterBlock = value
        End Set
    End Property

    Public Sub Open()
        Try
            If Connected Then Exit Sub
            comm = New SerialPort("COM" & My.Settings.MidcomCommPort, My.Settings.MidcomBaudRate, Parity.None, 8, StopBits.One)
            comm.Encoding = Text.Encoding.GetEncoding(28591)
            comm.Open()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub Close()
        If comm IsNot Nothing Then comm.Close()
    End Sub

    ''' <summary>
    ''' Reads the gross and net gallons of the ticket on the register.
    ''' </summary>
    Public Sub GetInfo(Optional ByVal connTest As Boolean = False)
        Try
            Dim a() As String = Split(Ask("T"), vbCrLf)
            iGQty = CDbl(a(6).Replace("|", "").Replace("T", "").Trim) / 10.0
            iNQty = CDbl(a(7).Replace("|", "").Replace("T", "").Trim) / 10.0
        Catch ex As Exception
            iGQty = 0
            iNQty = 0
            If Not connTest Then Helpers.ShowEx(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a ticket on the meter's channel, stopping at qty gallons unless qty is 0.
    ''' </summary>
    Public Sub StartTicket(ByVal channel As Integer, ByVal meter As Integer, Optional ByVal qty As Double = 0)
        Try
            Send(Chr(31) & Chr(meter + 1) & "E" & Format(channel, "00") & Format(qty * 10, "00000") & If(qty = 0, "0", "1") & "01" & "R")
        Catch ex As Exception
            Helpers.ShowEx(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Stops the ticket and keeps its meter block.
    ''' </summary>
    Public Sub StopTicket()
        Try
            Send("N")
            Dim a() As String = Split(Ask("T"), vbCrLf)
            Dim gallons As Double = CDbl(If(My.Settings.MidcomQtyType = "Net", a(7), a(6))) / 10.0
            _meterBlock = String.Join(",", {Stamp(a(0).Replace("T", "")), Stamp(a(1)), "TRUCK " & CDbl(a(3)), "DRIVER " & a(4), "SALE # " & a(5),
                                            "GALLONS " & gallons, "GALLONS START 0.0", "GALLONS FINISH " & FormatNumber(gallons, 1)})
        Catch ex As Exception
            Helpers.ShowEx(ex, True, "ecountMeterBlock")
        End Try
    End Sub

    ' MMddyyHHmm as the meter block writes it.
    Private Shared Function Stamp(ByVal s As String) As String
        Return String.Format("DATE {0}/{1}/{2} TIME {3}:{4}", s.Substring(0, 2), s.Substring(2, 2), s.Substring(4, 2), s.Substring(6, 2), s.Substring(8, 2))
    End Function

    Private Sub Send(ByVal command As String)
        Open()
        comm.DiscardInBuffer()
        comm.Write(command)
    End Sub

    ' Sends the command and returns the reply, which ends when the line is quiet for 100 ms; it
    ' waits up to two seconds for the reply to start.
    Private Function Ask(ByVal command As String) As String
        Send(command)
        Dim reply As String = ""
        For i As Integer = 1 To 20
            Thread.Sleep(100)
            If comm.BytesToRead > 0 Then
                reply &= comm.ReadExisting()
            ElseIf reply <> "" Then
                Exit For
            End If
        Next
        Return reply
    End Function

End Class
