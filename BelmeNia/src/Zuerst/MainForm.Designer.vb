Imports BelmeNia
Namespace Global.Zuerst
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoginOrChangeUserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgronomyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlendingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FarmFieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.InterfaceMonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlenderInterfacesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeedOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsSeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContainerTrackingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContainersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Reports = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContainersNeedingInspectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsContainerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnergyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeliveryInvoicingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FuelDispatchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TankMaintenanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.EnergyHotKeyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnergySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnergyCISettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.EnergyResendTicketToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnergyRestartTransferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FeedOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsFeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScaleInterfaceSettingsToolStripMenuItem02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ScaleInterfaceToolStripMenuItem02 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrainToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScaleTicketsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActiveLoadsPitMonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PitChooserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.RFIDUserDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsGrainToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScaleInterfaceSettingsToolStripMenuItem01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KahlerMessageBoardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IPDisplaysSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaintainFrequentHaulerListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ScaleInterfaceToolStripMenuItem01 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConnectToMoistureReaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ArchiveDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PointOfSaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunPOSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrowseWorkOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EndShiftToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShiftReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransctionEditReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AROpenWorkordesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsPOSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HotkeysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResendTicketsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvoiceCompareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestartPOSTicketTransferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetInvoiceKeyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InterfacesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PalmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PalmCustMaintenanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PalmSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PassportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomerMaintenanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportCustomersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GilbarcoFHOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomerExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowBackgroundThreadsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InitialSynchronizationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SynchronizeSupportFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResetWindowPositionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeyGenerationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AldeRiaSOSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ForceISeriesReauthenticationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateTenderRetailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteInvoiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoMoistureWeightToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BKTestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestSuggestAppendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintInvoiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripUser = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripConnStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimerConnCheck = New System.Windows.Forms.Timer(Me.components)
        Me.TimerPeriodicSync = New System.Windows.Forms.Timer(Me.components)
        Me.DownloadUpdateProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        'MenuStrip
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.MenuToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.WindowToolStripMenuItem, Me.HelpToolStripMenuItem, Me.DesignToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowToolStripMenuItem
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip.TabIndex = 1
        'FileToolStripMenuItem
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoginOrChangeUserToolStripMenuItem, Me.ToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        'LoginOrChangeUserToolStripMenuItem
        Me.LoginOrChangeUserToolStripMenuItem.Image = My.Resources.Resources.users_small_img
        Me.LoginOrChangeUserToolStripMenuItem.Name = "LoginOrChangeUserToolStripMenuItem"
        Me.LoginOrChangeUserToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.LoginOrChangeUserToolStripMenuItem.Text = "&Login or Change User..."
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(194, 6)
        'ExitToolStripMenuItem
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.exit_small_img
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        'MenuToolStripMenuItem
        Me.MenuToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgronomyToolStripMenuItem, Me.SeedToolStripMenuItem, Me.ContainerTrackingToolStripMenuItem, Me.EnergyToolStripMenuItem, Me.FeedToolStripMenuItem, Me.GrainToolStripMenuItem, Me.PointOfSaleToolStripMenuItem, Me.InterfacesToolStripMenuItem})
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.MenuToolStripMenuItem.Text = "Menu"
        'AgronomyToolStripMenuItem
        Me.AgronomyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BlendingToolStripMenuItem, Me.FarmFieldToolStripMenuItem, Me.ToolStripMenuItem8, Me.InterfaceMonitorToolStripMenuItem, Me.BlenderInterfacesToolStripMenuItem, Me.ToolStripMenuItem11, Me.SettingsToolStripMenuItem1})
        Me.AgronomyToolStripMenuItem.Enabled = False
        Me.AgronomyToolStripMenuItem.Image = My.Resources.Resources.bug_small_img
        Me.AgronomyToolStripMenuItem.Name = "AgronomyToolStripMenuItem"
        Me.AgronomyToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.AgronomyToolStripMenuItem.Text = "Agronomy"
        'BlendingToolStripMenuItem
        Me.BlendingToolStripMenuItem.Image = My.Resources.Resources.bug_small_img
        Me.BlendingToolStripMenuItem.Name = "BlendingToolStripMenuItem"
        Me.BlendingToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.BlendingToolStripMenuItem.Text = "&Blending && Application"
        'FarmFieldToolStripMenuItem
        Me.FarmFieldToolStripMenuItem.Image = My.Resources.Resources.tractor_small_img
        Me.FarmFieldToolStripMenuItem.Name = "FarmFieldToolStripMenuItem"
        Me.FarmFieldToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.FarmFieldToolStripMenuItem.Text = "Farm && Field Maintenance..."
        'ToolStripMenuItem8
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(220, 6)
        'InterfaceMonitorToolStripMenuItem
        Me.InterfaceMonitorToolStripMenuItem.Image = My.Resources.Resources.export_img
        Me.InterfaceMonitorToolStripMenuItem.Name = "InterfaceMonitorToolStripMenuItem"
        Me.InterfaceMonitorToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.InterfaceMonitorToolStripMenuItem.Text = "Interface &Monitor"
        'BlenderInterfacesToolStripMenuItem
        Me.BlenderInterfacesToolStripMenuItem.Image = My.Resources.Resources.interface_img
        Me.BlenderInterfacesToolStripMenuItem.Name = "BlenderInterfacesToolStripMenuItem"
        Me.BlenderInterfacesToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.BlenderInterfacesToolStripMenuItem.Text = "Blender &Interfaces..."
        'ToolStripMenuItem11
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(220, 6)
        'SettingsToolStripMenuItem1
        Me.SettingsToolStripMenuItem1.Image = My.Resources.Resources.settings_small_img
        Me.SettingsToolStripMenuItem1.Name = "SettingsToolStripMenuItem1"
        Me.SettingsToolStripMenuItem1.Size = New System.Drawing.Size(223, 22)
        Me.SettingsToolStripMenuItem1.Text = "Settings..."
        'SeedToolStripMenuItem
        Me.SeedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SeedOrdersToolStripMenuItem, Me.SettingsSeedToolStripMenuItem})
        Me.SeedToolStripMenuItem.Enabled = False
        Me.SeedToolStripMenuItem.Image = My.Resources.Resources.truck_blue
        Me.SeedToolStripMenuItem.Name = "SeedToolStripMenuItem"
        Me.SeedToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SeedToolStripMenuItem.Text = "Seed"
        'SeedOrdersToolStripMenuItem
        Me.SeedOrdersToolStripMenuItem.Image = My.Resources.Resources.truck_blue
        Me.SeedOrdersToolStripMenuItem.Name = "SeedOrdersToolStripMenuItem"
        Me.SeedOrdersToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SeedOrdersToolStripMenuItem.Text = "Seed Orders..."
        'SettingsSeedToolStripMenuItem
        Me.SettingsSeedToolStripMenuItem.Image = My.Resources.Resources.settings_small_img
        Me.SettingsSeedToolStripMenuItem.Name = "SettingsSeedToolStripMenuItem"
        Me.SettingsSeedToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SettingsSeedToolStripMenuItem.Text = "Settings..."
        'ContainerTrackingToolStripMenuItem
        Me.ContainerTrackingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContainersToolStripMenuItem, Me.DownloadDataToolStripMenuItem, Me.Reports, Me.ContainersNeedingInspectionToolStripMenuItem, Me.SettingsContainerToolStripMenuItem})
        Me.ContainerTrackingToolStripMenuItem.Enabled = False
        Me.ContainerTrackingToolStripMenuItem.Image = My.Resources.Resources.package_img
        Me.ContainerTrackingToolStripMenuItem.Name = "ContainerTrackingToolStripMenuItem"
        Me.ContainerTrackingToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ContainerTrackingToolStripMenuItem.Text = "Container Tracking"
        'ContainersToolStripMenuItem
        Me.ContainersToolStripMenuItem.Image = My.Resources.Resources.connected_img
        Me.ContainersToolStripMenuItem.Name = "ContainersToolStripMenuItem"
        Me.ContainersToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.ContainersToolStripMenuItem.Text = "&Containers && Activity..."
        'DownloadDataToolStripMenuItem
        Me.DownloadDataToolStripMenuItem.Image = My.Resources.Resources.synchronize_img
        Me.DownloadDataToolStripMenuItem.Name = "DownloadDataToolStripMenuItem"
        Me.DownloadDataToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.DownloadDataToolStripMenuItem.Text = "&Download Data..."
        'Reports
        Me.Reports.Image = My.Resources.Resources.report_small_img
        Me.Reports.Name = "Reports"
        Me.Reports.Size = New System.Drawing.Size(237, 22)
        Me.Reports.Text = "&Reports"
        'ContainersNeedingInspectionToolStripMenuItem
        Me.ContainersNeedingInspectionToolStripMenuItem.Image = My.Resources.Resources.report_small_img
        Me.ContainersNeedingInspectionToolStripMenuItem.Name = "ContainersNeedingInspectionToolStripMenuItem"
        Me.ContainersNeedingInspectionToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.ContainersNeedingInspectionToolStripMenuItem.Text = "Containers Needing Inspection"
        'SettingsContainerToolStripMenuItem
        Me.SettingsContainerToolStripMenuItem.Image = My.Resources.Resources.settings_small_img
        Me.SettingsContainerToolStripMenuItem.Name = "SettingsContainerToolStripMenuItem"
        Me.SettingsContainerToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.SettingsContainerToolStripMenuItem.Text = "&Settings"
        'EnergyToolStripMenuItem
        Me.EnergyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeliveryInvoicingToolStripMenuItem, Me.FuelDispatchToolStripMenuItem, Me.TankMaintenanceToolStripMenuItem, Me.ToolStripSeparator1, Me.EnergyHotKeyToolStripMenuItem, Me.EnergySettingsToolStripMenuItem, Me.EnergyCISettingsToolStripMenuItem, Me.ToolStripSeparator2, Me.EnergyResendTicketToolStripMenuItem, Me.EnergyRestartTransferToolStripMenuItem})
        Me.EnergyToolStripMenuItem.Enabled = False
        Me.EnergyToolStripMenuItem.Image = My.Resources.Resources.battery1
        Me.EnergyToolStripMenuItem.Name = "EnergyToolStripMenuItem"
        Me.EnergyToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.EnergyToolStripMenuItem.Text = "Energy"
        'DeliveryInvoicingToolStripMenuItem
        Me.DeliveryInvoicingToolStripMenuItem.Image = My.Resources.Resources.truck_blue
        Me.DeliveryInvoicingToolStripMenuItem.Name = "DeliveryInvoicingToolStripMenuItem"
        Me.DeliveryInvoicingToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.DeliveryInvoicingToolStripMenuItem.Text = "&Delivery && Invoicing"
        Me.DeliveryInvoicingToolStripMenuItem.Visible = False
        'FuelDispatchToolStripMenuItem
        Me.FuelDispatchToolStripMenuItem.Image = My.Resources.Resources.calendar
        Me.FuelDispatchToolStripMenuItem.Name = "FuelDispatchToolStripMenuItem"
        Me.FuelDispatchToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.FuelDispatchToolStripMenuItem.Text = "&Fuel Dispatch"
        'TankMaintenanceToolStripMenuItem
        Me.TankMaintenanceToolStripMenuItem.Image = My.Resources.Resources.data_edit1
        Me.TankMaintenanceToolStripMenuItem.Name = "TankMaintenanceToolStripMenuItem"
        Me.TankMaintenanceToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.TankMaintenanceToolStripMenuItem.Text = "Tank &Maintenance"
        Me.TankMaintenanceToolStripMenuItem.Visible = False
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(193, 6)
        'EnergyHotKeyToolStripMenuItem
        Me.EnergyHotKeyToolStripMenuItem.Image = My.Resources.Resources.hotkeys_small_img
        Me.EnergyHotKeyToolStripMenuItem.Name = "EnergyHotKeyToolStripMenuItem"
        Me.EnergyHotKeyToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.EnergyHotKeyToolStripMenuItem.Text = "&Hot Keys Manager"
        Me.EnergyHotKeyToolStripMenuItem.Visible = False
        'EnergySettingsToolStripMenuItem
        Me.EnergySettingsToolStripMenuItem.Image = My.Resources.Resources.settings_small_img
        Me.EnergySettingsToolStripMenuItem.Name = "EnergySettingsToolStripMenuItem"
        Me.EnergySettingsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.EnergySettingsToolStripMenuItem.Text = "Energy &Settings"
        Me.EnergySettingsToolStripMenuItem.Visible = False
        'EnergyCISettingsToolStripMenuItem
        Me.EnergyCISettingsToolStripMenuItem.Image = My.Resources.Resources.settings_small_img
        Me.EnergyCISettingsToolStripMenuItem.Name = "EnergyCISettingsToolStripMenuItem"
        Me.EnergyCISettingsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.EnergyCISettingsToolStripMenuItem.Text = "Energy &Invoice Settings"
        Me.EnergyCISettingsToolStripMenuItem.Visible = False
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(193, 6)
        'EnergyResendTicketToolStripMenuItem
        Me.EnergyResendTicketToolStripMenuItem.Image = My.Resources.Resources.connected_img
        Me.EnergyResendTicketToolStripMenuItem.Name = "EnergyResendTicketToolStripMenuItem"
        Me.EnergyResendTicketToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.EnergyResendTicketToolStripMenuItem.Text = "&Resend Tickets"
        Me.EnergyResendTicketToolStripMenuItem.Visible = False
        'EnergyRestartTransferToolStripMenuItem
        Me.EnergyRestartTransferToolStripMenuItem.Image = My.Resources.Resources.synchronize_img
        Me.EnergyRestartTransferToolStripMenuItem.Name = "EnergyRestartTransferToolStripMenuItem"
        Me.EnergyRestartTransferToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.EnergyRestartTransferToolStripMenuItem.Text = "Restart &Ticket Transfer"
        Me.EnergyRestartTransferToolStripMenuItem.Visible = False
        'FeedToolStripMenuItem
        Me.FeedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FeedOrdersToolStripMenuItem, Me.ToolStripMenuItem5, Me.SettingsFeedToolStripMenuItem, Me.ScaleInterfaceSettingsToolStripMenuItem02, Me.ToolStripMenuItem13, Me.ScaleInterfaceToolStripMenuItem02})
        Me.FeedToolStripMenuItem.Enabled = False
        Me.FeedToolStripMenuItem.Image = My.Resources.Resources.truck_small_img
        Me.FeedToolStripMenuItem.Name = "FeedToolStripMenuItem"
        Me.FeedToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.FeedToolStripMenuItem.Text = "Feed"
        'FeedOrdersToolStripMenuItem
        Me.FeedOrdersToolStripMenuItem.Image = My.Resources.Resources.scale_small_img
        Me.FeedOrdersToolStripMenuItem.Name = "FeedOrdersToolStripMenuItem"
        Me.FeedOrdersToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.FeedOrdersToolStripMenuItem.Text = "&Feed Orders"
        'ToolStripMenuItem5
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(201, 6)
        'SettingsFeedToolStripMenuItem
        Me.SettingsFeedToolStripMenuItem.Image = My.Resources.Resources.settings_small_img
        Me.SettingsFeedToolStripMenuItem.Name = "SettingsFeedToolStripMenuItem"
        Me.SettingsFeedToolStripMenuItem.Size = New System.Drawing.Size(204, 22)
        Me.SettingsFeedToolStripMenuItem.Text = "&Settings..."
        'ScaleInterfaceSettingsToolStripMenuItem02
        Me.ScaleInterfaceSettingsToolStripMenuItem02.Image = My.Resources.Resources.report_small_img
        Me.ScaleInterfaceSettingsToolStripMenuItem02.Name = "ScaleInterfaceSettingsToolStripMenuItem02"
        Me.ScaleInterfaceSettingsToolStripMenuItem02.Size = New System.Drawing.Size(204, 22)
        Me.ScaleInterfaceSettingsToolStripMenuItem02.Text = "Scale &Interface Settings..."
        'ToolStripMenuItem13
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(201, 6)
        'ScaleInterfaceToolStripMenuItem02
        Me.ScaleInterfaceToolStripMenuItem02.Image = My.Resources.Resources.hotkeys_small_img
        Me.ScaleInterfaceToolStripMenuItem02.Name = "ScaleInterfaceToolStripMenuItem02"
        Me.ScaleInterfaceToolStripMenuItem02.Size = New System.Drawing.Size(204, 22)
        Me.ScaleInterfaceToolStripMenuItem02.Text = "&Connect to scale..."
        'GrainToolStripMenuItem
        Me.GrainToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScaleTicketsToolStripMenuItem, Me.ActiveLoadsPitMonitorToolStripMenuItem, Me.PitChooserToolStripMenuItem, Me.ToolStripMenuItem14, Me.RFIDUserDataToolStripMenuItem, Me.ExportDataToolStripMenuItem, Me.ToolStripMenuItem6, Me.SettingsGrainToolStripMenuItem, Me.ScaleInterfaceSettingsToolStripMenuItem01, Me.KahlerMessageBoardToolStripMenuItem, Me.IPDisplaysSetupToolStripMenuItem, Me.MaintainFrequentHaulerListToolStripMenuItem, Me.ToolStripMenuItem10, Me.ScaleInterfaceToolStripMenuItem01, Me.ConnectToMoistureReaderToolStripMenuItem, Me.ToolStripMenuItem12, Me.ArchiveDataToolStripMenuItem})
        Me.GrainToolStripMenuItem.Enabled = False
        Me.GrainToolStripMenuItem.Image = My.Resources.Resources.tractor_small_img
        Me.GrainToolStripMenuItem.Name = "GrainToolStripMenuItem"
        Me.GrainToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.GrainToolStripMenuItem.Text = "Grain"
        'ScaleTicketsToolStripMenuItem
        Me.ScaleTicketsToolStripMenuItem.Image = My.Resources.Resources.scale_small_img
        Me.ScaleTicketsToolStripMenuItem.Name = "ScaleTicketsToolStripMenuItem"
        Me.ScaleTicketsToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ScaleTicketsToolStripMenuItem.Text = "Scale &Tickets"
        'ActiveLoadsPitMonitorToolStripMenuItem
        Me.ActiveLoadsPitMonitorToolStripMenuItem.Image = My.Resources.Resources.wheel
        Me.ActiveLoadsPitMonitorToolStripMenuItem.Name = "ActiveLoadsPitMonitorToolStripMenuItem"
        Me.ActiveLoadsPitMonitorToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ActiveLoadsPitMonitorToolStripMenuItem.Text = "Active Loads (Pit Monitor)..."
        'PitChooserToolStripMenuItem
        Me.PitChooserToolStripMenuItem.Image = My.Resources.Resources.exit_small_img
        Me.PitChooserToolStripMenuItem.Name = "PitChooserToolStripMenuItem"
        Me.PitChooserToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.PitChooserToolStripMenuItem.Text = "Pit Chooser..."
        'ToolStripMenuItem14
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(229, 6)
        'RFIDUserDataToolStripMenuItem
        Me.RFIDUserDataToolStripMenuItem.Image = My.Resources.Resources.users_small_img
        Me.RFIDUserDataToolStripMenuItem.Name = "RFIDUserDataToolStripMenuItem"
        Me.RFIDUserDataToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.RFIDUserDataToolStripMenuItem.Text = "RFID User Data..."
        'ExportDataToolStripMenuItem
        Me.ExportDataToolStripMenuItem.Image = My.Resources.Resources.export_img
        Me.ExportDataToolStripMenuItem.Name = "ExportDataToolStripMenuItem"
        Me.ExportDataToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ExportDataToolStripMenuItem.Text = "E&xport Customer Data..."
        'ToolStripMenuItem6
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(229, 6)
        'SettingsGrainToolStripMenuItem
        Me.SettingsGrainToolStripMenuItem.Image = My.Resources.Resources.settings_small_img
        Me.SettingsGrainToolStripMenuItem.Name = "SettingsGrainToolStripMenuItem"
        Me.SettingsGrainToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.SettingsGrainToolStripMenuItem.Text = "&Settings..."
        'ScaleInterfaceSettingsToolStripMenuItem01
        Me.ScaleInterfaceSettingsToolStripMenuItem01.Image = My.Resources.Resources.report_small_img
        Me.ScaleInterfaceSettingsToolStripMenuItem01.Name = "ScaleInterfaceSettingsToolStripMenuItem01"
        Me.ScaleInterfaceSettingsToolStripMenuItem01.Size = New System.Drawing.Size(232, 22)
        Me.ScaleInterfaceSettingsToolStripMenuItem01.Text = "Scale &Interface Settings..."
        'KahlerMessageBoardToolStripMenuItem
        Me.KahlerMessageBoardToolStripMenuItem.Image = My.Resources.Resources.screen_img
        Me.KahlerMessageBoardToolStripMenuItem.Name = "KahlerMessageBoardToolStripMenuItem"
        Me.KahlerMessageBoardToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.KahlerMessageBoardToolStripMenuItem.Text = "Kahler Message Board Setup..."
        'IPDisplaysSetupToolStripMenuItem
        Me.IPDisplaysSetupToolStripMenuItem.Image = My.Resources.Resources.screen_img
        Me.IPDisplaysSetupToolStripMenuItem.Name = "IPDisplaysSetupToolStripMenuItem"
        Me.IPDisplaysSetupToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.IPDisplaysSetupToolStripMenuItem.Text = "IP &Displays Setup..."
        'MaintainFrequentHaulerListToolStripMenuItem
        Me.MaintainFrequentHaulerListToolStripMenuItem.Image = My.Resources.Resources.star_yellow
        Me.MaintainFrequentHaulerListToolStripMenuItem.Name = "MaintainFrequentHaulerListToolStripMenuItem"
        Me.MaintainFrequentHaulerListToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.MaintainFrequentHaulerListToolStripMenuItem.Text = "Maintain Frequent Hauler List"
        'ToolStripMenuItem10
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(229, 6)
        'ScaleInterfaceToolStripMenuItem01
        Me.ScaleInterfaceToolStripMenuItem01.Image = My.Resources.Resources.hotkeys_small_img
        Me.ScaleInterfaceToolStripMenuItem01.Name = "ScaleInterfaceToolStripMenuItem01"
        Me.ScaleInterfaceToolStripMenuItem01.Size = New System.Drawing.Size(232, 22)
        Me.ScaleInterfaceToolStripMenuItem01.Text = "&Connect to scale..."
        'ConnectToMoistureReaderToolStripMenuItem
        Me.ConnectToMoistureReaderToolStripMenuItem.Image = My.Resources.Resources.measure_small_img
        Me.ConnectToMoistureReaderToolStripMenuItem.Name = "ConnectToMoistureReaderToolStripMenuItem"
        Me.ConnectToMoistureReaderToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ConnectToMoistureReaderToolStripMenuItem.Text = "Connect to &moisture reader..."
        'ToolStripMenuItem12
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(229, 6)
        'ArchiveDataToolStripMenuItem
        Me.ArchiveDataToolStripMenuItem.Image = My.Resources.Resources.about_small_img
        Me.ArchiveDataToolStripMenuItem.Name = "ArchiveDataToolStripMenuItem"
        Me.ArchiveDataToolStripMenuItem.Size = New System.Drawing.Size(232, 22)
        Me.ArchiveDataToolStripMenuItem.Text = "&Archive Data..."
        'PointOfSaleToolStripMenuItem
        Me.PointOfSaleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RunPOSToolStripMenuItem, Me.BrowseWorkOrdersToolStripMenuItem, Me.EndShiftToolStripMenuItem, Me.ShiftReportToolStripMenuItem, Me.TransctionEditReportToolStripMenuItem, Me.AROpenWorkordesToolStripMenuItem, Me.ToolStripMenuItem3, Me.SettingsPOSToolStripMenuItem, Me.HotkeysToolStripMenuItem, Me.ToolStripMenuItem9, Me.ResendTicketsToolStripMenuItem, Me.InvoiceCompareToolStripMenuItem, Me.RestartPOSTicketTransferToolStripMenuItem, Me.ResetInvoiceKeyToolStripMenuItem})
        Me.PointOfSaleToolStripMenuItem.Enabled = False
        Me.PointOfSaleToolStripMenuItem.Image = My.Resources.Resources.cashier_small_img
        Me.PointOfSaleToolStripMenuItem.Name = "PointOfSaleToolStripMenuItem"
        Me.PointOfSaleToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.PointOfSaleToolStripMenuItem.Text = "Point of Sale"
        'RunPOSToolStripMenuItem
        Me.RunPOSToolStripMenuItem.Image = My.Resources.Resources.shopping_small_img
        Me.RunPOSToolStripMenuItem.Name = "RunPOSToolStripMenuItem"
        Me.RunPOSToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.RunPOSToolStripMenuItem.Text = "&Counter Invoicing"
        'BrowseWorkOrdersToolStripMenuItem
        Me.BrowseWorkOrdersToolStripMenuItem.Image = My.Resources.Resources.package_img
        Me.BrowseWorkOrdersToolStripMenuItem.Name = "BrowseWorkOrdersToolStripMenuItem"
        Me.BrowseWorkOrdersToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.BrowseWorkOrdersToolStripMenuItem.Text = "Browse Work Orders..."
        'EndShiftToolStripMenuItem
        Me.EndShiftToolStripMenuItem.Image = My.Resources.Resources.exit_small_img
        Me.EndShiftToolStripMenuItem.Name = "EndShiftToolStripMenuItem"
        Me.EndShiftToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.EndShiftToolStripMenuItem.Text = "&End Shift"
        'ShiftReportToolStripMenuItem
        Me.ShiftReportToolStripMenuItem.Image = My.Resources.Resources.report_small_img
        Me.ShiftReportToolStripMenuItem.Name = "ShiftReportToolStripMenuItem"
        Me.ShiftReportToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.ShiftReportToolStripMenuItem.Text = "Shift Re&port"
        'TransctionEditReportToolStripMenuItem
        Me.TransctionEditReportToolStripMenuItem.Image = My.Resources.Resources.calculator1
        Me.TransctionEditReportToolStripMenuItem.Name = "TransctionEditReportToolStripMenuItem"
        Me.TransctionEditReportToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.TransctionEditReportToolStripMenuItem.Text = "Transaction Edit Report"
        'AROpenWorkordesToolStripMenuItem
        Me.AROpenWorkordesToolStripMenuItem.Image = My.Resources.Resources.package_img
        Me.AROpenWorkordesToolStripMenuItem.Name = "AROpenWorkordesToolStripMenuItem"
        Me.AROpenWorkordesToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.AROpenWorkordesToolStripMenuItem.Text = "Print Detail Report of Work Orders"
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(250, 6)
        'SettingsPOSToolStripMenuItem
        Me.SettingsPOSToolStripMenuItem.Image = My.Resources.Resources.settings_small_img
        Me.SettingsPOSToolStripMenuItem.Name = "SettingsPOSToolStripMenuItem"
        Me.SettingsPOSToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.SettingsPOSToolStripMenuItem.Text = "&Settings..."
        'HotkeysToolStripMenuItem
        Me.HotkeysToolStripMenuItem.Image = My.Resources.Resources.hotkeys_small_img
        Me.HotkeysToolStripMenuItem.Name = "HotkeysToolStripMenuItem"
        Me.HotkeysToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.HotkeysToolStripMenuItem.Text = "&Hot Keys Manager..."
        'ToolStripMenuItem9
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(250, 6)
        'ResendTicketsToolStripMenuItem
        Me.ResendTicketsToolStripMenuItem.Image = My.Resources.Resources.connected_img
        Me.ResendTicketsToolStripMenuItem.Name = "ResendTicketsToolStripMenuItem"
        Me.ResendTicketsToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.ResendTicketsToolStripMenuItem.Text = "Resend &Tickets..."
        'InvoiceCompareToolStripMenuItem
        Me.InvoiceCompareToolStripMenuItem.Image = My.Resources.Resources.interface_img
        Me.InvoiceCompareToolStripMenuItem.Name = "InvoiceCompareToolStripMenuItem"
        Me.InvoiceCompareToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.InvoiceCompareToolStripMenuItem.Text = "Invoice Compare..."
        'RestartPOSTicketTransferToolStripMenuItem
        Me.RestartPOSTicketTransferToolStripMenuItem.Image = My.Resources.Resources.synchronize_img
        Me.RestartPOSTicketTransferToolStripMenuItem.Name = "RestartPOSTicketTransferToolStripMenuItem"
        Me.RestartPOSTicketTransferToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.RestartPOSTicketTransferToolStripMenuItem.Text = "&Restart Ticket Transfer"
        'ResetInvoiceKeyToolStripMenuItem
        Me.ResetInvoiceKeyToolStripMenuItem.Image = My.Resources.Resources.about_small_img
        Me.ResetInvoiceKeyToolStripMenuItem.Name = "ResetInvoiceKeyToolStripMenuItem"
        Me.ResetInvoiceKeyToolStripMenuItem.Size = New System.Drawing.Size(253, 22)
        Me.ResetInvoiceKeyToolStripMenuItem.Text = "Reset Invoice Key..."
        'InterfacesToolStripMenuItem
        Me.InterfacesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PalmToolStripMenuItem, Me.PassportToolStripMenuItem, Me.GilbarcoFHOToolStripMenuItem})
        Me.InterfacesToolStripMenuItem.Enabled = False
        Me.InterfacesToolStripMenuItem.Image = My.Resources.Resources.settings_small_img
        Me.InterfacesToolStripMenuItem.Name = "InterfacesToolStripMenuItem"
        Me.InterfacesToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.InterfacesToolStripMenuItem.Text = "Interfaces"
        'PalmToolStripMenuItem
        Me.PalmToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PalmCustMaintenanceToolStripMenuItem, Me.PalmSettingsToolStripMenuItem})
        Me.PalmToolStripMenuItem.Name = "PalmToolStripMenuItem"
        Me.PalmToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.PalmToolStripMenuItem.Text = "&Palm"
        'PalmCustMaintenanceToolStripMenuItem
        Me.PalmCustMaintenanceToolStripMenuItem.Image = My.Resources.Resources.users_small_img
        Me.PalmCustMaintenanceToolStripMenuItem.Name = "PalmCustMaintenanceToolStripMenuItem"
        Me.PalmCustMaintenanceToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.PalmCustMaintenanceToolStripMenuItem.Text = "&Customer Maintenance"
        'PalmSettingsToolStripMenuItem
        Me.PalmSettingsToolStripMenuItem.Image = My.Resources.Resources.settings_img
        Me.PalmSettingsToolStripMenuItem.Name = "PalmSettingsToolStripMenuItem"
        Me.PalmSettingsToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.PalmSettingsToolStripMenuItem.Text = "Palm Settings"
        'PassportToolStripMenuItem
        Me.PassportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomerMaintenanceToolStripMenuItem, Me.ExportCustomersToolStripMenuItem})
        Me.PassportToolStripMenuItem.Name = "PassportToolStripMenuItem"
        Me.PassportToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.PassportToolStripMenuItem.Text = "Passport"
        'CustomerMaintenanceToolStripMenuItem
        Me.CustomerMaintenanceToolStripMenuItem.Image = My.Resources.Resources.users_small_img
        Me.CustomerMaintenanceToolStripMenuItem.Name = "CustomerMaintenanceToolStripMenuItem"
        Me.CustomerMaintenanceToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.CustomerMaintenanceToolStripMenuItem.Text = "&Customer Maintenance"
        'ExportCustomersToolStripMenuItem
        Me.ExportCustomersToolStripMenuItem.Image = My.Resources.Resources.synchronize_img
        Me.ExportCustomersToolStripMenuItem.Name = "ExportCustomersToolStripMenuItem"
        Me.ExportCustomersToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.ExportCustomersToolStripMenuItem.Text = "&Export Customers..."
        'GilbarcoFHOToolStripMenuItem
        Me.GilbarcoFHOToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomerExportToolStripMenuItem})
        Me.GilbarcoFHOToolStripMenuItem.Name = "GilbarcoFHOToolStripMenuItem"
        Me.GilbarcoFHOToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.GilbarcoFHOToolStripMenuItem.Text = "&Gilbarco FHO"
        'CustomerExportToolStripMenuItem
        Me.CustomerExportToolStripMenuItem.Name = "CustomerExportToolStripMenuItem"
        Me.CustomerExportToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.CustomerExportToolStripMenuItem.Text = "Customer Export"
        'ToolsToolStripMenuItem
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowBackgroundThreadsToolStripMenuItem, Me.InitialSynchronizationToolStripMenuItem, Me.SynchronizeSupportFilesToolStripMenuItem, Me.ToolStripMenuItem2, Me.SettingsToolStripMenuItem, Me.ToolStripMenuItem4, Me.ResetWindowPositionsToolStripMenuItem, Me.KeyGenerationToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        'ShowBackgroundThreadsToolStripMenuItem
        Me.ShowBackgroundThreadsToolStripMenuItem.Enabled = False
        Me.ShowBackgroundThreadsToolStripMenuItem.Image = My.Resources.Resources.threads_img
        Me.ShowBackgroundThreadsToolStripMenuItem.Name = "ShowBackgroundThreadsToolStripMenuItem"
        Me.ShowBackgroundThreadsToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.ShowBackgroundThreadsToolStripMenuItem.Text = "Show &Background Threads"
        'InitialSynchronizationToolStripMenuItem
        Me.InitialSynchronizationToolStripMenuItem.Image = My.Resources.Resources.connected_img
        Me.InitialSynchronizationToolStripMenuItem.Name = "InitialSynchronizationToolStripMenuItem"
        Me.InitialSynchronizationToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.InitialSynchronizationToolStripMenuItem.Text = "Synchronize &Customers && Items..."
        'SynchronizeSupportFilesToolStripMenuItem
        Me.SynchronizeSupportFilesToolStripMenuItem.Image = My.Resources.Resources.synchronize_img
        Me.SynchronizeSupportFilesToolStripMenuItem.Name = "SynchronizeSupportFilesToolStripMenuItem"
        Me.SynchronizeSupportFilesToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.SynchronizeSupportFilesToolStripMenuItem.Text = "Synchronize Support &Files..."
        'ToolStripMenuItem2
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(249, 6)
        'SettingsToolStripMenuItem
        Me.SettingsToolStripMenuItem.Image = My.Resources.Resources.settings_small_img
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.SettingsToolStripMenuItem.Text = "General &Settings..."
        'ToolStripMenuItem4
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(249, 6)
        'ResetWindowPositionsToolStripMenuItem
        Me.ResetWindowPositionsToolStripMenuItem.Image = My.Resources.Resources.scale_small_img
        Me.ResetWindowPositionsToolStripMenuItem.Name = "ResetWindowPositionsToolStripMenuItem"
        Me.ResetWindowPositionsToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.ResetWindowPositionsToolStripMenuItem.Text = "&Reset Window Positions..."
        'KeyGenerationToolStripMenuItem
        Me.KeyGenerationToolStripMenuItem.Image = My.Resources.Resources.key_img
        Me.KeyGenerationToolStripMenuItem.Name = "KeyGenerationToolStripMenuItem"
        Me.KeyGenerationToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.KeyGenerationToolStripMenuItem.Text = "Key Generation..."
        'WindowToolStripMenuItem
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        Me.WindowToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.WindowToolStripMenuItem.Text = "&Window"
        'HelpToolStripMenuItem
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.AldeRiaSOSToolStripMenuItem, Me.ToolStripMenuItem7, Me.ForceISeriesReauthenticationToolStripMenuItem, Me.UpdateTenderRetailToolStripMenuItem, Me.DownloadUpdateProgramToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        'AboutToolStripMenuItem
        Me.AboutToolStripMenuItem.Image = My.Resources.Resources.about_small_img
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AboutToolStripMenuItem.Text = "&About BelmeNia"
        'AldeRiaSOSToolStripMenuItem
        Me.AldeRiaSOSToolStripMenuItem.Image = My.Resources.Resources.doctor_img
        Me.AldeRiaSOSToolStripMenuItem.Name = "AldeRiaSOSToolStripMenuItem"
        Me.AldeRiaSOSToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AldeRiaSOSToolStripMenuItem.Text = "AldeRia &SOS..."
        'ToolStripMenuItem7
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(227, 6)
        'ForceISeriesReauthenticationToolStripMenuItem
        Me.ForceISeriesReauthenticationToolStripMenuItem.Image = My.Resources.Resources.synchronize_img
        Me.ForceISeriesReauthenticationToolStripMenuItem.Name = "ForceISeriesReauthenticationToolStripMenuItem"
        Me.ForceISeriesReauthenticationToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ForceISeriesReauthenticationToolStripMenuItem.Text = "Force iSeries Authentication..."
        'UpdateTenderRetailToolStripMenuItem
        Me.UpdateTenderRetailToolStripMenuItem.Image = My.Resources.Resources.import1
        Me.UpdateTenderRetailToolStripMenuItem.Name = "UpdateTenderRetailToolStripMenuItem"
        Me.UpdateTenderRetailToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.UpdateTenderRetailToolStripMenuItem.Text = "&Update Tender Retail"
        'DesignToolStripMenuItem
        Me.DesignToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteInvoiceToolStripMenuItem, Me.AutoMoistureWeightToolStripMenuItem, Me.BKTestToolStripMenuItem, Me.TestSuggestAppendToolStripMenuItem, Me.PrintInvoiceToolStripMenuItem, Me.ResetSettingsToolStripMenuItem})
        Me.DesignToolStripMenuItem.Name = "DesignToolStripMenuItem"
        Me.DesignToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.DesignToolStripMenuItem.Text = "Test"
        Me.DesignToolStripMenuItem.Visible = False
        'DeleteInvoiceToolStripMenuItem
        Me.DeleteInvoiceToolStripMenuItem.Name = "DeleteInvoiceToolStripMenuItem"
        Me.DeleteInvoiceToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.DeleteInvoiceToolStripMenuItem.Text = "Delete Invoice..."
        'AutoMoistureWeightToolStripMenuItem
        Me.AutoMoistureWeightToolStripMenuItem.Name = "AutoMoistureWeightToolStripMenuItem"
        Me.AutoMoistureWeightToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.AutoMoistureWeightToolStripMenuItem.Text = "Auto Moisture/Weight..."
        'BKTestToolStripMenuItem
        Me.BKTestToolStripMenuItem.Name = "BKTestToolStripMenuItem"
        Me.BKTestToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.BKTestToolStripMenuItem.Text = "BKTest"
        'TestSuggestAppendToolStripMenuItem
        Me.TestSuggestAppendToolStripMenuItem.Name = "TestSuggestAppendToolStripMenuItem"
        Me.TestSuggestAppendToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.TestSuggestAppendToolStripMenuItem.Text = "Test Suggest Append..."
        'PrintInvoiceToolStripMenuItem
        Me.PrintInvoiceToolStripMenuItem.Name = "PrintInvoiceToolStripMenuItem"
        Me.PrintInvoiceToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.PrintInvoiceToolStripMenuItem.Text = "Print Invoice..."
        'ResetSettingsToolStripMenuItem
        Me.ResetSettingsToolStripMenuItem.Name = "ResetSettingsToolStripMenuItem"
        Me.ResetSettingsToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.ResetSettingsToolStripMenuItem.Text = "Reset Settings"
        Me.ResetSettingsToolStripMenuItem.Visible = False
        'StatusStrip
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatus, Me.ToolStripUser, Me.ToolStripConnStatus})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 542)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(792, 24)
        Me.StatusStrip.TabIndex = 2
        'ToolStripStatus
        Me.ToolStripStatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatus.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripStatus.Name = "ToolStripStatus"
        Me.ToolStripStatus.Size = New System.Drawing.Size(559, 19)
        Me.ToolStripStatus.Spring = True
        Me.ToolStripStatus.Text = "Ready"
        Me.ToolStripStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ToolStripUser
        Me.ToolStripUser.AutoSize = False
        Me.ToolStripUser.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripUser.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripUser.Image = My.Resources.Resources.users_small_img
        Me.ToolStripUser.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripUser.Margin = New System.Windows.Forms.Padding(2, 3, 2, 2)
        Me.ToolStripUser.Name = "ToolStripUser"
        Me.ToolStripUser.Size = New System.Drawing.Size(105, 19)
        Me.ToolStripUser.Text = "Not Signed In"
        Me.ToolStripUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ToolStripConnStatus
        Me.ToolStripConnStatus.AutoSize = False
        Me.ToolStripConnStatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripConnStatus.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.ToolStripConnStatus.Image = My.Resources.Resources.disconnected_img
        Me.ToolStripConnStatus.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripConnStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 2)
        Me.ToolStripConnStatus.Name = "ToolStripConnStatus"
        Me.ToolStripConnStatus.Size = New System.Drawing.Size(105, 19)
        Me.ToolStripConnStatus.Text = "Disconnected"
        Me.ToolStripConnStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TimerConnCheck
        Me.TimerConnCheck.Interval = 30000
        'TimerPeriodicSync
        Me.TimerPeriodicSync.Interval = 60000
        'DownloadUpdateProgramToolStripMenuItem
        Me.DownloadUpdateProgramToolStripMenuItem.Image = My.Resources.Resources.import1
        Me.DownloadUpdateProgramToolStripMenuItem.Name = "DownloadUpdateProgramToolStripMenuItem"
        Me.DownloadUpdateProgramToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.DownloadUpdateProgramToolStripMenuItem.Text = "&Download Update Program"
        'MainForm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MainForm"
        Me.Text = "MainForm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
