' A Windows Forms settings dialog for the LC meter options. On load it binds the comm and baud
' combos to data tables, copies My.Settings into the controls, then fills the serial controls from
' a registry key under the current user. OK writes the controls back to My.Settings, reopens the
' IntL connection with the new meter count, writes the registry values and closes the form. The
' test button reads a quantity from one or two nodes, and the link checks whether the chosen port
' is free. Both registry methods use the shared reg field, opening and closing it within each
' call.
Imports Microsoft.Win32

Public Class newLCSetup

    ''' <summary>
    ''' Uses the saved My.Settings, not the current combo values, so the test reflects the settings
    ''' as of the last OK. Node 1 is always read. Node 2 is read only when LCMeters is above 1, and
    ''' a count of 3 still tests just two nodes.
    ''' </summary>
    Private Sub ButtonConfigureLC_Click(sender As Object, e As EventArgs) Handles ButtonConfigureLC.Click
        Try
            Dim n1 As Double = 0, n2 As Double = 0

            Dim msg As String

            ' Call IntL... New LC procedure here
            EnergyHelpers.IntL.OpenConnection(1, My.Settings.LCMeters)
            n1 = EnergyHelpers.IntL.GetQuantity(1, My.Settings.LCQtyType)
            If My.Settings.LCMeters > 1 Then
                EnergyHelpers.IntL.OpenConnection(2, My.Settings.LCMeters)
                n2 = EnergyHelpers.IntL.GetQuantity(2, My.Settings.LCQtyType)
            End If

            If My.Settings.LCMeters = 1 Then
                msg = String.Format("Node #1: {0}", n1)
            Else
                msg = String.Format("Node #1: {0}{1}Node #2: {2}", n1, vbNewLine, n2)
            End If

            MessageBox.Show(msg, "LC node test results", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Settings are assigned before the connection is reopened so OpenConnection sees the new meter
    ''' count. Any exception before Me.Close skips the rest, leaving the registry unchanged and the
    ''' dialog open.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Try
            With My.Settings
                .LCMeters = ComboLCMeters.Text
                .LCPrint = CheckLCPrint.Checked
                .LCPrintCompany = CheckPrintCompany.Checked
                .LCQtyType = ComboLCQty.Text
                .EnergyNewLC = CheckNewLC.Checked
                .LCOKIDATA = CheckOkidata.Checked
                .lcThermalCopies = TextThermalCopies.Text
                .lcThermalLineFeeds = TextThermalLineFeeds.Text
                .lcThermalPrinter = CheckLCThermal.Checked
            End With

            ' 1 July 2020: Moving toward new Intelligent Liquid module...
            EnergyHelpers.IntL.CloseConnection()
            ' This reopens with the meter count assigned above.
            EnergyHelpers.IntL.OpenConnection(1, My.Settings.LCMeters)

            ' updateRegistry handles its own errors, so a failed registry write still lets the
            ' form close.
            updateRegistry()

            Me.Close()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub CheckLCPrint_CheckedChanged(sender As Object, e As EventArgs) Handles CheckLCPrint.CheckedChanged
        ' The company option only matters when printing is on, so it is disabled otherwise.
        CheckPrintCompany.Enabled = CheckLCPrint.Checked
    End Sub

    ''' <summary>
    ''' Choosing "1" meter selects quantity item 1. Any other count, for example "2", selects item
    ''' 0.
    ''' </summary>
    Private Sub ComboLCMeters_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboLCMeters.SelectedIndexChanged
        If ComboLCMeters.Text = "1" Then
            ComboLCQty.SelectedIndex = 1
        Else
            ComboLCQty.SelectedIndex = 0
        End If
    End Sub

    Private Sub LinkTestMidcomPort_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkTestMidcomPort.LinkClicked
        Try
            ' SelectedValue comes from column "0" of the comm table, per the ValueMember set on
            ' load.
            If Rs232.IsPortAvailable(ComboMidcomComm.SelectedValue) Then
                MessageBox.Show("Comm " & ComboMidcomComm.SelectedValue & " is available and ready to use.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Comm " & ComboMidcomComm.SelectedValue & " is unavailable." & vbNewLine & "Please try another comm port or contact support for assistance.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Catch ex As Exception
            MessageBox.Show("Port test failed. This usually reflects a problem with your hardware.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SetupLC_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Holding Control reveals the CheckNewLC option. Nothing shown here hides it again.
        If e.Control Then
            CheckNewLC.Visible = True
        End If
    End Sub

    Private Sub SetupLC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' New Comm settings
            ComboMidcomComm.DataSource = GetDTCommLC()
            ' The DisplayMember and ValueMember names refer to columns named "1" and "0" in the
            ' returned tables.
            ComboMidcomComm.DisplayMember = "1"
            ComboMidcomComm.ValueMember = "0"

            ComboMidcomBaud.DataSource = GetDTBaud()
            ComboMidcomBaud.DisplayMember = "1"
            ComboMidcomBaud.ValueMember = "0"

            ' Set values from user settings
            With My.Settings
                ComboLCMeters.Text = .LCMeters
                ComboLCQty.Text = .LCQtyType
                CheckLCPrint.Checked = .LCPrint
                CheckPrintCompany.Checked = .LCPrintCompany
                CheckNewLC.Checked = .EnergyNewLC
                CheckOkidata.Checked = .LCOKIDATA
                TextThermalLineFeeds.Text = .lcThermalLineFeeds
                TextThermalCopies.Text = .lcThermalCopies
                CheckLCThermal.Checked = .lcThermalPrinter
            End With

            ' Runs after the data sources are bound, so the SelectedValue assignments can match
            ' existing items.
            readRegistry()

            ' Now update the controls
            CheckPrintCompany.Enabled = CheckLCPrint.Checked
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub


    Private Sub readRegistry()
        Try
            ' If the key is missing, reg is Nothing and the first GetValue throws. The error is
            ' shown, and controls set before that keep their values.
            reg = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\Liquid Controls\LCR\Environment", True)

            ComboMidcomBaud.SelectedValue = reg.GetValue("Baud")

            Dim str As String = "No"
            ' Reading sets the text while updateRegistry stores SelectedIndex, so the round trip
            ' holds only while "No" is item 0.
            If reg.GetValue("BaudSearch") = 0 Then
                str = "No"
            Else
                str = "Yes"
            End If

            ComboBaudSearch.Text = str

            ComboMidcomComm.SelectedValue = reg.GetValue("PortName")

            ' A missing Retries value yields -1, which clears the selection.
            ComboRetries.SelectedIndex = reg.GetValue("Retries", -1)

            ComboTimeout.Text = reg.GetValue("TimeOut")

            ComboTXEnabled.SelectedIndex = reg.GetValue("TxEnable", -1)

        Catch ex As Exception
            MessageBox.Show(ex.ToString, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If reg IsNot Nothing Then reg.Close()
        End Try
    End Sub

    Private Sub updateRegistry()
        Try
            reg = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\Liquid Controls\LCR\Environment", True)
            ' Creates the key on first save so the writes below have a target.
            If reg Is Nothing Then reg = My.Computer.Registry.CurrentUser.CreateSubKey("SOFTWARE\Liquid Controls\LCR\Environment")

            reg.SetValue("Baud", ComboMidcomBaud.SelectedValue, RegistryValueKind.DWord)
            reg.SetValue("BaudSearch", ComboBaudSearch.SelectedIndex, RegistryValueKind.DWord)
            reg.SetValue("PortName", ComboMidcomComm.SelectedValue)
            reg.SetValue("Retries", ComboRetries.SelectedIndex, RegistryValueKind.DWord)
            ' TestNode is always written as 1, independent of any control.
            reg.SetValue("TestNode", 1, RegistryValueKind.DWord)
            ' Non-numeric timeout text fails the DWord conversion. The error is shown and TxEnable
            ' is not written.
            reg.SetValue("TimeOut", ComboTimeout.Text, RegistryValueKind.DWord)
            reg.SetValue("TxEnable", ComboTXEnabled.SelectedIndex, RegistryValueKind.DWord)

        Catch ex As Exception
            MessageBox.Show(ex.ToString, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Closed in Finally so the handle is released even after a failed write.
            If reg IsNot Nothing Then reg.Close()
        End Try
    End Sub
End Class
