' Declares the fields of a designer-generated Windows Forms form. It includes a products grid with
' typed columns, and text and combo boxes for adding an item by quantity, rate, unit and stage. It
' also has price-level controls, price labels, and a unit_master binding source with its table
' adapter. Private fields hold per-form numbers, flags and strings. Controls are Friend
' WithEvents, so handlers written with Handles clauses attach to them automatically.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FarmPlanning
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Standalone DataColumn fields are WithEvents like the controls, and each stays Nothing until
    ''' code assigns it.
    ''' </summary>
    Friend WithEvents DataColumn12 As System.Data.DataColumn

    Friend WithEvents DataColumn13 As System.Data.DataColumn

    Friend WithEvents DataColumn14 As System.Data.DataColumn

    Friend WithEvents DataColumn15 As System.Data.DataColumn

    Friend WithEvents DataColumn16 As System.Data.DataColumn

    Friend WithEvents DataColumn17 As System.Data.DataColumn

    Friend WithEvents DataColumn18 As System.Data.DataColumn

    Friend WithEvents DataColumn19 As System.Data.DataColumn

    Friend WithEvents DataColumn20 As System.Data.DataColumn

    Friend WithEvents DataColumn21 As System.Data.DataColumn

    Friend WithEvents DataColumn22 As System.Data.DataColumn
    Friend WithEvents LabelQtyUOM As System.Windows.Forms.Label
    Friend WithEvents ComboRateUOM As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonDeleteItem As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextQuantity and TextRate hold text, so any use of them as numbers needs a parse that can
    ''' fail on empty or non-numeric input.
    ''' </summary>
    Friend WithEvents TextQuantity As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ButtonAddItem As System.Windows.Forms.Button
    Friend WithEvents TextRate As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ComboAddItem As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridProducts As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonClearPriceLevel As System.Windows.Forms.Button
    Friend WithEvents ComboPriceLevel As System.Windows.Forms.ComboBox
    Friend WithEvents LabelPricePerBushel As System.Windows.Forms.Label
    Friend WithEvents LabelPricePerAcre As System.Windows.Forms.Label
    Friend WithEvents LabelTotalPrice As System.Windows.Forms.Label
    ''' <summary>
    ''' The BindingSource sits between bound controls and the data that Unit_masterTableAdapter
    ''' fills. The adapter type lives in the BelmeNia.dataTableAdapters namespace generated for a
    ''' typed dataset.
    ''' </summary>
    Friend WithEvents Unit_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Unit_masterTableAdapter As BelmeNia.dataTableAdapters.unit_masterTableAdapter
    Friend WithEvents DataColumn23 As System.Data.DataColumn
    Friend WithEvents ComboItemStage As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents DataColumn24 As System.Data.DataColumn

    Friend WithEvents bd_seq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_order As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_rate As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' bd_UA and bd_stage are combo box columns, so a cell value that is not among the column's
    ''' items raises the grid's DataError event.
    ''' </summary>
    Friend WithEvents bd_UA As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents bd_QS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_US As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' bd_use and bd_starter are check box columns whose cells carry Boolean values.
    ''' </summary>
    Friend WithEvents bd_use As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents bd_price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_starter As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents bd_stage As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents bd_fertcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_weight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComboLD As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' acct and pid are Long while bid and loc are Integer, so copying a Long into them can
    ''' overflow.
    ''' </summary>
    Private acct As Long
    Private pid As Long
    Private OM As Double
    Private liquid As Boolean
    ''' <summary>
    ''' In VB.NET one As clause types every name in the list, so nW, nC, acres and bushel are all
    ''' Double and start at 0.
    ''' </summary>
    Private nW, nC, acres, bushel As Double
    Private ga As Analysis
    Private bid As Integer
    Private formula As String
    Private blendtype As String
    Private loc As Integer
    ''' <summary>
    ''' factors has no bounds, so it is Nothing until an array is assigned or ReDim sizes it.
    ''' </summary>
    Private factors() As Double
    Private a As AccountInfo
End Class
