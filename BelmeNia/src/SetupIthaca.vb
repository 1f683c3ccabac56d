''' <summary>
''' Lets the user choose, test and store the comm port used for the Ithaca device. On load, the
''' combo box is filled from GetDTComm and preselects the saved IthacaCommPort setting. The link
''' checks the currently selected port through Rs232.IsPortAvailable. Only the OK button writes the
''' selection back to My.Settings, so closing the form any other way keeps the previous port.
''' </summary>
Public Class SetupIthaca

    Private Sub SetupIthaca_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try
            ComboIthacaComm.DataSource = GetDTComm()
            ComboIthacaComm.DisplayMember = 1 'text
            ComboIthacaComm.ValueMember = 0 'value
            With My.Settings
                ComboIthacaComm.SelectedValue = .IthacaCommPort
            End With
        Catch ex As Exception
            ' A load failure is reported, but the form still opens with whatever the combo box
            ' holds.
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub LinkTestGPSPort_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTestGPSPort.LinkClicked
        Try
            ' Tests the selected value and not the saved setting, so a port can be tried before
            ' pressing OK.
            If Rs232.IsPortAvailable(ComboIthacaComm.SelectedValue) Then
                MessageBox.Show("Comm " & ComboIthacaComm.SelectedValue & " is available and ready to use.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Comm " & ComboIthacaComm.SelectedValue & " is unavailable." & ControlChars.NewLine & "Please try another comm port or contact support for assistance.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' Any exception from the test gets this generic hardware message, without the
            ' exception's details.
            MessageBox.Show("Port test failed. This usually reflects a problem with your hardware.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ButtonOK_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOK.Click

        With My.Settings
            .IthacaCommPort = ComboIthacaComm.SelectedValue
        End With

        Me.Close()

    End Sub

End Class
