' Lets the user choose the serial port, baud rate, Net or Gross quantity and whether to print the
' company name, using the values in My.Settings. The form loads the current settings into its
' controls when it opens. It writes them back only when OK is clicked. A link checks whether the
' chosen port can be opened before the user saves.
Option Explicit On
Public Class SetupNeptune

#Region "Form Event"
  Private Sub SetupNeptune_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try

      ComboNeptuneComm.DataSource = Helpers.GetDTComm()
      ' Column "1" of each helper table is the visible text, and column "0" is the value that the
      ' settings are matched against and saved from.
      ComboNeptuneComm.DisplayMember = "1"
      ComboNeptuneComm.ValueMember = "0"

      ComboNeptuneBaud.DataSource = Helpers.GetDTBaud()
      ComboNeptuneBaud.DisplayMember = "1"
      ComboNeptuneBaud.ValueMember = "0"

      With My.Settings
        ComboNeptuneComm.SelectedValue = .NeptuneCommPort
        ComboNeptuneBaud.SelectedValue = .NeptuneBaudRate
        CheckNeptunePrintCompany.Checked = .EpsonPrintCompany
        ' Any stored value other than "N" shows Gross.
        If .NeptuneNorG = "N" Then
          ComboNeptuneQty.Text = "Net"
        Else
          ComboNeptuneQty.Text = "Gross"
        End If
      End With
    Catch ex As Exception
      Helpers.ShowEx(ex, False, Nothing)
    End Try
  End Sub

#End Region

#Region "Buttons"
  Private Sub LinkTestGPSPort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTestGPSPort.LinkClicked
    Try
      If Rs232.IsPortAvailable(CType(ComboNeptuneComm.SelectedValue, Integer)) Then
        MessageBox.Show("Comm " & ComboNeptuneComm.SelectedValue & " is available and ready to use.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Else
        MessageBox.Show("Comm " & ComboNeptuneComm.SelectedValue & " is unavailable." & vbNewLine & "Please try another comm port or contact support for assistance.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
    Catch ex As Exception
      ' Any exception from the port check ends up here and is reported as a hardware problem
      ' rather than passed on.
      MessageBox.Show("Port test failed. This usually reflects a problem with your hardware.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub
  Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
    With My.Settings
      .NeptuneCommPort = CType(ComboNeptuneComm.SelectedValue, Integer)
      .NeptuneBaudRate = CType(ComboNeptuneBaud.SelectedValue, Integer)
      ' Only the first letter is stored, so "Net" is saved as "N" and "Gross" as "G", matching the
      ' check on load.
      .NeptuneNorG = ComboNeptuneQty.Text.Substring(0, 1)
      .EpsonPrintCompany = CheckNeptunePrintCompany.Checked
    End With
    Me.Close()
  End Sub

#End Region

End Class
