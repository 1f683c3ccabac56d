Imports System.IO
Imports System.IO.Ports
Imports System.Text

''' <summary>
''' A serial port named by its number: Port 3 opens "COM3". The settings are made before Open. Write
''' sends each character as one byte, and Read waits for a number of bytes and keeps them in
''' InputStream.
''' </summary>
Public Class Rs232

    Public Enum DataParity
        Parity_None = IO.Ports.Parity.None
    End Enum

    Public Enum DataStopBit
        StopBit_1 = StopBits.One
    End Enum

    ' Chr(0) to Chr(255) go out as the bytes 0 to 255.
    Private Shared ReadOnly OneByte As Encoding = Encoding.GetEncoding(28591)

    Private comm As SerialPort
    Private _rts As Boolean
    Private _dtr As Boolean
    Private _input As Byte() = {}

    Public Property Port As Integer
    Public Property BaudRate As Integer = 9600
    Public Property DataBit As Integer = 8
    Public Property Parity As DataParity = DataParity.Parity_None
    Public Property StopBit As DataStopBit = DataStopBit.StopBit_1
    ''' <summary>
    ''' Milliseconds Read waits for all its bytes.
    ''' </summary>
    Public Property Timeout As Integer = 500
    ''' <summary>
    ''' Size of the input buffer; 0 keeps the port's own.
    ''' </summary>
    Public Property BufferSize As Integer
    ''' <summary>
    ''' Bytes that would raise a receive event; this class raises none and only keeps the value.
    ''' </summary>
    Public Property RxBufferThreshold As Integer = 1

    Public Property Rts() As Boolean
        Get
            Return _rts
        End Get
        Set(ByVal value As Boolean)
            _rts = value
            If IsOpen Then comm.RtsEnable = value
        End Set
    End Property

    Public Property Dtr() As Boolean
        Get
            Return _dtr
        End Get
        Set(ByVal value As Boolean)
            _dtr = value
            If IsOpen Then comm.DtrEnable = value
        End Set
    End Property

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return comm IsNot Nothing AndAlso comm.IsOpen
        End Get
    End Property

    ''' <summary>
    ''' The bytes of the last Read, also those that came before it timed out.
    ''' </summary>
    Public ReadOnly Property InputStream() As Byte()
        Get
            Return _input
        End Get
    End Property

    Public ReadOnly Property InputStreamString() As String
        Get
            Return OneByte.GetString(_input)
        End Get
    End Property

    ''' <summary>
    ''' Bytes received and not read yet.
    ''' </summary>
    Public ReadOnly Property InBufferCount() As Integer
        Get
            Return Opened.BytesToRead
        End Get
    End Property

    ''' <summary>
    ''' True when the port can be opened now.
    ''' </summary>
    Public Shared Function IsPortAvailable(ByVal port As Integer) As Boolean
        Try
            Using test As New SerialPort("COM" & port)
                test.Open()
            End Using
            Return True
        Catch ex As IOException
            Return False
        Catch ex As UnauthorizedAccessException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens the port with the settings made; a port that can't be opened throws.
    ''' </summary>
    Public Sub Open()
        If IsOpen Then Exit Sub
        comm = New SerialPort("COM" & Port, BaudRate, CType(Parity, IO.Ports.Parity), DataBit, CType(StopBit, StopBits))
        comm.Encoding = OneByte
        If BufferSize > 0 Then comm.ReadBufferSize = BufferSize
        comm.RtsEnable = _rts
        comm.DtrEnable = _dtr
        comm.Open()
    End Sub

    Public Sub Close()
        If comm IsNot Nothing Then comm.Close()
    End Sub

    Public Sub Write(ByVal data As String)
        Opened.Write(data)
    End Sub

    ''' <summary>
    ''' Waits up to Timeout for count bytes and keeps them in InputStream. When fewer come, those are
    ''' kept and a TimeoutException is thrown.
    ''' </summary>
    Public Function Read(ByVal count As Integer) As Integer
        Dim p As SerialPort = Opened()
        Dim buffer(count - 1) As Byte
        Dim got As Integer
        Dim clock As Stopwatch = Stopwatch.StartNew
        Try
            Do While got < count
                p.ReadTimeout = CInt(Math.Max(1, Timeout - clock.ElapsedMilliseconds))
                got += p.Read(buffer, got, count - got)
            Loop
        Finally
            ReDim Preserve buffer(got - 1)
            _input = buffer
        End Try
        Return got
    End Function

    Public Sub ClearInputBuffer()
        Opened.DiscardInBuffer()
    End Sub

    Private Function Opened() As SerialPort
        If Not IsOpen Then Throw New InvalidOperationException("COM" & Port & " is not open.")
        Return comm
    End Function

End Class
