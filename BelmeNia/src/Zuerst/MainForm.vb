' Main application window: a designer-generated partial form that keeps shared helper objects
' (error writer, encryption, settings, process log, JSON serializer) and the menu items whose
' click handlers open other forms. About is shown as a blocking dialog and disposed right away.
' Rescue is opened as a child window inside this form and stays open alongside other work.
Imports BelmeNia
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO
Imports System.Web.Script.Serialization
Imports Microsoft.Win32
Imports DataCache
Imports System.Data.SqlTypes

Namespace Global.Zuerst
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '### MainForm Variable Definitions ###
    Private BackgroundDataTransfer As DataCache.BackgroundDataTransfer
    ''' <summary>
    ''' Each helper is created once per MainForm instance when the form is constructed, so all
    ''' handlers on this form share the same instances.
    ''' </summary>
    Private Err As New Helpers.ErrorWriter
    Private Cipher As New Helpers.Encryption
    Private Settings As New Helpers.Settings
    Private ProcLog As New Helpers.ProcessLog
    Private exitCounter As Integer = 0
    Private isEnergyPC As Boolean
    Private _InvalidPassword As Boolean
    Private _registry As Microsoft.Win32.RegistryKey
    ''' <summary>
    ''' A single serializer is kept and reused rather than created for each conversion.
    ''' </summary>
    Private JSON As New JavaScriptSerializer
    Private UpdateHost As String
    Private UpdateUser As String
    Private UpdatePass As String

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these items through Handles clauses; the items stay
    ''' Nothing until InitializeComponent assigns them.
    ''' </summary>
    Friend WithEvents InvoiceCompareToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActiveLoadsPitMonitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PitChooserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GilbarcoFHOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomerExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Reports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteInvoiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoMoistureWeightToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BKTestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintInvoiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can touch controls
    ''' directly.
    ''' </summary>
    Friend WithEvents TimerPeriodicSync As System.Windows.Forms.Timer
    Friend WithEvents SettingsContainerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PalmSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContainersNeedingInspectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateTenderRetailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AldeRiaSOSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestSuggestAppendToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransctionEditReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AROpenWorkordesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaintainFrequentHaulerListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KahlerMessageBoardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloadUpdateProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' InitializeComponent must run first because it builds every control and menu item the
    ''' handlers rely on.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        'Display the about form
        Dim frm As New About
        ' ShowDialog blocks until the About form closes and returns control here.
        frm.ShowDialog()
        ' A form shown with ShowDialog is only hidden when closed, not disposed, so it is released
        ' explicitly.
        frm.Dispose()

    End Sub

    Private Sub AldeRiaRescueToolStripMenuItem_Click(sender As Object, e As EventArgs)

        'Show Rescue
        Dim frm As New Rescue()
        ' Setting MdiParent before Show opens the form inside this window, which only works if
        ' this form is an MDI container.
        frm.MdiParent = Me
        ' Show returns at once; the child is disposed when the user closes it.
        frm.Show()
    End Sub

End Class
End Namespace
