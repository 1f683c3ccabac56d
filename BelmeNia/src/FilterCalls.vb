''' <summary>
''' Narrows the board to the calls of a driver, route, fuel type, delivery type or scheduled truck.
''' The caller hands in lists of the values its calls hold; FilterLP is the filter for the board's
''' binding source, of the boxes given a value.
''' </summary>
Public Class FilterCalls

    Private _filter As String

    Public WriteOnly Property ComboDR() As ComboBox
        Set(ByVal value As ComboBox)
            ComboDriver.Items.AddRange(value.Items.Cast(Of Object).ToArray)
        End Set
    End Property

    Public WriteOnly Property ComboRT() As ComboBox
        Set(ByVal value As ComboBox)
            ComboRoute.Items.AddRange(value.Items.Cast(Of Object).ToArray)
        End Set
    End Property

    Public WriteOnly Property ComboFT() As ComboBox
        Set(ByVal value As ComboBox)
            ComboFuelType.Items.AddRange(value.Items.Cast(Of Object).ToArray)
        End Set
    End Property

    Public WriteOnly Property ComboDT() As ComboBox
        Set(ByVal value As ComboBox)
            ComboDeliveryType.Items.AddRange(value.Items.Cast(Of Object).ToArray)
        End Set
    End Property

    Public WriteOnly Property ComboST() As ComboBox
        Set(ByVal value As ComboBox)
            ComboTruck.Items.AddRange(value.Items.Cast(Of Object).ToArray)
        End Set
    End Property

    Public ReadOnly Property FilterLP() As String
        Get
            Return _filter
        End Get
    End Property

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Dim parts As New List(Of String)
        If IsNumeric(ComboDriver.Text) Then parts.Add(String.Format("DRVR = {0}", CInt(ComboDriver.Text)))
        If Trim(ComboRoute.Text) <> "" Then parts.Add(String.Format("ROUTE = '{0}'", ComboRoute.Text.Replace("'", "''")))
        If Trim(ComboFuelType.Text) <> "" Then parts.Add(String.Format("FUEL = '{0}'", ComboFuelType.Text.Replace("'", "''")))
        If Trim(ComboDeliveryType.Text) <> "" Then parts.Add(String.Format("DELV = '{0}'", ComboDeliveryType.Text.Replace("'", "''")))
        If IsNumeric(ComboTruck.Text) Then parts.Add(String.Format("STRUCK = {0}", CInt(ComboTruck.Text)))
        _filter = String.Join(" AND ", parts)
    End Sub

End Class
