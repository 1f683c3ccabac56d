' Declares the fields behind a Windows Forms window that uploads, downloads and synchronizes data,
' and wires up its construction and disposal. Two database client namespaces are imported, one for
' SQL Server and one for MySQL. The constructor only calls InitializeComponent, so the control
' fields below stay Nothing until that call runs. Before the constructor body runs, field
' initializers build the map paths and a PublicParms instance. Dispose releases the components
' container before the base form cleans up.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class iSeriesSynch
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets this class's handlers attach to these controls through Handles clauses, and
    ''' the binding follows whatever control is assigned to the field.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ButtonDone As System.Windows.Forms.Button
    Friend WithEvents GroupStatusUp As System.Windows.Forms.GroupBox
    Friend WithEvents LabelStatusUp As System.Windows.Forms.Label
    Friend WithEvents ProgressUp As System.Windows.Forms.ProgressBar
    Friend WithEvents RadioUploadAll As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonUpload As System.Windows.Forms.Button
    Friend WithEvents GroupStatusDown As System.Windows.Forms.GroupBox
    Friend WithEvents LabelStatusData As System.Windows.Forms.Label
    Friend WithEvents ProgressData As System.Windows.Forms.ProgressBar
    Friend WithEvents DateTimeUpload As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioUploadDate As System.Windows.Forms.RadioButton
    Friend WithEvents RadioUploadSince As System.Windows.Forms.RadioButton
    Friend WithEvents ErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckEnergy As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItems As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCustomers As System.Windows.Forms.CheckBox
    Friend WithEvents CheckGeneral As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAll As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonDownloadData As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TextDriver As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonDownloadDeliveries As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelDeliveries As System.Windows.Forms.Label
    Friend WithEvents ProgressDeliveries As System.Windows.Forms.ProgressBar
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents DateTimeDelivery As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioDeliverySince As System.Windows.Forms.RadioButton
    Friend WithEvents RadioDeliveryAll As System.Windows.Forms.RadioButton
    Friend WithEvents CheckClearDeliveries As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAllDrivers As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckContracts As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonViewHistory As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextTickStat As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextTankStat As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboiSeries As Windows.Forms.ComboBox
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents CheckFuelCalls As Windows.Forms.CheckBox
    Friend WithEvents TextCallStat As Windows.Forms.TextBox
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents TextApplStat As Windows.Forms.TextBox
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents TextSettings As Windows.Forms.TextBox
    Friend WithEvents Label10 As Windows.Forms.Label
    Friend WithEvents CheckGetSettings As Windows.Forms.CheckBox
    Friend WithEvents ButtonEOD As Windows.Forms.Button
    Friend WithEvents ButtonTest As Windows.Forms.Button
    Friend WithEvents ButtonImportVertrax As Windows.Forms.Button
    Friend WithEvents TextEOD As Windows.Forms.TextBox
    Friend WithEvents Label9 As Windows.Forms.Label

    ''' <summary>
    ''' These fields start at Nothing or False until code assigns them.
    ''' </summary>
    Private conn As String
    Private colib As String
    Private pcset As Boolean
    ''' <summary>
    ''' Built once from the application's install folder, so with a folder of C:\App this becomes
    ''' C:\App\maps\map.pdf.
    ''' </summary>
    Private maplink As String = String.Format("{0}\maps\map.pdf", My.Application.Info.DirectoryPath)
    ''' <summary>
    ''' Same base folder as maplink, with a trailing backslash so a file name can be appended
    ''' directly.
    ''' </summary>
    Private mappath As String = String.Format("{0}\maps\", My.Application.Info.DirectoryPath)
    ''' <summary>
    ''' The leading space keeps a separator when this DB2 read-only clause is concatenated after
    ''' other SQL text.
    ''' </summary>
    Private fetch As String = " FOR FETCH ONLY"
    Private forceSynch As Boolean
    Private forceSynchComplete As Boolean
    Private _canClose As Boolean
    ''' <summary>
    ''' Each form instance creates its own PublicParms when it is constructed.
    ''' </summary>
    Dim sp As New PublicParms
    Private _autoSynchVertrax As Boolean
    Private _skyBitz As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call, so the components container is
        ' released only then; it can be Nothing if no components were ever added.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Always called, whatever the value of disposing, so the base form can release its own
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
