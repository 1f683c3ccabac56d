''' <summary>
''' What to tell a caller who reports a leak or a run-out, with the company's emergency number, for
''' the dispatcher taking an emergency call.
''' </summary>
Public Class EmergencyInstructions

    Private Sub EmergencyInstructions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextInstructions.Text = String.Join(vbCrLf, {
            "IF THE CALLER SMELLS GAS:",
            "1. Everyone leaves the building and the area at once.",
            "2. No flames, smoking, light switches, phones or appliances near the leak.",
            "3. Close the service valve on the tank, if it is safe to do so.",
            "4. Call from a neighbor's phone or from well away from the building.",
            "5. Stay out until the system has been checked and is safe.",
            "",
            "IF THE TANK HAS RUN OUT:",
            "Close the service valve and every appliance valve. The system must be leak tested",
            "before it is refilled and the pilots are relit.",
            "",
            "Check Emergency on the call and notify the driver now.",
            String.Format("Emergency phone: {0}", My.Settings.EnergyEmergencyPhone)})
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Close()
    End Sub

End Class
