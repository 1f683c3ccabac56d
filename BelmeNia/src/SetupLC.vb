''' <summary>
''' Settings form for the LC printer interface. On load it copies the saved My.Settings values into
''' its controls, and OK writes them back, reopens the IntL connection with the chosen meter count,
''' closes the form and then warns that a restart may be needed. The configure and test buttons each
''' open a separate newLCSetup window without waiting for it. Picking a meter count preselects a
''' quantity type, and the company-print option is enabled only while printing is checked.
''' </summary>
Public Class SetupLC
    Private Sub ButtonConfigureLC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConfigureLC.Click

        Try
            Dim newSetup As New newLCSetup
            newSetup.Show()

        Catch ex As Exception
            ShowEx(ex)
        End Try


    End Sub
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        Try


            With My.Settings
                ' CInt throws on blank or non-numeric text, so none of the settings below are
                ' assigned and ShowEx reports the error.
                .LCMeters = CInt(ComboLCMeters.Text)
                .LCPrint = CheckLCPrint.Checked
                .LCPrintCompany = CheckPrintCompany.Checked
                .LCQtyType = ComboLCQty.Text
                .EnergyNewLC = CheckNewLC.Checked
                .LCOKIDATA = CheckOkidata.Checked

            End With

            ' The current connection is closed before reopening it with the newly saved meter
            ' count.
            IntL.CloseConnection()

            ' CByte throws above 255, but the settings have already been changed by then.
            IntL.OpenConnection(1, CByte(My.Settings.LCMeters))


            Me.Close()
            MessageBox.Show("The LC Interface may not operate correctly until BelmeNia is restarted. If you experience any problems with your LC printer, try restarting this program.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    Private Sub CheckLCPrint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckLCPrint.CheckedChanged
        CheckPrintCompany.Enabled = CheckLCPrint.Checked
    End Sub

    Private Sub SetupLC_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.Control = True Then
            Dim teststop As Boolean = True
        End If
    End Sub

    Private Sub SetupLC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            With My.Settings
                ComboLCMeters.Text = CStr(.LCMeters)
                ComboLCQty.Text = .LCQtyType
                CheckLCPrint.Checked = .LCPrint
                CheckPrintCompany.Checked = .LCPrintCompany
                CheckNewLC.Checked = .EnergyNewLC
                CheckOkidata.Checked = .LCOKIDATA
            End With

            ' CheckedChanged fires only when the value changes, so this covers the case where the
            ' loaded value matches the default.
            CheckPrintCompany.Enabled = CheckLCPrint.Checked

        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub

    Private Sub ComboLCMeters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboLCMeters.SelectedIndexChanged
        ' A meter count of "1" selects quantity index 1, and any other value, such as "2", selects
        ' index 0.
        If ComboLCMeters.Text = "1" Then
            ComboLCQty.SelectedIndex() = 1
        Else
            ComboLCQty.SelectedIndex() = 0
        End If
    End Sub

    Private Sub ButtonTest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTest.Click


        Dim newSetup As New newLCSetup
        newSetup.Show()

    End Sub
End Class
