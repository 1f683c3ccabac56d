' Handles the main window's menu commands, hotkeys and lifecycle events. Most menu handlers build
' a feature form, give it the error writer (Err), the Settings object and usually the process log
' (procLog), then either show it as a modeless child of this MDI container or as a modal dialog
' that is disposed afterwards. Startup runs in two stages: Load adjusts stored settings, and Shown
' checks licensing to set which menus are available, ensures a settings file exists, builds the
' host connection string, creates working folders, applies updates and logs the user on. Closing
' warns about unsent payments or transactions, clears temporary files, closes the background
' transfer object and writes out the process log.
Imports BelmeNia
Imports System.IO
Imports Agronomy
Imports Helpers
Imports Microsoft.VisualBasic.ControlChars
Imports System.Data.OleDb
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Collections.Specialized


Namespace Global.Zuerst
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has no logic of its own; opening the connection and handling any failure are left to
    ''' OpenTester.
    ''' </summary>
    Private Sub ConnectToMoistureReaderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToMoistureReaderToolStripMenuItem.Click
        'Sub to open the connection to the moisture reader
        OpenTester()
    End Sub
    ''' <summary>
    ''' MdiParent is set before the other properties here and last in most handlers; the order does
    ''' not matter, because the child only appears inside this container when Show runs.
    ''' </summary>
    Private Sub AlienToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Sub to open the Alien RFID Tool
        Dim frmAlien As New Grain.AlienRFID
        With frmAlien
            .MdiParent = Me
            .ErrorWriter = Err
            .MySettings = Settings
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' Modeless MDI child pattern: Show returns at once, so the form outlives this handler and
    ''' WinForms disposes it when the user closes it. It gets the same error writer, settings and
    ''' process log objects this form uses.
    ''' </summary>
    Private Sub ArchiveDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchiveDataToolStripMenuItem.Click
        'Sub to open the Archive Data Window
        Dim ArchiveWin As New Grain.ArchiveData
        With ArchiveWin
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .MdiParent = Me
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' Shown modally with no MdiParent, because a form cannot be shown with ShowDialog while it is
    ''' an MDI child. ShowDialog blocks this handler until the dialog closes.
    ''' </summary>
    Private Sub BlenderInterfacesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlenderInterfacesToolStripMenuItem.Click
        'Sub to open Agronomy Interfaces form
        Dim frmAgronomyInterfaces As New AgronomyInterfaces
        With frmAgronomyInterfaces
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' Unlike most windows, this one also gets the shared background transfer object, so it works
    ''' against the same instance whose busy flags the restart handlers below clear.
    ''' </summary>
    Private Sub BlendingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BlendingToolStripMenuItem.Click
        'Sub to open the Agronomy Orders window
        Dim ordersWin As New FertilizerBlending
        With ordersWin
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .BackgroundDataTransfer = BackgroundDataTransfer
            .MdiParent = Me
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' No process log is assigned, so this form only has the error writer and settings.
    ''' </summary>
    Private Sub BrowseWorkOrdersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BrowseWorkOrdersToolStripMenuItem.Click
        'Sub to open the Work Orders window
        Dim workOrdersWin As New CI.WorkOrders
        With workOrdersWin
            .ErrorWriter = Err
            .MySettings = Settings
            .MdiParent = Me
            .Show()
        End With
    End Sub
    Private Sub ContainersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContainersToolStripMenuItem.Click
        'Sub to open the Container Tracking forms
        Dim containerWin As New ContainerTracking
        With containerWin
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .MdiParent = Me
            .Show()
        End With
    End Sub
    Private Sub CounterInToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Sub to open the Counter Invoicing Form (OBSOLETE)
        Dim counterWin As New CI.CounterInvoicingV
        With counterWin
            .MySettings = Settings
            .ErrorWriter = Err
            .ProcessLog = procLog
            .MdiParent = Me
            .Show()
        End With

    End Sub
    Private Sub CounterInvoing64bitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Sub to open the Counter Invoicing Form (64 BIT)
        Dim counterWin = New CI.CounterInvoicingV
        With counterWin
            .MySettings = Settings
            .ErrorWriter = Err
            .ProcessLog = procLog
            .MdiParent = Me
            .Show()
        End With

    End Sub
    ''' <summary>
    ''' Modal pattern used by many handlers: ShowDialog blocks until the dialog closes, and WinForms
    ''' does not dispose a form shown with ShowDialog, so Dispose is called explicitly. If
    ''' ShowDialog throws, Dispose inside this With block is skipped.
    ''' </summary>
    Private Sub CustomerExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomerExportToolStripMenuItem.Click
        'Sub to open customer Export Tool
        Dim custExportTool As New Passport.GasboyExport
        With custExportTool
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Unlike the plain With pattern, the Try/Finally here disposes the dialog even when setup or
    ''' the dialog throws, and the exception goes to Err.Trap.
    ''' </summary>
    Private Sub CustomerMaintenanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomerMaintenanceToolStripMenuItem.Click
        'Sub to bring up Passport Maintenance Tool
        Dim custMaint As New Passport.CustomerMaintenance
        Try
            With custMaint
                .ErrorWriter = Err
                .MySettings = Settings
                .ProcessLog = procLog
                .ShowDialog()
            End With
        Catch ex As Exception
            Err.Trap(ex, False)
        Finally
            custMaint.Dispose()
        End Try
    End Sub
    Private Sub DeliveryInvoicingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeliveryInvoicingToolStripMenuItem.Click
        'Sub to open the delivery and invoicing window
        Dim invoicingWin As New xRemoteInvoicing
        With invoicingWin
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .MdiParent = Me
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' The Handles clause is bound to DownloadDataToolStripMenuItem, not to a menu item named after
    ''' this method, so look there when rewiring the menu.
    ''' </summary>
    Private Sub DownloadContainerDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadDataToolStripMenuItem.Click
        'Sub to load Container Sync from ALIENRFID file
        Dim contSync As New Agronomy.ContainerSync
        With contSync
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Gets no process log, only the error writer and settings.
    ''' </summary>
    Private Sub EndShiftToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndShiftToolStripMenuItem.Click
        'Sub to bring up the End Shift Window
        Dim shiftwin As New CI.EndShift
        With shiftwin
            .ErrorWriter = Err
            .MySettings = Settings
            .MdiParent = Me
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' The local mySettings holds the settings form, while Settings is the shared settings object
    ''' handed to it; the two are different objects.
    ''' </summary>
    Private Sub EnergyCISettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnergyCISettingsToolStripMenuItem.Click
        'Sub to display Energy Invoice Settings Form
        Dim mySettings As New CI.Settings
        With mySettings
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    Private Sub EnergyHotKeyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnergyHotKeyToolStripMenuItem.Click
        'Sub to display Energy HotKey Manager
        Dim hkManager As New CI.HotkeyManager
        With hkManager
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .MdiParent = Me
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' Opens the same form type, set up the same way, as ResendTicketsToolStripMenuItem_Click.
    ''' </summary>
    Private Sub EnergyResendTicketToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnergyResendTicketToolStripMenuItem.Click
        'Sub to display Resend Ticket Form
        Dim resendTickets As New CI.ResendTickets
        With resendTickets
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Only clears the invoice and payment busy flags on the shared transfer object; it starts
    ''' nothing itself. backgroundDataTransfer and BackgroundDataTransfer are the same member,
    ''' because VB names are not case-sensitive. RestartPOSTicketTransferToolStripMenuItem_Click has
    ''' the same effect.
    ''' </summary>
    Private Sub EnergyRestartTransferToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnergyRestartTransferToolStripMenuItem.Click
        'Sub to restart the Energy Invoice Transfer
        backgroundDataTransfer.invoiceBusy = False
        backgroundDataTransfer.paymentBusy = False

    End Sub
    Private Sub EnergySettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnergySettingsToolStripMenuItem.Click
        'Sub to display Energy Settings Form
        Dim mySettings As New EnergySettings
        With mySettings
            .MySettings = Settings
            .ErrorWriter = Err
            .ProcessLog = procLog
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Calls Application.Exit again each time it throws and leaves the loop after the first call
    ''' that returns normally. Application.Exit asks open forms to close and returns; it does not
    ''' end the process inside this call.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        'closes the program
        While True
            Try
                Application.Exit()
            Catch ex As Exception
                Continue While
            End Try
            Exit While
        End While
    End Sub
    Private Sub FarmFieldToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FarmFieldToolStripMenuItem.Click
        'Sub to open Farm Field Manager
        Dim farmfieldWin As New Agronomy.FarmFieldManager
        With farmfieldWin
            .MdiParent = Me
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' Show returns at once, so OpenScales runs while the feed order window is already on screen.
    ''' </summary>
    Private Sub FeedOrdersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FeedOrdersToolStripMenuItem.Click
        'open the Feed Orders form
        Dim FeedWin As New Feed.FeedOrderMaster
        With FeedWin
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .MdiParent = Me
            .Show()
        End With
        'open scales here
        OpenScales()
    End Sub
    Private Sub ExportCustomersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportCustomersToolStripMenuItem.Click
        'Sub to open customer export Form
        Dim frmExportCustomers As New Passport.CustomerExport
        With frmExportCustomers
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .MdiParent = Me
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' Modal, with no process log, and disposed after the dialog closes.
    ''' </summary>
    Private Sub ExportDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportDataToolStripMenuItem.Click
        'Sub to open data export Form
        Dim dataForm As New Grain.ExportData
        With dataForm
            .ErrorWriter = Err
            .MySettings = Settings
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Try/Finally disposes the dialog on every path. The Ctrl+F2 hotkey in MainForm_KeyDown opens
    ''' the same form type without the Try.
    ''' </summary>
    Private Sub ExportPriceBookToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'open the pricebook export Form
        Dim pbFrom As New Passport.PalmItemExport
        Try

            With pbFrom
                .ErrorWriter = Err
                .MySettings = Settings
                .ProcessLog = procLog
                .ShowDialog()

            End With

        Catch ex As Exception
            Err.Trap(ex, False)

        Finally
            pbFrom.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Gets no process log. MainForm_Shown ties this menu item's visibility and enabled state to
    ''' the energy licence flag.
    ''' </summary>
    Private Sub FuelDispatchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FuelDispatchToolStripMenuItem.Click
        'Sub to open fuel dispatch window
        Dim fuelDispatchWin As New FuelDispatch
        With fuelDispatchWin
            .MdiParent = Me
            .ErrorWriter = Err
            .MySettings = Settings
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' Opens a fresh connection with the iSeriesConn string built in MainForm_Shown, runs a trivial
    ''' query and then repeats the logon.
    ''' </summary>
    Private Sub ForceISeriesReauthenticationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForceISeriesReauthenticationToolStripMenuItem.Click
        'Sub to force iseries reauthentication
        Dim iSeriesConnection As New OleDbConnection(iSeriesConn)
        Dim iSeriesCmd As New OleDbCommand
        Try
            iSeriesConnection.Open()
            iSeriesCmd.Connection = iSeriesConnection
            ' Only the success of this query matters. It shows that the connection string and the
            ' host accept a command.
            iSeriesCmd.CommandText = "SELECT COUNT(*) FROM U4CONST"
            Dim myCount As Integer = CInt(iSeriesCmd.ExecuteScalar)
            iSeriesConnection.Close()

            ' Reached only when opening the connection and running the query both succeeded; any
            ' failure goes to Err.Trap and skips the logon. The argument is True when isConnected
            ' is False.
            LogonUser(Not isConnected)
        Catch ex As Exception
            Err.Trap(ex, False)
        Finally
            ' The Finally block runs on success and failure, so the command and connection are
            ' released even when Close was skipped by an exception.
            iSeriesCmd.Dispose()
            iSeriesConnection.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the same hotkey manager as the energy menu entry, but only after GrantAccess returns
    ''' True. Nothing happens when it returns False.
    ''' </summary>
    Private Sub HotkeysToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HotkeysToolStripMenuItem.Click
        'Sub to bring up hotkey manager Form
        If GrantAccess() = True Then
            Dim hkForm As New CI.HotkeyManager
            With hkForm
                .ErrorWriter = Err
                .MySettings = Settings
                .ProcessLog = procLog
                .MdiParent = Me
                .Show()
            End With
        End If
    End Sub
    ''' <summary>
    ''' Modal, with no process log, and disposed after it closes.
    ''' </summary>
    Private Sub InitialSynchronizationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InitialSynchronizationToolStripMenuItem.Click
        'Sub to bring up file transfer Form
        Dim frmTransfer As New DataCache.InitTransfer
        With frmTransfer
            .ErrorWriter = Err
            .MySettings = Settings
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    Private Sub InterfaceMonitorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InterfaceMonitorToolStripMenuItem.Click
        'Sub to open Interface IO form
        Dim interfaceForm As New Agronomy.InterfaceIO
        With interfaceForm
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .MdiParent = Me
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' The relative file name is resolved by Process.Start against the working directory and the
    ''' system search path, not against the application folder. A missing file raises an exception
    ''' that Err.Trap handles.
    ''' </summary>
    Private Sub InvoiceCompareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvoiceCompareToolStripMenuItem.Click
        'Sub to open Invoice Compare Form
        Try
            Process.Start("InvoiceCompare.exe")
        Catch ex As Exception
            Err.Trap(ex, False)
        End Try
    End Sub
    ''' <summary>
    ''' This dialog gets no settings, error writer or log from this form.
    ''' </summary>
    Private Sub IPDisplaysSetupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IPDisplaysSetupToolStripMenuItem.Click
        'Sub to open IP Displays setup Form
        Dim frmIPDisplays As New Grain.SettingsIPDisplays
        With frmIPDisplays
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    Private Sub KahlerMessageBoardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KahlerMessageBoardToolStripMenuItem.Click
        'Sub to open Kahler message board config Form
        Dim frmKahler As New Grain.KahlerSettings
        With frmKahler
            .MySettings = Settings
            .ProcessLog = procLog
            .ErrorWriter = Err
            .ShowDialog()
        End With

    End Sub
    ''' <summary>
    ''' The same form is shown automatically by MainForm_Shown when the program is not registered.
    ''' </summary>
    Private Sub KeyGenerationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeyGenerationToolStripMenuItem.Click
        'Sub to open key generation Form
        Dim frmKey As New KeyCreator
        With frmKey
            .ErrorWriter = Err
            .MySettings = Settings
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Passes True when no connection is recorded and False when one exists; the same call ends
    ''' MainForm_Shown.
    ''' </summary>
    Private Sub LoginOrChangeUserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoginOrChangeUserToolStripMenuItem.Click
        'Sub to open login Form
        LogonUser(Not isConnected)
    End Sub
    Private Sub LoadCounterInvoicingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Sub to load counter invoicing
        Dim counterWin As New CI.CounterInvoicingV
        With counterWin
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .MdiParent = Me
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' Runs before the main window closes. It never sets e.Cancel, so closing always goes on after
    ''' the optional wait dialog.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Becomes True if either local table still holds rows waiting to be sent to the host.
            Dim purge As Boolean = False
            ' The pending counts are checked only while connected; when offline, purge stays False
            ' and no wait dialog appears.
            If isConnected Then
                Dim paymentAdp As New DataCache.LSDTableAdapters.payment_masterTableAdapter
                If paymentAdp.Count_PaymentsToSend <> 0 Then
                    purge = True
                End If
                paymentAdp.Dispose()
            End If
            ' A separate adapter and check for invoices. If payments already set purge, this count
            ' can still run, but it cannot set purge back to False.
            If isConnected Then
                Dim invoiceAdp As New DataCache.LSDTableAdapters.transaction_masterTableAdapter
                If invoiceAdp.Count_TransactionsToSend <> 0 Then
                    purge = True
                End If
                invoiceAdp.Dispose()
            End If

            ' exitCounter is set to 1 before the dialog opens, so a later FormClosing in the same
            ' session skips the warning. Example: pending payments with exitCounter 0 shows the
            ' dialog once; a second close attempt goes straight on.
            If purge And (exitCounter = 0) Then
                exitCounter = 1
                Dim waitAlert As New WaitForSynch
                ' Blocks until the user dismisses it. This handler does not wait for the data to
                ' finish sending.
                waitAlert.ShowDialog()

            End If
        Catch ex As Exception
            Err.Trap(ex, False)
        End Try

        ' A separate Try block, so a failure in the pending-data check above still lets cleanup
        ' and log writing run.
        Try
            If Not Settings.keepXMLLogs Then
                ' Both paths are folders under the executable's directory, and the xml folder is
                ' the one MainForm_Shown creates on startup.
                Dim sDirectory As String = String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "emf")
                Dim xDirectory As String = String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "xml")
                If System.IO.Directory.Exists(sDirectory) Then
                    XMLGeneration.CleanUpEMF(sDirectory)
                End If
                If System.IO.Directory.Exists(xDirectory) Then
                    XMLGeneration.CleanUpXML(xDirectory)
                End If
            End If

            ' The transfer object may never have been created, so Close is called only when it
            ' exists.
            If Not backgroundDataTransfer Is Nothing Then
                backgroundDataTransfer.Close()
            End If

            ' Runs last so entries written during closing are included, unless an earlier step in
            ' this Try threw.
            procLog.WriteCollection()
        Catch ex As Exception
            Err.Trap(ex, False)

        End Try

    End Sub
    ''' <summary>
    ''' Runs before the form is first shown. Several steps below are one-time settings conversions
    ''' guarded by flags, and the rest runs on every start.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Shell starts the service command in a hidden window and returns without waiting, so the
        ' service may still be starting when later code runs.
        Shell("net start MSSQL$SQLEXPRESS", AppWinStyle.Hide)

        'clear the receiever  locaiton   
        Settings.AR_PaymentLocation = ""
        ' Sets a process-wide switch: HTTP requests made after this send their body without first
        ' waiting for a 100-Continue reply.
        System.Net.ServicePointManager.Expect100Continue = False

        'not select label is the app name and version 
        Me.Text = String.Format("{0}", "AldeRia Software")

        'Check for tender upgrade
        Dim hasTenderUpdate As Boolean
        ' File.Exists with a bare name checks the current working directory, which may differ from
        ' the executable's folder.
        hasTenderUpdate = File.Exists("TenderRetailUpdate.exe")
        Me.UpdateTenderRetailToolStripMenuItem.Visible = hasTenderUpdate
        'End tender upgrade check

        'check to see if csutomers and items are setup for syncing
        If Not Settings.AR_Call539259 Then
            'AR_Call539259 flags the step where we begin to automatically enable the customer and item sync based on the old setting of not never
            'if the setting has been used already, it will be marked true and this step will be skipped
            'if the setting has NOT been used already AND the setting is set to ANY frequncy, we want to turn on those syncs.

            If Settings.UpdateIntervals_CustomerMaster <> 0 Then
                Settings.AR_CustomerSynch = True
            End If
            If Settings.UpdateIntervals_ItemMaster <> 0 Then
                Settings.AR_ItemSynch = True
            End If
            ' Setting the flag last makes this conversion run on only one start. It must come
            ' before the interval adjustment below, because that step sets the intervals to 0 when
            ' sync is off, and the non-zero check here would then never see them.
            Settings.AR_Call539259 = True
        End If
        'End Customer/Item Sync Check
        'Check to see if we need to set default RFID Settings
        If Not Settings.Grain_RFIDCall608388 Then
            ' Crop is switched on only when the skip setting is off. The other RFID fields are
            ' switched on regardless, and the guard flag stops this from running again.
            If Not Settings.Grain_SkipCropOnRFID Then
                Settings.Grain_RFIDCrop = True
            End If
            Settings.Grain_RFIDAxles = True
            Settings.Grain_RFIDDriver = True
            Settings.Grain_RFIDHauler = True
            Settings.Grain_RFIDHaulerRate = True
            Settings.Grain_RFIDLicense1 = True
            Settings.Grain_RFIDLicense2 = True
            Settings.Grain_RFIDLot = True
            Settings.Grain_RFIDPC = True
            Settings.Grain_RFIDPit = True
            Settings.Grain_RFIDSplit = True
            Settings.Grain_RFIDTicket = True
            Settings.Grain_RFIDTransfer = True
            Settings.Grain_RFIDVehicle = True
            Settings.Grain_RFIDCall608388 = True
        End If
        'End RFIDSetting Check

        'Reformat ImportFTP Settings
        Dim customerFTPFrequency = CLng(Settings.UpdateIntervals_CustomerMaster)
        ' Converts both intervals to Long, raises them to a floor of 900 when their sync is on,
        ' and sets them to 0 when it is off. Example: 300 with sync on becomes 900, 3600 stays
        ' 3600, and any value with sync off becomes 0.
        Dim itemFTPFrequency = CLng(Settings.UpdateIntervals_ItemMaster)
        If Settings.AR_CustomerSynch Then
            If customerFTPFrequency < 900 Then
                customerFTPFrequency = 900
            End If
        Else
            customerFTPFrequency = 0
        End If
        If Settings.AR_ItemSynch Then
            If itemFTPFrequency < 900 Then
                itemFTPFrequency = 900
            End If
        Else
            itemFTPFrequency = 0
        End If

        ' The adjusted values are written back, so the floor and the zeroing also affect every
        ' later read of these settings.
        Settings.UpdateIntervals_CustomerMaster = customerFTPFrequency
        Settings.UpdateIntervals_ItemMaster = itemFTPFrequency

        'End ImportFTP Settings
        Settings.SupportEmailAddress = String.Empty
        ' Both support settings are blanked on every load, whatever they held before.
        Settings.SupportEmailPassword = String.Empty

    End Sub
    ''' <summary>
    ''' Each check uses And between e.Control and a comparison; in VB the = comparison binds
    ''' tighter, so each test reads "Control is held and the key matches".
    ''' </summary>
    Private Sub MainForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'catch hotkey combos and perform the requred events
        If e.Control And e.KeyCode = Keys.T Then
            'show the design tools menu

            DesignToolStripMenuItem.Visible = True
            ' Shows the design tools menu and sets isDebug for the rest of the session. No key in
            ' this handler reverses either one.
            isDebug = True
        End If

        If (e.Control And e.KeyCode = Keys.F9) Then
            'open easter egg window
            Dim eg As New EasterEgg
            ' Modal and disposed right after it closes.
            eg.ShowDialog()
            eg.Dispose()
        End If

        If (e.Control And e.KeyCode = Keys.F2) Then
            'open Pb Present
            Dim pb As New Passport.PalmItemExport
            With pb
                .MySettings = Settings
                .ErrorWriter = Err
                .ProcessLog = procLog
                .ShowDialog()
                .Dispose()
            End With
        End If

        ' GetLastWriteTime uses a relative name resolved against the working directory. The
        ' message shows the date of that file as it is on disk.
        If e.Control And e.KeyCode = Keys.Z Then
            'get the date write time for alderia exe file 
            Dim codeDate As String = System.IO.File.GetLastWriteTime("BelmeNia.exe").ToString

            'show the last write time 
            MsgBox("You have the code changes as of " + codeDate)

        End If
    End Sub
    ''' <summary>
    ''' Runs once, after the window first appears. The licence check must come before the settings
    ''' and logon steps because it decides which menus exist. Each stage has its own Try, so a
    ''' failure in one does not stop the ones after it.
    ''' </summary>
    Private Sub MainForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        'check progrm authoirzation 
        Try
            Dim myAuth As New Authorization
            Dim rxClass As New Encryption
            ' On a registered install, the agronomy D and M keys are created whenever the agronomy
            ' licence flag is set, and no dialog is shown.
            If myAuth.IsRegistered Then
                Dim regKeys As NameValueCollection = myAuth.RegKeys

                If myAuth.AuthAgronomy Then
                    myAuth.CreateKeyAgronomyD()
                    myAuth.CreateKeyAgronomyM()
                End If

            Else
                ' On an unregistered install, the subkey and base key are created first, and then
                ' the key creation dialog opens modally so the user can enter registration data
                ' before menus are set up.
                myAuth.CreateSubKey()
                myAuth.CreateKeyBase()

                Dim regKeys As NameValueCollection = myAuth.RegKeys
                'Call frmKey
                Dim keyForm As New KeyCreator
                With keyForm
                    .ErrorWriter = Err
                    .MySettings = Settings
                    .ShowDialog()
                    .Dispose()
                End With
            End If
            ' Menu access follows the licence flags read after the dialog, so keys entered there
            ' take effect in this same session. Top-level menus are hidden as well as disabled,
            ' while some sub-items are only disabled.
            AgronomyToolStripMenuItem.Enabled = myAuth.AuthAgronomy
            AgronomyToolStripMenuItem.Visible = myAuth.AuthAgronomy
            FarmFieldToolStripMenuItem.Enabled = myAuth.AuthAgronomyM
            InterfaceMonitorToolStripMenuItem.Enabled = myAuth.AuthAgronomyD
            BlenderInterfacesToolStripMenuItem.Enabled = myAuth.AuthAgronomyD
            SeedToolStripMenuItem.Enabled = myAuth.AuthSeed
            SeedToolStripMenuItem.Visible = CBool(myAuth.AuthSeed)
            ContainerTrackingToolStripMenuItem.Enabled = CBool(myAuth.AuthContainerTracking)
            ContainerTrackingToolStripMenuItem.Visible = CBool(myAuth.AuthContainerTracking)
            PointOfSaleToolStripMenuItem.Enabled = myAuth.AuthCounter
            PointOfSaleToolStripMenuItem.Visible = CBool(myAuth.AuthCounter)
            GrainToolStripMenuItem.Enabled = myAuth.AuthGrain
            GrainToolStripMenuItem.Visible = CBool(myAuth.AuthGrain)
            FeedToolStripMenuItem.Enabled = myAuth.AuthFeed
            FeedToolStripMenuItem.Visible = CBool(myAuth.AuthFeed)
            PassportToolStripMenuItem.Enabled = myAuth.AuthPassport
            PassportToolStripMenuItem.Visible = CBool(myAuth.AuthPassport)
            PalmToolStripMenuItem.Enabled = myAuth.AuthPalm
            PalmToolStripMenuItem.Visible = CBool(myAuth.AuthPalm)
            ' The interfaces menu is available when either of the two licence flags is set.
            InterfacesToolStripMenuItem.Visible = myAuth.AuthPassport Or myAuth.AuthPalm
            InterfacesToolStripMenuItem.Enabled = myAuth.AuthPassport Or myAuth.AuthPalm

            EnergyToolStripMenuItem.Visible = myAuth.AuthEnergy
            EnergyToolStripMenuItem.Enabled = myAuth.AuthEnergy
            TankMaintenanceToolStripMenuItem.Visible = myAuth.AuthEnergy
            TankMaintenanceToolStripMenuItem.Enabled = myAuth.AuthEnergy
            FuelDispatchToolStripMenuItem.Visible = myAuth.AuthEnergy
            FuelDispatchToolStripMenuItem.Enabled = myAuth.AuthEnergy
            DeliveryInvoicingToolStripMenuItem.Visible = myAuth.AuthEnergy
            DeliveryInvoicingToolStripMenuItem.Enabled = myAuth.AuthEnergy
            EnergySettingsToolStripMenuItem.Enabled = myAuth.AuthEnergy
            EnergySettingsToolStripMenuItem.Visible = myAuth.AuthEnergy
            EnergyHotKeyToolStripMenuItem.Visible = myAuth.AuthEnergy
            EnergyResendTicketToolStripMenuItem.Visible = myAuth.AuthEnergy
            EnergyRestartTransferToolStripMenuItem.Visible = myAuth.AuthEnergy
            EnergyCISettingsToolStripMenuItem.Visible = myAuth.AuthEnergy
            ' These two items are visible only when the version setting equals the exact string
            ' "8.1", so any other value hides them.
            TransctionEditReportToolStripMenuItem.Visible = (Settings.AldeRiaVersion = "8.1")
            AROpenWorkordesToolStripMenuItem.Visible = (Settings.AldeRiaVersion = "8.1")

            ' These flags are copied to form-level state for code outside this handler.
            ' EnableEnergy follows isEnergyPC, so both hold the same value.
            isEnergyPC = myAuth.AuthEnergy
            EnableEnergy = isEnergyPC
            EnableAgronomy = myAuth.AuthAgronomy



        Catch ex As Exception
            Err.Trap(ex, False)
        End Try


        Try
            'get the setting file path
            If Not System.IO.File.Exists(My.Application.Info.DirectoryPath & "\settings.xml") Then
                'check for existing settings file if none found then show the settings manager
                Settings.CreateDefaultSettings()
                ' Default settings are created before the dialog opens, so the settings window
                ' edits a full set of values rather than empty ones.
                Dim settingsWindow As New GeneralSettings
                With settingsWindow
                    .ErrorWriter = Err
                    .MySettings = Settings
                    .ProcessLog = procLog
                    .ShowDialog()
                    ' Cancel means setup was not finished. Application.Exit only starts the
                    ' shutdown and returns, so the rest of this handler still runs while the form
                    ' closes.
                    If .DialogResult = Windows.Forms.DialogResult.Cancel Then
                        MessageBox.Show("BelmeNia requires that you complete the setup process.  The program will now quit.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Application.Exit()
                    End If
                    .Dispose()
                End With
            End If

            'set the global iseries parms
            iSeriesLibrary = Settings.RequestLibrary
            iSeriesPostURL = Settings.RequestXMLPost

            ' Builds an OLE DB connection string from the address and library settings. Example:
            ' address H and library L give "Provider=IBMDA400;Data Source=H;Default
            ' Collection=L;". ForceISeriesReauthenticationToolStripMenuItem_Click opens
            ' connections with this string.
            iSeriesConn = "Provider=IBMDA400;Data Source=" & Settings.RequestAddress & ";" & _
            "Default Collection=" & Settings.RequestLibrary & ";"
            edgeURL = Settings.EdgeURL


        Catch ex As Exception
            Err.Trap(ex, False)
        End Try

        'Check and crete directories for email and xml storage
        Try

            ' Each folder is created under the executable's directory only when it is missing; the
            ' xml folder is the one the closing cleanup empties.
            Dim sigDir As New DirectoryInfo(String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "sigs"))
            If Not sigDir.Exists Then sigDir.Create()

            Dim xmlDir As New DirectoryInfo(String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "xml"))
            If Not xmlDir.Exists Then xmlDir.Create()

            Dim scaleDir As New DirectoryInfo(String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "scale"))
            If Not scaleDir.Exists Then scaleDir.Create()

        Catch ex As Exception
            Err.Trap(ex, False)
        End Try

        'Check for update files
        ProcessUpdates()

        'register epadink
        Try
            If File.Exists("epadink.ocx") Then
                ' Registers the control silently with regsvr32 in a hidden window. Any error is
                ' ignored, so startup goes on either way.
                Shell("regsvr32 /s epadink.ocx", AppWinStyle.Hide)
            End If
        Catch ex As Exception

        End Try

        'On every start set HasWinReceipt to true and HadTherm to false
        If Settings.AR_PrintHasTherm = True Then
            ' Runs only when the thermal flag is set. It switches to the Windows receipt printer
            ' named here and clears that flag, so later starts skip this block.
            Settings.AR_HasWinReceipt = True
            Settings.AR_PrintHasTherm = False
            Settings.AR_WinReceipt = "ITherm280"
        End If


        'login to iseries server
        LogonUser(Not isConnected)
    End Sub
    ''' <summary>
    ''' Try/Finally makes sure the dialog is disposed even if it throws.
    ''' </summary>
    Private Sub PalmCustMaintenanceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PalmCustMaintenanceToolStripMenuItem.Click
        'Sub to open the Palm Customer Maintenance Form
        Dim palmCustMaint As New Passport.PalmCustomerMaintenance
        Try

            With palmCustMaint
                .ErrorWriter = Err
                .MySettings = Settings
                .ProcessLog = procLog
                .ShowDialog()

            End With

        Catch ex As Exception
            Err.Trap(ex, False)

        Finally
            palmCustMaint.Dispose()

        End Try
    End Sub
    Private Sub PitChooserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PitChooserToolStripMenuItem.Click
        'Sub to open the Pit Chooser Form 
        Dim picChooser As New Grain.PitChooser
        With picChooser
            .ErrorWriter = Err
            .MySettings = Settings
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' No MdiParent is set, so the monitor opens as its own top-level window outside the MDI area
    ''' and stays open while other windows are used.
    ''' </summary>
    Private Sub ActiveLoadsPitMonitorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActiveLoadsPitMonitorToolStripMenuItem.Click
        'Sub to open pit monitor
        Dim myPitMon As New Grain.PitMonitor
        With myPitMon
            .ErrorWriter = Err
            .MySettings = Settings
            .Show()
        End With
    End Sub
    Private Sub ResendTicketsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResendTicketsToolStripMenuItem.Click
        'Sub to open Resend tickets Form
        Dim resendTkt As New CI.ResendTickets
        With resendTkt
            .ErrorWriter = Err
            .MySettings = Settings
            .ProcessLog = procLog
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' This dialog gets no settings, error writer or log.
    ''' </summary>
    Private Sub ResetInvoiceKeyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetInvoiceKeyToolStripMenuItem.Click
        'Sub to bring up reset invoice key form
        Dim resetKey As New CI.ResetInvoiceKey
        With resetKey
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Clears the three agronomy busy flags on the shared transfer object; nothing else is reset
    ''' and no transfer is started here.
    ''' </summary>
    Private Sub RestartAgronomyTicketTransferToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Sub to reset the agronomy ticket transfer
        BackgroundDataTransfer.agronomyBusy = False
        BackgroundDataTransfer.agronomyFarmsBusy = False
        BackgroundDataTransfer.agronomyImagesBusy = False
    End Sub
    Private Sub RestartGrainTicketTransferToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Sub to restart the grain ticket transfer
        BackgroundDataTransfer.grainBusy = False
    End Sub
    ''' <summary>
    ''' Same effect as EnergyRestartTransferToolStripMenuItem_Click: only the invoice and payment
    ''' busy flags are cleared.
    ''' </summary>
    Private Sub RestartPOSTicketTransferToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestartPOSTicketTransferToolStripMenuItem.Click
        'Sub to restart the POS ticket transfer
        BackgroundDataTransfer.invoiceBusy = False
        BackgroundDataTransfer.paymentBusy = False
    End Sub
    Private Sub ResetWindowPositionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetWindowPositionsToolStripMenuItem.Click
        'reset all windows positions to default
        Select Case MessageBox.Show("This will reset all window positions and states to their defaults.  Are you sure you want to continue?", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Case Windows.Forms.DialogResult.Yes
                ' Setting these eighteen stored window states to Nothing removes the saved
                ' layouts. Window states not listed here keep their saved values.
                Settings.WindowState_AgronomyOrders = Nothing
                Settings.WindowState_AgronomyPrinter = Nothing
                Settings.WindowState_AgronomyWorkOrder = Nothing
                Settings.WindowState_ApplicatorSelection = Nothing
                Settings.WindowState_CounterInvoicing = Nothing
                Settings.WindowState_FORM = Nothing
                Settings.WindowState_InventoryBlend = Nothing
                Settings.WindowState_InvoiceLookup = Nothing
                Settings.WindowState_InvoicePayments = Nothing
                Settings.WindowState_LoadApplication = Nothing
                Settings.WindowState_LoadApplicationSplit = Nothing
                Settings.WindowState_LoadApplicationSub = Nothing
                Settings.WindowState_NewControl = Nothing
                Settings.WindowState_OtherTicket = Nothing
                Settings.WindowState_ScaleTicket = Nothing
                Settings.WindowState_ScaleTicketMaster = Nothing
                Settings.WindowState_TenderContract = Nothing
                Settings.WindowState_TenderInvoice = Nothing

                MessageBox.Show("All window position and states have been reset.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)


            Case Else
                'no action is required
        End Select

    End Sub
    Private Sub RFIDUserDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RFIDUserDataToolStripMenuItem.Click
        'Sub to open the RFID user data Form
        Dim rfidData As New Grain.UserData
        With rfidData
            .ErrorWriter = Err
            .MySettings = Settings
            .MdiParent = Me
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' The only counter invoicing entry that also passes the shared background transfer object. The
    ''' other counter handlers create the same form type without it.
    ''' </summary>
    Private Sub RunPOSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunPOSToolStripMenuItem.Click
        'Sub to open the POS form
        Dim counterWin As New CI.CounterInvoicingV
        With counterWin
            .MySettings = Settings
            .ErrorWriter = Err
            .ProcessLog = procLog
            .BackgroundDataTransfer = backgroundDataTransfer
            .MdiParent = Me
            .Show()
        End With
    End Sub
End Class
End Namespace
