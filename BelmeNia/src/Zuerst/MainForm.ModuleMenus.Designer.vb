Imports BelmeNia
Namespace Global.Zuerst
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ResendTicketsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContainerTrackingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContainersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgronomyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlendingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InterfaceMonitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BlenderInterfacesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FarmFieldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As ToolStripSeparator
    Friend WithEvents RestartPOSTicketTransferToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InterfacesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PalmToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PassportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CustomerMaintenanceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportCustomersToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PalmCustMaintenanceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ResetWindowPositionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents IPDisplaysSetupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As ToolStripSeparator
    Friend WithEvents RFIDUserDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ScaleInterfaceSettingsToolStripMenuItem02 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As ToolStripSeparator
    Friend WithEvents EnergyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BrowseWorkOrdersToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TankMaintenanceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FuelDispatchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ResetInvoiceKeyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeliveryInvoicingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SeedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SeedOrdersToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SettingsSeedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnergySettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnergyHotKeyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnergyResendTicketToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents EnergyRestartTransferToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents EnergyCISettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportDataToolStripMenuItem As ToolStripMenuItem
End Class
End Namespace
