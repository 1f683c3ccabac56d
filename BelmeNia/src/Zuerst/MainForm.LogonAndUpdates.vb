Imports BelmeNia
Imports DataCache.LSD
Imports System.Net

Imports System.Security.Principal
Imports System.Data.SqlClient
Imports System.Web.Script.Serialization

Namespace Global.Zuerst
Partial Public Class MainForm
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Both scale settings menu items share this handler. Like the other settings dialogs here, it
  ''' opens only after GrantAccess and is disposed explicitly, because a form shown with ShowDialog
  ''' is not disposed when it closes.
  ''' </summary>
  Private Sub ScaleInterfaceSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScaleInterfaceSettingsToolStripMenuItem01.Click, ScaleInterfaceSettingsToolStripMenuItem02.Click
    If GrantAccess() Then
      With New DataCache.SettingsScale
        .ErrorWriter = Err
        .MySettings = Settings
        .ProcessLog = ProcLog
        .ShowDialog()
        .Dispose()
      End With
    End If
  End Sub

  Private Sub ScaleTicketsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScaleTicketsToolStripMenuItem.Click
    Dim AddedToModule As Boolean = False

    Try
      ' Helpers.ModForms.Forms holds the open ticket under the key ScaleTicketMaster, so only one
      ' ticket is open at a time. The Exit Sub also skips opening the scale and tester windows
      ' below.
      If Not IsNothing(Helpers.ModForms.Forms.Item("ScaleTicketMaster")) Then
        Dim f As Form = CType(Helpers.ModForms.Forms.Item("ScaleTicketMaster"), Form)
        f.BringToFront()
        MessageBox.Show("Only one active scale ticket is permitted." & _
                        "  Please finish the open ticket before beginning a new one.", _
                        My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
      Else
        If Not AddedToModule Then
          ' The ticket opens modelessly as an MDI child, so the handler goes straight on to the
          ' scale and tester windows.
          With New Grain.ScaleTicketMaster
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = ProcLog
            .MdiParent = Me
            .Show()
          End With
        End If
      End If
    Catch ex As Exception
      ' An error opening the ticket is logged through Err.Trap, and the scale and tester windows
      ' are still opened afterwards.
      Err.Trap(ex, False)
    End Try

    ' Both run after every new ticket. Each first looks for its own open window, so repeated
    ' tickets do not open duplicates.
    OpenScales()
    OpenTester()
  End Sub

  Private Sub ScaleInterfaceToolStripMenuItem01_Click(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs) Handles ScaleInterfaceToolStripMenuItem01.Click
    OpenScales()
  End Sub

  Private Sub ScaleInterfaceToolStripMenuItem02_Click(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs) Handles ScaleInterfaceToolStripMenuItem02.Click
    OpenScales()
  End Sub

  Private Sub SeedOrderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' The order form opens as a separate top-level window rather than inside this one, and it gets
    ' no process log.
    With New Agronomy.SeedOrder
      .ErrorWriter = Err
      .MySettings = Settings
      .Show()
    End With
  End Sub

  ''' <summary>
  ''' Seed is set before Show, so it is already in place when the form's Load runs.
  ''' </summary>
  Private Sub SeedOrdersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeedOrdersToolStripMenuItem.Click
    With New Agronomy.AgronomyOrders
      .ErrorWriter = Err
      .MySettings = Settings
      .ProcessLog = ProcLog
      .BackgroundDataTransfer = BackgroundDataTransfer
      .MdiParent = Me
      .Seed = True
      .Show()
    End With
  End Sub

  ''' <summary>
  ''' This handler and SettingsToolStripMenuItem2_Click open the same AgronomySettings dialog from
  ''' two different menu items.
  ''' </summary>
  Private Sub SettingsAgronomyToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem1.Click
    If GrantAccess() Then
      With New AgronomySettings
        .ErrorWriter = Err
        .MySettings = Settings
        .ProcessLog = ProcLog
        .ShowDialog()
        .Dispose()
      End With
    End If
  End Sub

  ''' <summary>
  ''' Unlike the settings items around it, this dialog opens without asking GrantAccess.
  ''' </summary>
  Private Sub SettingsContainerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsContainerToolStripMenuItem.Click
    With New Agronomy.ContainerSettings
      .ErrorWriter = Err
      .MySettings = Settings
      .ProcessLog = ProcLog
      .ShowDialog()
      .Dispose()
    End With
  End Sub

  Private Sub SettingsFeedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsFeedToolStripMenuItem.Click
    If GrantAccess() Then
      With New Feed.Settings
        .ErrorWriter = Err
        .MySettings = Settings
        .ProcessLog = ProcLog
        .ShowDialog()
        .Dispose()
      End With
    End If
  End Sub
  Private Sub SettingsGrainToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsGrainToolStripMenuItem.Click
    If GrantAccess() Then
      With New Grain.Settings
        .ErrorWriter = Err
        .MySettings = Settings
        .ProcessLog = ProcLog
        .ShowDialog()
        .Dispose()
      End With
    End If
  End Sub

  Private Sub SettingsPOSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsPOSToolStripMenuItem.Click
    If GrantAccess() Then
      With New CI.Settings
        .ErrorWriter = Err
        .MySettings = Settings
        .ProcessLog = ProcLog
        .ShowDialog()
        .Dispose()
      End With
    End If
  End Sub

  Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
    If GrantAccess() Then
      With New GeneralSettings
        .ErrorWriter = Err
        .MySettings = Settings
        .ProcessLog = ProcLog
        .ShowDialog()
        .Dispose()
      End With
    End If
  End Sub

  Private Sub SettingsToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsSeedToolStripMenuItem.Click
    If GrantAccess() Then
      With New AgronomySettings
        .ErrorWriter = Err
        .MySettings = Settings
        .ProcessLog = ProcLog
        .ShowDialog()
        .Dispose()
      End With
    End If
  End Sub
  Private Sub ShiftReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShiftReportToolStripMenuItem.Click
    With New CI.ShiftReport
      .ErrorWriter = Err
      .MySettings = Settings
      .ProcessLog = ProcLog
      .MdiParent = Me
      .Show()
    End With
  End Sub

  Private Sub ShowBackgroundThreadsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShowBackgroundThreadsToolStripMenuItem.Click
    ' BackgroundDataTransfer exists only after CreateBackgroundDataTransfer has run during logon;
    ' until then this item does nothing.
    If Not IsNothing(BackgroundDataTransfer) Then BackgroundDataTransfer.Show()
  End Sub
  ''' <summary>
  ''' This is the manual run. Unlike the automatic run in LogonUser, it is modal, has no AutoRun set
  ''' and gets no process log.
  ''' </summary>
  Private Sub SynchronizeSupportFilesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SynchronizeSupportFilesToolStripMenuItem.Click
    With New DataCache.SupportFileSynch
      .ErrorWriter = Err
      .MySettings = Settings

      .ShowDialog()
      .Dispose()
    End With
  End Sub
  ''' <summary>
  ''' Tank maintenance opens as an MDI child and receives the three helpers through its write-only
  ''' properties.
  ''' </summary>
  Private Sub TankMaintenanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TankMaintenanceToolStripMenuItem.Click
    With New TankMaintenance
      .ErrorWriter = Err
      .MySettings = Settings
      .ProcessLog = ProcLog
      .MdiParent = Me
      .Show()
    End With
  End Sub

  Private Sub TimerConnCheck_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerConnCheck.Tick

    ' Each tick starts a new thread for ConnCheck, so the connection test does not hold up the
    ' window. Once a 401 has set _InvalidPassword, ticks stop starting checks until a good
    ' ConnCheck clears it.
    If _InvalidPassword = False Then
      Dim connChk As System.Threading.Thread

      connChk = New System.Threading.Thread(AddressOf ConnCheck)
      connChk.Start()
    End If
  End Sub

  Private Sub Reports_Click(sender As System.Object, e As System.EventArgs) Handles Reports.Click
    Dim ReportForm As Agronomy.ContainerReports
    ReportForm = New Agronomy.ContainerReports

    ReportForm.ErrorWriter = Err
    ReportForm.MySettings = Settings
    ReportForm.ProcessLog = ProcLog
    ReportForm.ShowDialog()
  End Sub
  ''' <summary>
  ''' Builds a Cache on the XML post address with the current iSeries credentials and asks whether
  ''' it can connect. The result goes into Helpers.PublicParms.isConnected, which LogonUser reads
  ''' right after calling this.
  ''' </summary>
  Sub ConnCheck()

    Try
      Dim DC As Cache
      DC = New Cache(Settings.RequestXMLPost, _
                               Helpers.PublicParms.iSeriesUsername, _
                               Helpers.PublicParms.iSeriesPassword, _
                               False)

      Helpers.PublicParms.isConnected = DC.CanConnect()

      If Helpers.PublicParms.isConnected Then
        ' A good connection clears the flag, so timer checks start again.
        _InvalidPassword = False
        ToolStripConnStatus.Image = My.Resources.connected_img
        ToolStripConnStatus.Text = "Connected"
      Else
        ToolStripConnStatus.Image = My.Resources.disconnected_img
        ToolStripConnStatus.Text = "Disconnected"

        ' Only an HTTP 401 counts as a bad password. It blocks further timer checks and reopens
        ' the logon with RunSync False, so the sync startup steps are not repeated. If the user
        ' cancels there, no check runs again.
        If DC.ErrorCode = 401 Then
          _InvalidPassword = True
          LogonUser(False)
        End If
      End If
    Catch ex As Exception

    End Try

  End Sub

  Private Sub CreateBackgroundDataTransfer()

    ' The transfer window is created only once. Later logons find it already there and do nothing,
    ' so no second window opens.
    If IsNothing(BackgroundDataTransfer) Then

      Me.BackgroundDataTransfer = New DataCache.BackgroundDataTransfer
      With Me.BackgroundDataTransfer
        .MdiParent = Me
        .ErrorWriter = Err
        .MySettings = Settings
        .ProcessLog = ProcLog
        .Show()
        ShowBackgroundThreadsToolStripMenuItem.Enabled = True
      End With

    End If

  End Sub

  ''' <summary>
  ''' With no admin password set, access is granted without a prompt. Otherwise only an OK from the
  ''' Password dialog grants it; Cancel or closing the dialog gives False.
  ''' </summary>
  Private Function GrantAccess() As Boolean

    GrantAccess = False

    If Settings.AdminPassword = Nothing Then
      GrantAccess = True
      Exit Function
    End If

    Dim PW As Password = New Password
    PW.ErrorWriter = Err
    PW.MySettings = Settings
    If PW.ShowDialog() = Windows.Forms.DialogResult.OK Then GrantAccess = True
    PW.Dispose()

  End Function

  ''' <summary>
  ''' With RunSync True, a good logon also starts the periodic sync, the background transfer and the
  ''' automatic synch. ConnCheck passes False when it asks again after a 401, so those start only
  ''' once.
  ''' </summary>
  Public Sub LogonUser(ByVal RunSync As Boolean)
    Try
      Dim Login As New Login
      Login.MySettings = Settings
      Login.ErrorWriter = Err

      Login.ShowDialog()

      ' On Cancel the previous credentials stay in PublicParms, but the session is marked
      ' unauthenticated, so nothing below runs and the timer is not started here.
      If Login.DialogResult = Windows.Forms.DialogResult.OK Then
        Helpers.PublicParms.iSeriesUsername = Login.Username
        Helpers.PublicParms.iSeriesPassword = Login.Password
        Helpers.PublicParms.isAuthenticated = True
        Me.ToolStripUser.Text = UCase(Login.Username)

      Else
        Helpers.PublicParms.isAuthenticated = False
      End If

      Login.Dispose()
    Catch ex As Exception
      Err.Trap(ex, False)
    End Try

    If Helpers.PublicParms.isAuthenticated = True Then

      ' Called directly rather than on a thread, so isConnected is current when the next line
      ' reads it.
      ConnCheck()

      If Helpers.PublicParms.isConnected = True Then

        ToolStripConnStatus.Image = My.Resources.connected_img
        ToolStripConnStatus.Text = "Connected"
        ' CheckForUpdates returns True only when Update.exe was started, and then the application
        ' quits so the updater can run. False carries on with normal startup.
        If Not CheckForUpdates() Then
          If RunSync = True Then
            If Settings.PeriodicSync = True Then
              TimerPeriodicSync.Start()
            End If
            ' A station attached as slave gets no background transfer window.
            If Settings.AttachAsSlave = False Then
              CreateBackgroundDataTransfer()
            End If
            ' DoEvents lets the window repaint before the support file synch form opens.
            Application.DoEvents()
            If Settings.AutoSync Then
              With New DataCache.SupportFileSynch
                ' AutoRun is set before Show, so the synch starts without user action.
                .AutoRun = True
                .ErrorWriter = Err
                .MySettings = Settings
                .MdiParent = Me
                .Show()
              End With
            End If
          End If
        Else
          Application.Exit()
        End If
      Else
        ToolStripConnStatus.Image = My.Resources.disconnected_img
        ToolStripConnStatus.Text = "Disconnected"
      End If

      ' The timer starts after every successful logon, connected or not, so a later tick can
      ' switch the status to Connected.
      TimerConnCheck.Start()

    End If

  End Sub

  Private Sub OpenScales()
    Dim ScaleExists As Boolean = False
    Dim da As New DataCache.LSDTableAdapters.scale_masterTableAdapter
    Dim dt As New DataCache.LSD.scale_masterDataTable
    Dim r As DataCache.LSD.scale_masterRow
    Dim i As Integer
    Dim AddedToModule As Boolean = False

    Try
      da.Fill(dt)

      ' Any MDI child whose title contains "Scale Interface" counts. The windows opened below
      ' carry that title, so once any scale window is open, no more are opened, even for other
      ' scale numbers.
      For Each ChildForm As Form In Me.MdiChildren
        If ChildForm.Text.Contains("Scale Interface") Then ScaleExists = True
      Next

      If Not ScaleExists Then

        Try
          If Not Settings.Grain_LocalScales = Nothing Then
            ' Grain_LocalScales is a comma list of scale numbers. For example, "3,12" opens
            ' windows titled Scale Interface 003 and Scale Interface 012.
            Dim DisableScales As String() = Settings.Grain_LocalScales.Split(",")
            For i = 0 To UBound(DisableScales)
              Dim ValidateScale As Boolean = True
              For Each r In dt.Rows
                ' Entries are compared with sm_sid as numbers, so "03" and "3" both match scale 3.
                ' A scale whose row has sm_model 6 is skipped, and a number with no scale_master
                ' row still opens.
                If Convert.ToDouble(r.sm_sid) = CType(DisableScales(i), Double) Then
                  If r.sm_model = 6 Then ValidateScale = False
                End If
              Next
              If ValidateScale = True Then
                ' Grain_EnhancedScaleInterface picks one of the two interface forms; both get the
                ' same title, scale number and MDI parent.
                If Settings.Grain_EnhancedScaleInterface = True Then
                  Dim NewInterface As New DataCache.EnhancedScaleInterface
                  NewInterface.Text = String.Format("Scale Interface {0}", DisableScales(i).ToString.PadLeft(3, "0"))

                  NewInterface.ErrorWriter = Err
                  NewInterface.MySettings = Settings
                  NewInterface.ScaleNumber = CInt(DisableScales(i))
                  NewInterface.MdiParent = Me
                  NewInterface.Show()
                Else
                  Dim NewInterface As New Grain.ScaleInterface
                  NewInterface.Text = String.Format("Scale Interface {0}", DisableScales(i).ToString.PadLeft(3, "0"))

                  NewInterface.ErrorWriter = Err
                  NewInterface.MySettings = Settings
                  NewInterface.ScaleNumber = CInt(DisableScales(i))
                  NewInterface.MdiParent = Me
                  NewInterface.Show()
                End If
              End If

            Next
          End If
        Catch ex As Exception
          Err.Trap(ex, False)
        End Try

      End If

    Catch ex As Exception
      Err.Trap(ex, False)
    Finally
      ' The adapter and table are disposed whether the scales opened or an error was trapped.
      da.Dispose()
      dt.Dispose()
    End Try

  End Sub
  ''' <summary>
  ''' Open the moisture tester interface.
  ''' </summary>
  Private Sub OpenTester()

    Dim TesterExists As Boolean = False

    Try
      ' Nothing opens unless the moisture interface is turned on.
      If Settings.Grain_UseMoistureInterface Then
        ' The tester types named here use the enhanced interface, and every other type uses the
        ' classic one. Each name must match exactly after trimming.
        If Settings.Grain_TesterType.Trim = "GAC 2100" _
        Or Settings.Grain_TesterType.Trim = "GAC 2500" _
        Or Settings.Grain_TesterType.Trim = "GAC 2700" _
        Or Settings.Grain_TesterType.Trim = "Perten" _
        Or Settings.Grain_TesterType.Trim = "Steinlite SL95 (Enh)" _
        Or Settings.Grain_TesterType.Trim = "MCi AutoKicker" Then
          ' Here the existing window is found by its form Name, not by its title as with the
          ' scales.
          For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Name = "EnhancedTestInterface" Then TesterExists = True
          Next

          If Not TesterExists Then
            Dim NewTester As New DataCache.EnhancedTestInterface
            NewTester.ErrorWriter = Err
            NewTester.MySettings = Settings
            NewTester.MdiParent = Me
            NewTester.Show()
            ' The tester is shown and then minimized, so it is running but out of the way.
            NewTester.WindowState = FormWindowState.Minimized
          End If
        Else
          For Each ChildForm As Form In Me.MdiChildren
            If ChildForm.Name = "TestInterface" Then TesterExists = True
          Next

          If Not TesterExists Then
            Dim NewTester As New Grain.TestInterface
            NewTester.ErrorWriter = Err
            NewTester.MySettings = Settings
            NewTester.MdiParent = Me
            NewTester.Show()
            NewTester.WindowState = FormWindowState.Minimized
          End If
        End If
      End If
    Catch ex As Exception
      Err.Trap(ex, False)
    End Try

  End Sub

  ''' <summary>
  ''' Makes sure a few machine-wide values exist: the GUI version in the registry first, then
  ''' several settings whose reading is guarded one by one.
  ''' </summary>
  Private Sub ProcessUpdates()
    ' This sub checks to see if iSeries needs to update any versioning items

    Dim EncryptionKeyPath As String = "SOFTWARE\AldeRia Software, Inc."
    Dim apcRegistry As Microsoft.Win32.RegistryKey

    Try
      apcRegistry = My.Computer.Registry.LocalMachine.OpenSubKey(EncryptionKeyPath, True)
      ' GetValue gives Nothing for a missing value, and Nothing equals "" in a VB string
      ' comparison. So a first run writes the starting version that CheckForUpdates later compares
      ' with the server's.
      If apcRegistry.GetValue("CurrentVersionGUI") = "" Then
        apcRegistry.SetValue("CurrentVersionGUI", "1406.00", Microsoft.Win32.RegistryValueKind.String)
      End If
    Catch ex As Exception
      ' Reached when the key cannot be opened for writing under LocalMachine. OpenSubKey returns
      ' Nothing for a missing key, so the following GetValue throws and also lands here.
      MessageBox.Show("This program was unable to write to HKEY_LOCALMACHINE\Software\AldeRia Software, Inc.\" & vbCrLf & _
                      "You must have authority to modify the registry key in order to use this software." & vbCrLf & _
                      "Please contact support for assistance.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      apcRegistry = Nothing
    End Try

    Try
      ' The empty If only reads the setting; if that read throws, the catch stores False. The next
      ' four blocks follow the same pattern with their own defaults.
      If Settings.Grain_RequireTransferTicketNumber = Nothing Then
      End If
    Catch ex As Exception
      Settings.Grain_RequireTransferTicketNumber = False
    End Try

    Try
      If Settings.Grain_RequireFarm = Nothing Then
      End If
    Catch ex As Exception
      Settings.Grain_RequireFarm = False
    End Try

    Try
      If Settings.Grain_BelmeNiaIPDOmitGrades = Nothing Then
      End If
    Catch ex As Exception
      Settings.Grain_BelmeNiaIPDOmitGrades = False
    End Try

    Try
      ' Trim on an unset string throws, so this catch also covers an AG_SeedGenericItems of
      ' Nothing.
      If Settings.AG_SeedGenericItems.Trim = Nothing Then
      End If
    Catch ex As Exception
      Settings.AG_SeedGenericItems = ""
    End Try

    Try
      If Settings.LastCustomerLoyaltySync = Nothing Then
      End If
    Catch ex As Exception
      Settings.LastCustomerLoyaltySync = ""
    End Try

  End Sub

  ''' <summary>
  ''' Uses UpdateHost, UpdateUser and UpdatePass, which CheckForUpdates reads from the update server
  ''' table, so it must run after that. It needs two WebClient objects because one WebClient cannot
  ''' run two async downloads at once.
  ''' </summary>
  Private Sub DownloadBarcodeInstaller()
    Dim FileDownload As WebClient
    Dim FileDownload2 As WebClient
    Dim FileURI As System.Uri

    FileDownload = New WebClient
    FileDownload2 = New WebClient

    Try

      'Barcode 
      FileDownload.Credentials = New NetworkCredential(UpdateUser, UpdatePass)
      FileURI = New Uri(String.Format("{0}/apcupdate/GUI/Barcode.exe", UpdateHost))
      ' DownloadFileAsync returns at once, and the file arrives later in the program folder.
      ' Failures during the transfer are not caught by this Try.
      FileDownload.DownloadFileAsync(FileURI, String.Format("{0}\Barcode.exe", My.Application.Info.DirectoryPath))

      FileDownload2.Credentials = New NetworkCredential(UpdateUser, UpdatePass)
      FileURI = New Uri(String.Format("{0}/apcupdate/GUI/BarcodeLicense.xml", UpdateHost))
      FileDownload2.DownloadFileAsync(FileURI, String.Format("{0}\BarcodeLicense.xml", My.Application.Info.DirectoryPath))

    Catch ex As Exception
      Err.Trap(ex, False)
    End Try

  End Sub

  ''' <summary>
  ''' Returns True only when the user accepted an update and Update.exe was started. Every other
  ''' path, including a caught error, returns False.
  ''' </summary>
  Private Function CheckForUpdates() As Boolean

    'Reset GUI Flags
    Try
      _registry = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\AldeRia Software, Inc.", True)

      ' The flag is written once per machine, so AR_AllowInvoiceEdit is switched on only the first
      ' time this runs.
      If _registry.GetValue("GUIFlagInvEdit") Is Nothing Then
        _registry.SetValue("GUIFlagInvEdit", "1")
        Settings.AR_AllowInvoiceEdit = True
      End If

    Catch ex As Exception

    End Try

    Dim strConnSQL As String

    strConnSQL = "Provider=IBMDA400;Data Source=server.example;Default Collection=COADATA;User ID =<user>;Password=<password>;Block Size=128"

    Dim cnSQL As New OleDb.OleDbConnection(strConnSQL)
    Dim cmdGetEncryptedPassword As New OleDb.OleDbCommand
    Dim rdrEncryptedPassword As OleDb.OleDbDataReader

    'Get from iSeries
    'Automation IP Address
    Try
      ' One connection serves both queries below; the Finally of the second block disposes it.
      cnSQL.Open()

      cmdGetEncryptedPassword = New OleDb.OleDbCommand
      cmdGetEncryptedPassword.Connection = cnSQL
      ' The password column comes back already decrypted by the database, using
      ' Helpers.PublicParms.decryptHash passed as a parameter.
      cmdGetEncryptedPassword.CommandText = "SELECT ee_user, decrypt_char(ee_password, CAST(? AS VARCHAR(127))) as ee_password FROM coadata.ead_email"
      cmdGetEncryptedPassword.Parameters.AddWithValue("decryptHash", Helpers.PublicParms.decryptHash)

      rdrEncryptedPassword = cmdGetEncryptedPassword.ExecuteReader
      While rdrEncryptedPassword.Read
        ' Rows are told apart by ee_user: automationIP fills RequestIPAutomation and settingsPW
        ' fills SupportPassword. Any other user is ignored.
        Select Case rdrEncryptedPassword("ee_user")
          Case "automationIP"
            Settings.RequestIPAutomation = Trim(rdrEncryptedPassword("ee_password"))
          Case "settingsPW"
            Settings.SupportPassword = Trim(rdrEncryptedPassword("ee_password"))
        End Select
      End While
      rdrEncryptedPassword.Close()

    Catch ex As Exception
    End Try

    'Get Updateserver settings
    Try
      cmdGetEncryptedPassword = New OleDb.OleDbCommand
      cmdGetEncryptedPassword.Connection = cnSQL
      cmdGetEncryptedPassword.CommandText = "SELECT us_server, us_username, decrypt_char(us_password, CAST(? AS VARCHAR(127))) as us_password FROM update_server2"
      cmdGetEncryptedPassword.Parameters.AddWithValue("decryptHash", Helpers.PublicParms.decryptHash)

      rdrEncryptedPassword = cmdGetEncryptedPassword.ExecuteReader
      ' Only the first row of the update server table is read.
      rdrEncryptedPassword.Read()
      UpdateHost = rdrEncryptedPassword("us_server")
      UpdateUser = rdrEncryptedPassword("us_username")
      UpdatePass = rdrEncryptedPassword("us_password")
      rdrEncryptedPassword.Close()
    Catch ex As Exception

    Finally
      cnSQL.Dispose()
    End Try

    ' The update server values above are fetched even when update checks are turned off, because
    ' this early return comes after them.
    If Settings.DoNotCheckForUpdates Then Return False

    Dim UpdatesFound As Boolean = False
    Dim UpdateExecuted As Boolean = False
    Try

      ' Assume that there is no gui ver in the registry
      ' If GUIVer does exist, not error will be produced

      DownloadXMLFileDef()
      ' Both downloads run before the version check.
      DownloadUpdateProgram()

      _registry = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\AldeRia Software, Inc.", True)

      Try
        Dim FileVersion As FileVersionInfo = FileVersionInfo.GetVersionInfo(String.Format("{0}/BelmeNia.exe", My.Application.Info.DirectoryPath))

        Dim CurrentGUIVer As String
        ' A missing registry value reads as "0.00".
        CurrentGUIVer = _registry.GetValue("CurrentVersionGUI", "0.00")
        Dim ServerGUIVersion As String

        ' TLS 1.2
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
        Dim CheckVersionAPI As WebRequest = WebRequest.Create(My.Settings.UpdateServer & "/edgev81/prod/pub/apc.php?package=gui&type=version")

        Dim VersionCheck As New CheckVersion
        Dim CheckVersionResponse As WebResponse

        Try

          CheckVersionResponse = CheckVersionAPI.GetResponse()
        Catch ex As Exception
          MessageBox.Show(ex.Message, "An error has occurred", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The body is read only on HTTP 200; any other status leaves UpdatesFound False.
        If CType(CheckVersionResponse, HttpWebResponse).StatusCode = HttpStatusCode.OK Then '200

          Dim CheckVersionAPIStream As IO.Stream = CheckVersionResponse.GetResponseStream()
          Dim CheckVersionAPIStreamReader As IO.StreamReader = New IO.StreamReader(CheckVersionAPIStream)
          Dim VersionJSON As String = CheckVersionAPIStreamReader.ReadToEnd()
          ' The JSON is read into CheckVersion, and only its build field is used.
          VersionCheck = JSON.Deserialize(Of CheckVersion)(VersionJSON)
          CheckVersionAPIStreamReader.Close()

          ServerGUIVersion = VersionCheck.build

          Dim LocalVersion As String = CurrentGUIVer

          ' Both versions are strings, so they are compared character by character. For example,
          ' "1410.00" > "1406.00" because the third characters are 1 and 0.
          If ServerGUIVersion > LocalVersion Then UpdatesFound = True

        End If

        If UpdatesFound Then
          ' The first three characters of the OS version are compared as a number. For example,
          ' "6.1.7601" gives 6.1, which is below 6.2, while "10.0.19045" gives 10, which is not.
          If My.Computer.Info.OSVersion.ToString().Substring(0, 3) < 6.2 Then
            MessageBox.Show("Your PC is running " + My.Computer.Info.OSFullName + ", which is a non-supported version of Windows. Until you update your Windows version you WILL NOT get any fixes.", "Non-supported Windows Version", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' sets flag for Microsoft .NET migration
            If Settings.MigrateDotNet = False Then
              Dim HostName As String = Dns.GetHostName()
              Dim IPEntry As IPHostEntry = Dns.GetHostEntry(HostName)
              ' Sends a one-time report with the company, machine, system, library, XML path, OS
              ' and this host's first address. MigrateDotNet then stops it from being sent again.
              Dim IPAddress As String = IPEntry.AddressList(0).ToString()

              Err.TraceOS("CompanyName: " & Settings.CoAddressLine1 & ";ComputerName: " & My.Computer.Name & ";SystemName: " & Settings.RequestAddress & ";DataLibrary: " & Settings.RequestLibrary.ToUpper & ";XMLPath: " & Settings.RequestXMLPost & ";WindowsOS: " & My.Computer.Info.OSFullName & ";InternalIP: " & IPAddress, Settings.SupportEmailAddress, Settings.SupportEmailPassword)
              Settings.MigrateDotNet = True
            End If
          End If

          'Updates found, update now?
          If MessageBox.Show("Updates are available for BelmeNia." & vbCrLf & "Would you like to download these updates now?", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Update.exe starts from the program folder, and the True returned makes LogonUser
            ' quit this application.
            System.Diagnostics.Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "Update.exe"))
            UpdateExecuted = True
          End If
        End If

        'sets flag for Microsoft .NET migration
        If UpdateExecuted = False Then
          ' Runs whenever no update was started. A machine below the check sees the warning here
          ' as well, so it sees it twice if it was shown above and the update was declined.
          If My.Computer.Info.OSVersion.ToString().Substring(0, 3) < 6.2 Then
            MessageBox.Show("Your PC is running " + My.Computer.Info.OSFullName + ", which is a non-supported version of Windows. Until you update your Windows version you WILL NOT get any fixes.", "Non-supported Windows Version", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' sets flag for Microsoft .NET migration
            If Settings.MigrateDotNet = False Then
              Dim HostName As String = Dns.GetHostName()
              Dim IPEntry As IPHostEntry = Dns.GetHostEntry(HostName)
              Dim IPAddress As String = IPEntry.AddressList(0).ToString()

              Err.TraceOS("CompanyName: " & Settings.CoAddressLine1 & ";ComputerName: " & My.Computer.Name & ";SystemName: " & Settings.RequestAddress & ";DataLibrary: " & Settings.RequestLibrary.ToUpper & ";XMLPath: " & Settings.RequestXMLPost & ";WindowsOS: " & My.Computer.Info.OSFullName & ";InternalIP: " & IPAddress, Settings.SupportEmailAddress, Settings.SupportEmailPassword)
              Settings.MigrateDotNet = True
            End If

          End If
        End If
      Catch ex As Exception

      End Try


    Catch ex As Exception
      Err.Trap(ex, False)
    Finally
      _registry = Nothing
    End Try

    Return UpdateExecuted

  End Function

End Class
End Namespace
