''' <summary>
''' Stands in for a screen of the suite's other modules (Grain, Point of Sale, Passport and Palm,
''' Feed, Container Tracking, the other Agronomy screens and the data cache), which this program
''' does not hold. The window opens, says what it stands for, and takes the helpers and values the
''' main window hands it. Its Name is its class name, as the main window looks screens up by Name.
''' </summary>
Public Class StandIn
    Inherits Form

    Private Shared ReadOnly Modules As New Dictionary(Of String, String) From {
        {"Grain", "Grain"}, {"CI", "Point of Sale"}, {"Passport", "Passport and Palm"},
        {"Feed", "Feed"}, {"Agronomy", "Agronomy"}, {"DataCache", "Data Cache"}}

    Public ErrorWriter As Object
    Public MySettings As Object
    Public ProcessLog As Object

    Public Sub New()
        Name = [GetType].Name
        Text = Name
        ClientSize = New Size(440, 120)
        StartPosition = FormStartPosition.CenterParent
        Dim ButtonClose As New Button With {.Text = "Close", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}
        AddHandler ButtonClose.Click, Sub() Close()
        Controls.Add(New Label With {.Name = "LabelStandIn", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter,
            .Text = String.Format("Stand-in for {0}, a screen of the suite's {1} module. That module is not part of this program.", [GetType].FullName, Modules([GetType].Namespace))})
        Controls.Add(ButtonClose)
        CancelButton = ButtonClose
    End Sub

End Class
