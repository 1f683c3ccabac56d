<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Deliveries
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any code in this assembly reach these controls and lets methods in
    ''' any part of this partial class handle their events with Handles clauses. Assigning a new
    ''' object to one of these fields moves those handlers onto the new object.
    ''' </summary>
    Friend WithEvents Label17 As Label
    Friend WithEvents ButtonClearDate As Button
    ''' <summary>
    ''' The fc_ fields are the grid's columns. Each shows its cells as text boxes, except fc_leak,
    ''' fc_runout and fc_modified, which are check box columns.
    ''' </summary>
    Friend WithEvents fc_date As DataGridViewTextBoxColumn
    Friend WithEvents fc_discount As DataGridViewTextBoxColumn
    Friend WithEvents fc_callID As DataGridViewTextBoxColumn
    Friend WithEvents fc_name As DataGridViewTextBoxColumn
    Friend WithEvents fc_contact As DataGridViewTextBoxColumn
    Friend WithEvents fc_billTo As DataGridViewTextBoxColumn
    Friend WithEvents fc_address1 As DataGridViewTextBoxColumn
    Friend WithEvents fc_city As DataGridViewTextBoxColumn
    Friend WithEvents fc_state As DataGridViewTextBoxColumn
    Friend WithEvents fc_township As DataGridViewTextBoxColumn
    Friend WithEvents fc_account As DataGridViewTextBoxColumn
    Friend WithEvents fc_cod As DataGridViewTextBoxColumn
    Friend WithEvents fc_balance As DataGridViewTextBoxColumn
    Friend WithEvents fc_fill As DataGridViewTextBoxColumn
    Friend WithEvents fc_type As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike the text box columns around it, this column and fc_runout show each cell as a check
    ''' box, so their cell values are check states rather than typed text.
    ''' </summary>
    Friend WithEvents fc_leak As DataGridViewCheckBoxColumn
    Friend WithEvents fc_runout As DataGridViewCheckBoxColumn
    Friend WithEvents fc_tankdesc As DataGridViewTextBoxColumn
    Friend WithEvents fc_tank As DataGridViewTextBoxColumn
    Friend WithEvents fc_driver As DataGridViewTextBoxColumn
    Friend WithEvents fc_route As DataGridViewTextBoxColumn
    Friend WithEvents fc_routeSeq As DataGridViewTextBoxColumn
    Friend WithEvents fc_nxdd As DataGridViewTextBoxColumn
    Friend WithEvents fc_cdate As DataGridViewTextBoxColumn
    Friend WithEvents fc_pfull As DataGridViewTextBoxColumn
    Friend WithEvents fc_percentfull As DataGridViewTextBoxColumn
    Friend WithEvents fc_quantity As DataGridViewTextBoxColumn
    Friend WithEvents fc_scheduled As DataGridViewTextBoxColumn
    Friend WithEvents fc_sseq As DataGridViewTextBoxColumn
    Friend WithEvents fc_struck As DataGridViewTextBoxColumn
    Friend WithEvents fc_sdate As DataGridViewTextBoxColumn
    ''' <summary>
    ''' fc_modified is the third check box column, set apart from the text columns declared around
    ''' it.
    ''' </summary>
    Friend WithEvents fc_modified As DataGridViewCheckBoxColumn
    Friend WithEvents fc_lat As DataGridViewTextBoxColumn
    Friend WithEvents fc_long As DataGridViewTextBoxColumn
    Friend WithEvents fc_date2 As DataGridViewTextBoxColumn
    Friend WithEvents fc_time As DataGridViewTextBoxColumn
    Friend WithEvents fc_delivery As DataGridViewTextBoxColumn
    Friend WithEvents fc_ocomment1 As DataGridViewTextBoxColumn
    Friend WithEvents fc_prtp As DataGridViewTextBoxColumn
    Friend WithEvents fc_ptyp As DataGridViewTextBoxColumn
    Friend WithEvents fc_contract As DataGridViewTextBoxColumn
    Friend WithEvents fc_lastfill As DataGridViewTextBoxColumn
    Friend WithEvents fc_item1 As DataGridViewTextBoxColumn
    Friend WithEvents fc_bigComment As DataGridViewTextBoxColumn
    Friend WithEvents fc_overrideCOD As DataGridViewTextBoxColumn
    Friend WithEvents fc_newCall As DataGridViewTextBoxColumn
    Friend WithEvents fc_upr As DataGridViewTextBoxColumn
    Friend WithEvents fc_lastDeliberyDate As DataGridViewTextBoxColumn
    Friend WithEvents fc_paytype As DataGridViewTextBoxColumn
    Friend WithEvents fc_poNumber As DataGridViewTextBoxColumn
    Friend WithEvents fc_tankSize As DataGridViewTextBoxColumn
    Friend WithEvents fc_fixedDays As DataGridViewTextBoxColumn
    Friend WithEvents fc_kfact As DataGridViewTextBoxColumn
    Friend WithEvents fc_tankGroup As DataGridViewTextBoxColumn
    Friend WithEvents fc_invoiceNumber As DataGridViewTextBoxColumn
    Friend WithEvents fc_billToOnFly As DataGridViewTextBoxColumn

    ''' <summary>
    ''' These fields start at their type defaults: Booleans False, numbers zero, strings Nothing and
    ''' both colors Color.Empty. Code that reads them before assigning them gets those values. Long
    ''' is 64-bit, so account and tank numbers above the Int32 range still fit.
    ''' </summary>
    Private acct As Long, tank As Long
    ''' <summary>
    ''' Double keeps fractional gallon amounts, but in binary floating point. A value such as 0.1 is
    ''' not stored exactly, so an equality test on summed amounts can fail even when the decimal
    ''' figures agree.
    ''' </summary>
    Private gallons As Double, item As String
    Private bIsLoading As Boolean
    Private _currentSort As String
    Private _bLoaded As Boolean
    ''' <summary>
    ''' DataGridView row indexes are Integer. Storing one here is a widening conversion, but using
    ''' _prevRow as an index narrows it back, and under Option Strict On that needs an explicit
    ''' conversion such as CInt.
    ''' </summary>
    Private _prevRow As Long
    ''' <summary>
    ''' upr is a Double too, so the same rounding caveat as gallons applies to it.
    ''' </summary>
    Private upr As Double
    ''' <summary>
    ''' Call date, time and discount are held as whole numbers, not Date or Decimal values, so date
    ''' arithmetic or money math must convert them first.
    ''' </summary>
    Private _callDate As Long
    Private _callTime As Long
    ''' <summary>
    ''' As a whole number, _callDiscount drops any fraction. CLng rounds halves to the even
    ''' neighbour, so 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Private _callDiscount As Long
    Private _payType As String
    Private _showALL As Boolean
    Private _poNumber As String
    Private _callID As String

    Private _callBillTo As Boolean
    ''' <summary>
    ''' _billtoAcct has the same Long type as acct, so the two can be compared or assigned to each
    ''' other without any conversion.
    ''' </summary>
    Private _billtoAcct As Long

End Class
