''' <summary>
''' Lets the user choose a serial port and baud rate, reading the current choices from My.Settings
''' when the form loads and writing them back when OK is clicked. The test link checks the selected
''' port before it is saved.
''' </summary>
Public Class SetupEMH


  Private Sub SetupEMH_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Try
      ComboEMHComm.DataSource = GetDTComm()
      ComboEMHComm.DisplayMember = 1
      ComboEMHComm.ValueMember = 0

      ComboEMHBaud.DataSource = GetDTBaud()
      ComboEMHBaud.DisplayMember = 1
      ComboEMHBaud.ValueMember = 0

      ' This comes after both DataSource assignments because SelectedValue can only match items
      ' that are already bound.
      With My.Settings
        ComboEMHComm.SelectedValue = .EMHCommPort
        ComboEMHBaud.SelectedValue = .EMHBaudRate
      End With

    Catch ex As Exception
      ShowEx(ex, False, Nothing)
    End Try
  End Sub

  Private Sub LinkTestGPSPort_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkTestGPSPort.LinkClicked
    Try
      ' Checks the port currently selected in the combo, not the saved setting. Any exception
      ' shows a generic hardware message rather than the exception's details.
      If Rs232.IsPortAvailable(ComboEMHComm.SelectedValue) Then
        MessageBox.Show("Comm " & ComboEMHComm.SelectedValue & " is available and ready to use.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Else
        MessageBox.Show("Comm " & ComboEMHComm.SelectedValue & " is unavailable." & vbCrLf &
                              "Please try another comm port or contact support for assistance.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
    Catch ex As Exception
      MessageBox.Show("Port test failed. This usually reflects a problem with your hardware.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
    With My.Settings
      ' Writes back to the same two settings that Load reads, then closes the form.
      .EMHCommPort = ComboEMHComm.SelectedValue
      .EMHBaudRate = ComboEMHBaud.SelectedValue
    End With
    Me.Close()
  End Sub

End Class
