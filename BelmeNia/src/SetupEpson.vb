' Lets the user choose the Epson printer's comm port and baud rate and whether to print the
' company, with a check on whether the chosen port is available. On load, both combo boxes are
' bound to lookup tables and then set to the current My.Settings values. In the shown code,
' settings are written only when OK is clicked.
Imports System.IO.Ports

Imports BelmeNia.Helpers

Public Class SetupEpson
    Private Sub SetupEpson_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ComboEpsonComm.DataSource = GetDTComm()
            ' Column 1 of each table is shown and column 0 is the value, so SelectedValue reads
            ' and writes column 0.
            ComboEpsonComm.DisplayMember = 1
            ComboEpsonComm.ValueMember = 0

            ComboEpsonBaud.DataSource = GetDTBaud()
            ComboEpsonBaud.DisplayMember = 1
            ComboEpsonBaud.ValueMember = 0

            With My.Settings
                ' This comes after binding so that a matching column-0 value exists to select.
                ComboEpsonComm.SelectedValue = .EpsonCommPort
                ComboEpsonBaud.SelectedValue = .EpsonBaudRate
                CheckEpsonPrintCompany.Checked = .EpsonPrintCompany
            End With
        Catch ex As Exception
            ShowEx(ex)
        End Try
    End Sub
    Private Sub LinkTestGPSPort_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkTestGPSPort.LinkClicked
        Try
            If Rs232.IsPortAvailable(ComboEpsonComm.SelectedValue) = True Then
                MessageBox.Show("Comm " & ComboEpsonComm.SelectedValue & " is available and ready to use.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Comm " & ComboEpsonComm.SelectedValue & " is unavailable." & vbNewLine & "Please try another comm port or contact support for assistance.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            ' An exception from the availability check is reported as a hardware problem.
            MessageBox.Show("Port test failed. This usually reflects a problem with your hardware.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        With My.Settings
            ' The settings take the values stored in column 0 of each table.
            .EpsonCommPort = ComboEpsonComm.SelectedValue
            .EpsonBaudRate = ComboEpsonBaud.SelectedValue
            .EpsonPrintCompany = CheckEpsonPrintCompany.Checked
        End With
        Me.Close()
    End Sub

End Class
