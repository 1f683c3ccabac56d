' Declares the controls, data components and form-level state of a Windows Forms form. The
' Designer attribute and Partial keyword let this declaration merge with the rest of the class.
' The members include two timers, menu items, loose DataColumn objects, three typed table
' adapters, a group box of text boxes with a combo box, and many DataGridView column objects. The
' private fields below them hold values shared by all of the form's methods for the life of one
' form instance.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class BlendingDispatch
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach to these timers' events through
    ''' Handles clauses. Assigning a new Timer to the field moves those handlers to the new object,
    ''' and setting it to Nothing detaches them.
    ''' </summary>
    Friend WithEvents TimerRenlaza As System.Windows.Forms.Timer
    Friend WithEvents FieldThumbnailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FullSizeMapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerFenrorio As System.Windows.Forms.Timer
    Friend WithEvents DataColumn37 As System.Data.DataColumn
    Friend WithEvents DataColumn38 As System.Data.DataColumn
    Friend WithEvents DataColumn39 As System.Data.DataColumn
    Friend WithEvents DataColumn40 As System.Data.DataColumn
    Friend WithEvents DataColumn41 As System.Data.DataColumn
    ''' <summary>
    ''' Typed adapters from the project's generated dataset namespace. Any filling of tables from
    ''' the database or saving back to it goes through the Fill and Update methods these classes
    ''' expose.
    ''' </summary>
    Friend WithEvents Cod_codesTableAdapter As BelmeNia.dataTableAdapters.cod_codesTableAdapter
    Friend WithEvents GroupAccountInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextTotalPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextAccountBalance As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextCreditLimit As System.Windows.Forms.TextBox
    Friend WithEvents TextMessage As System.Windows.Forms.TextBox
    Friend WithEvents DataColumn42 As System.Data.DataColumn
    ''' <summary>
    ''' Column objects for a DataGridView. Most are text box columns, so their cells take free text
    ''' edits.
    ''' </summary>
    Friend WithEvents BdseqDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BddescDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BdqtyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_amt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BduomDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SchedulePrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBlendType As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DataColumn43 As System.Data.DataColumn
    Friend WithEvents DataColumn44 As System.Data.DataColumn
    Friend WithEvents bd_account As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_origin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_order As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_farm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_field As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_county As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_township As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_section As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_grid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_acre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_crop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_form As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_lbs As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_n As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_p As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_K As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_scheduled As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_loc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_seq As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' bd_changed is a check box column, so its cells show a box and hold a Boolean-style value
    ''' rather than text.
    ''' </summary>
    Friend WithEvents bd_changed As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents bd_status As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' bd_operator and bd_machine are combo box columns, so their cells pick from a list supplied
    ''' through the column's Items or DataSource instead of taking typed text.
    ''' </summary>
    Friend WithEvents bd_operator As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents bd_machine As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents bd_tender As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_batches As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_comment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_cod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_codlevel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_balance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_limit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Farm_masterTableAdapter As BelmeNia.dataTableAdapters.farm_masterTableAdapter
    Friend WithEvents Field_masterTableAdapter As BelmeNia.dataTableAdapters.field_masterTableAdapter

    ''' <summary>
    ''' Created along with each form instance, so dtLC is never Nothing while the form exists. It
    ''' has no columns or rows until code adds them or fills it.
    ''' </summary>
    Dim dtLC As New DataTable
    ''' <summary>
    ''' Dim at class level makes these fields Private. Until they are assigned, Booleans start
    ''' False, Integer and Long start at 0, and Strings start as Nothing rather than an empty
    ''' string.
    ''' </summary>
    Dim choose As Boolean
    Dim iLoc As Integer
    Dim lAcct As Long
    Dim lBlend As Long
    Dim lOperator As Long '5/23/17
    ''' <summary>
    ''' lMachine is a String although lOperator beside it is a Long. Code that copies or compares
    ''' the two must convert between the types.
    ''' </summary>
    Dim lMachine As String '5/23/17
    Dim sTender As String '5/26/17
    Dim tnImage As String
    Dim fsImage As String

    ''' <summary>
    ''' loaded starts False for every new instance of the form and changes only when code in the
    ''' class sets it.
    ''' </summary>
    Dim loaded As Boolean
End Class
