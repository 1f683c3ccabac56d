Imports System.Data.OleDb

''' <summary>
''' Asks where the driver's route starts (DriverInfo 0) or ends (DriverInfo 1): one of the starts
''' kept for him in u7drvstrt, or a latitude and longitude typed in. A point left at 0 is no point.
''' The same dialog is shown for each end, so setting DriverInfo reads the driver's starts afresh.
''' </summary>
Public Class StartingPoint

    Private conn As New oConn
    Private _driver As String
    Private _lat As Double
    Private _lng As Double

    Public WriteOnly Property driver() As String
        Set(ByVal value As String)
            _driver = Trim(value)
        End Set
    End Property

    Public WriteOnly Property DriverInfo() As Integer
        Set(ByVal value As Integer)
            Text = If(value = 0, "Starting Point", "Ending Point")
            LabelDriver.Text = String.Format("Where the route of driver {0} {1}:", _driver, If(value = 0, "starts", "ends"))
            ComboStart.Items.Clear()
            TextLat.Text = ""
            TextLng.Text = ""
            Try
                If Not conn.IsOpen Then conn.Open()
                Dim cmd As New OleDbCommand("SELECT * FROM U7DRVSTRT WHERE DRVR = ? ORDER BY SEQ", conn.Connection)
                cmd.Parameters.Add("@drvr", OleDbType.Char, 5).Value = _driver
                Dim rdr As OleDbDataReader = cmd.ExecuteReader
                While rdr.Read
                    ComboStart.Items.Add(New StartPlace With {.Description = Trim(rdr("DESCRIPTION")), .Lat = CDbl(rdr("LAT")), .Lng = CDbl(rdr("LNG"))})
                End While
                rdr.Close()
                ' The route starts at the first place and ends at the last one, until another is chosen.
                If ComboStart.Items.Count > 0 Then ComboStart.SelectedIndex = If(value = 0, 0, ComboStart.Items.Count - 1)
            Catch ex As Exception
                ShowEx(ex, False, Nothing)
            End Try
        End Set
    End Property

    Public ReadOnly Property lat() As Double
        Get
            Return _lat
        End Get
    End Property

    Public ReadOnly Property lng() As Double
        Get
            Return _lng
        End Get
    End Property

    Private Class StartPlace
        Public Description As String
        Public Lat As Double
        Public Lng As Double
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Private Sub ComboStart_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboStart.SelectedIndexChanged
        Dim place As StartPlace = TryCast(ComboStart.SelectedItem, StartPlace)
        If place IsNot Nothing Then
            TextLat.Text = place.Lat
            TextLng.Text = place.Lng
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        _lat = Val(TextLat.Text)
        _lng = Val(TextLng.Text)
    End Sub

    Private Sub StartingPoint_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        conn.Close()
    End Sub

End Class
