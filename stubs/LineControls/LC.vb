' Stand-in for the LineControls library's LC class: the program's link to a Liquid Controls meter
' register and its ticket printer. No device is driven: each meter (node) is kept here. Started, a
' meter counts delivered volume at a steady 60 gallons a minute, in tenths, until it is stopped or
' reaches its preset; its product stays at the 60 F reference, so net equals gross. What a meter's
' printer prints is appended to LC<node>.prn in the current folder.
Imports System.Collections.Generic
Imports System.IO
Imports LineControls.CIO

Public Class LC

    Private Const GallonsPerSecond As Double = 1.0

    Private Class Meter
        Public Counted As Double        'volume of the ticket before the current run
        Public Running As Boolean
        Public Started As DateTime
        Public Preset As Double         '0: no preset
        Public TicketOpen As Boolean
    End Class

    Private ReadOnly meters As New Dictionary(Of Integer, Meter)
    Private _connected As Boolean
    Private lastNode As Integer

    Public ReadOnly Property Connected() As Boolean
        Get
            Return _connected
        End Get
    End Property

    ''' <summary>
    ''' Connects to the nodes 1 to the larger of node and nodeCount. Meters keep their state while
    ''' the connection is closed.
    ''' </summary>
    Public Sub OpenConnection(ByVal node As Integer, ByVal nodeCount As Integer)
        lastNode = Math.Max(node, nodeCount)
        _connected = True
    End Sub

    Public Sub CloseConnection()
        _connected = False
    End Sub

    ''' <summary>
    ''' Sets the volume at which the meter stops by itself.
    ''' </summary>
    Public Sub MagGal(ByVal node As Integer, ByVal gallons As Double, ByVal netOrGross As String)
        Find(node).Preset = gallons
    End Sub

    ''' <summary>
    ''' Starts the meter. A new ticket starts from zero; a stopped one goes on counting. Callers pass
    ''' 0 as flags.
    ''' </summary>
    Public Sub StartPump(ByVal node As Integer, ByVal flags As Integer)
        Dim m = Find(node)
        If m.Running Then Exit Sub
        If Not m.TicketOpen Then
            m.Counted = 0
            m.TicketOpen = True
        End If
        m.Started = DateTime.UtcNow
        m.Running = True
    End Sub

    Public Sub StopPump(ByVal node As Integer)
        Dim m = Find(node)
        m.Counted = Volume(m)
        m.Running = False
    End Sub

    ''' <summary>
    ''' The volume of the current ticket, in gallons to a tenth.
    ''' </summary>
    Public Function GetQuantity(ByVal node As Integer, ByVal netOrGross As String) As Double
        Return Math.Floor(Volume(Find(node)) * 10 + 0.000001) / 10
    End Function

    Public Sub PrintLine(ByVal node As Integer, ByVal text As String)
        Find(node)
        File.AppendAllText("LC" & node & ".prn", text & vbCrLf)
    End Sub

    ''' <summary>
    ''' Stops the meter, prints the delivery under the lines already printed and closes the ticket;
    ''' the volume stays readable until the next start.
    ''' </summary>
    Public Sub FinishTicket(ByVal node As Integer)
        StopPump(node)
        Dim m = meters(node)
        Dim gallons As String = GetQuantity(node, "G").ToString("0.0")
        PrintLine(node, "GROSS GALLONS " & gallons.PadLeft(10))
        PrintLine(node, "NET GALLONS   " & gallons.PadLeft(10))
        PrintLine(node, vbFormFeed)
        m.TicketOpen = False
        m.Preset = 0
    End Sub

    Private Function Find(ByVal node As Integer) As Meter
        If Not _connected Then Throw New CIOChannelException("There is no connection to the LC meter.")
        If node < 1 Or node > lastNode Then Throw New CIOChannelException("LC node " & node & " is not on this connection.")
        If Not meters.ContainsKey(node) Then meters(node) = New Meter
        Return meters(node)
    End Function

    ' Counts the running meter up to now, and stops it at its preset.
    Private Function Volume(ByVal m As Meter) As Double
        Dim v As Double = m.Counted
        If m.Running Then v += (DateTime.UtcNow - m.Started).TotalSeconds * GallonsPerSecond
        If m.Preset > 0 And v >= m.Preset Then
            v = m.Preset
            m.Counted = v
            m.Running = False
        End If
        Return v
    End Function

End Class
