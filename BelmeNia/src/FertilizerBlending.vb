' Declares the controls of a Windows Forms form for fertilizer blending: a grid whose columns hold
' rate, gallons, weight, fertilizer code and use, blend and rollup check boxes, plus a timer,
' labels, text boxes and check boxes. Alongside them sit private fields for form state such as a
' liquid flag, acres, formula, blend type and account; WithEvents lets handlers bind to these
' controls through Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FertilizerBlending
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each grid column is kept as a field so code can reach a column directly instead of by index
    ''' or name.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_rate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_UA As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents bd_GPA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_QS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_US As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_gallons As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_use As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents bd_blend As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents bd_rollup As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents bd_weight As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bd_fertcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimerKahler As System.Windows.Forms.Timer
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TextPickNumber As System.Windows.Forms.TextBox
    Friend WithEvents CheckVRT As System.Windows.Forms.CheckBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents TextGrid As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckWholesale As System.Windows.Forms.CheckBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TextWholesaleContract As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label

    ''' <summary>
    ''' Class-level Dim fields are private to the form; numbers start at zero and Booleans at False.
    ''' </summary>
    Dim liquid As Boolean
    Dim nW As Double
    Dim nC As Double
    Dim acres As Double
    Dim ga As Analysis
    Dim bid As Integer
    Dim formula As String
    Dim showFCost As Boolean
    Dim blendtype As String
    Dim loc As Integer
    ''' <summary>
    ''' Declared without bounds, this array is Nothing until assigned, so it must be sized before
    ''' indexing.
    ''' </summary>
    Dim factors() As Double
    Dim account As AccountInfo
End Class
