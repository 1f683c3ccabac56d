''' <summary>
''' The newer Liquid Controls path: runs one activity through IntL2 when it is shown. "Get Gallons"
''' reads the gallons of each meter, net or gross as NorG says.
''' </summary>
Public Class LCRedo
    Private _activity As String
    Private _norg As String

    Public WriteOnly Property Activity() As String
        Set(ByVal value As String)
            _activity = value
        End Set
    End Property

    Public WriteOnly Property NorG() As String
        Set(ByVal value As String)
            _norg = value
        End Set
    End Property

    Private Sub LCRedo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If _activity = "Get Gallons" Then
                TextMeter1.Text = FormatNumber(EnergyHelpers.IntL2.GetGallons(1, _norg), 1)
                If My.Settings.LCMeters = 2 Then TextMeter2.Text = FormatNumber(EnergyHelpers.IntL2.GetGallons(2, _norg), 1)
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

End Class
