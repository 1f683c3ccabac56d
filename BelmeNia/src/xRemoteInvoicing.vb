' Declares the controls and the per-form state of a Windows Forms form, as one part of a partial
' class. The control fields cover buttons, text boxes, combo boxes, labels, data-table columns and
' data-grid columns. The private fields hold account, pricing, GPS, term and invoice-progress
' values that the class's methods can share. The Imports bring component-model, networking,
' compiler-services, printing and threading types into scope for this part.
Imports System.ComponentModel
Imports System.Net.NetworkInformation
Imports System.Runtime.CompilerServices
Imports System.Drawing.Printing
Imports System.Threading

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in any part of this partial class attach to these controls' events
    ''' through Handles clauses, and Friend makes the fields reachable from anywhere in the same
    ''' assembly.
    ''' </summary>
    Friend WithEvents ButtonUpdatePercentFull As Button
    Friend WithEvents TextPfullPercent As TextBox
    Friend WithEvents Label44 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents ComboPfullTank As ComboBox
    Friend WithEvents Label42 As Label
    Friend WithEvents ButtonPFullLookup As Button
    Friend WithEvents ComboPfullAcct As ComboBox
    Friend WithEvents ButtoneCountStatus As Button
    Friend WithEvents TextTankPercentFull As TextBox
    Friend WithEvents Label45 As Label
    ''' <summary>
    ''' These are ADO.NET DataColumn objects that belong to a DataTable's schema; they are separate
    ''' from the DataGridView columns declared after them.
    ''' </summary>
    Friend WithEvents DataColumn69 As DataColumn
    Friend WithEvents DataColumn70 As DataColumn
    ''' <summary>
    ''' Grid columns describe how a DataGridView shows its cells; the type of each field fixes how
    ''' its cell is edited and drawn.
    ''' </summary>
    Friend WithEvents SeqDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ItemDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DescDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents contracttype As DataGridViewTextBoxColumn
    Friend WithEvents QtyDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents UprDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents AmtDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents ContractDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents TaxcodeDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents TaxitemDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents TaxDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents TranDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents TypeDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents PayDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DateDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DueDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents TermDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents LocDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents TankDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DriverDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents FullDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents discount As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Deposit and split are the only checkbox columns here, so their cells show a check state
    ''' instead of free text.
    ''' </summary>
    Friend WithEvents deposit As DataGridViewCheckBoxColumn
    Friend WithEvents latitude As DataGridViewTextBoxColumn
    Friend WithEvents longitude As DataGridViewTextBoxColumn
    Friend WithEvents split As DataGridViewCheckBoxColumn
    Friend WithEvents totItem As DataGridViewTextBoxColumn
    Friend WithEvents totAmount As DataGridViewTextBoxColumn
    Friend WithEvents begPercent As DataGridViewTextBoxColumn
    Friend WithEvents truck As DataGridViewTextBoxColumn

    Dim a As AccountInfo
    ''' <summary>
    ''' The account a ticket is printed and its header read for: the bill-to while one is chosen,
    ''' each split account while the tickets print.
    ''' </summary>
    Dim thisAccount As AccountInfo

    ''' <summary>
    ''' A class-level Dim is Private in Visual Basic, so these fields are visible only inside the
    ''' parts of this class.
    ''' </summary>
    Dim EMHBuffer As String

    Dim NeptuneBuffer As String

    Dim LCQtyType As String
    Dim ForceUpperCase As Boolean
    Dim SecurityLevel As Integer

    Dim invseq As Integer
    Dim billthru As Long

    Dim headerprinted As Boolean

    Dim lastLCMeter As Integer

    ''' <summary>
    ''' Long is a 64-bit integer, so this value and the other Long fields hold whole numbers only.
    ''' </summary>
    Dim lastCustomer As Long

    Dim addSurcharge As Boolean
    Dim PO As String

    Dim seq As Integer
    Dim itotal As Double

    Dim GPS As GPS

    Dim sGPS As SerialGPS
    ''' <summary>
    ''' Both names share one Dim, so both are Double and both start at 0.
    ''' </summary>
    Dim iLat, iLong As Double

    Dim tankContract As String

    Dim isPrepay As Boolean
    Dim isConsumptive As Boolean

    Dim hasPriceLevels As Boolean

    Dim pl As DataTable

    Dim bAccount As Long
    Dim bIsLoaded As Boolean
    Dim bReset As Boolean

    Dim IsTankSelect As Boolean

    Dim sAcctAction As String

    Private _prevItem As String

    Dim iTerm As Integer

    Dim sItem As String

    Dim dUPR As Double
    Dim depUPR As Double
    Dim depUPR2 As Double

    ''' <summary>
    ''' Handlers of this event receive a sender and a TabControlEventArgs, which matches the
    ''' TabControlEventHandler delegate signature.
    ''' </summary>
    Public Event Selected As TabControlEventHandler

    ''' <summary>
    ''' An unassigned Date field holds Date.MinValue, so code reading it before assignment gets that
    ''' value and not the current time.
    ''' </summary>
    Private _invoiceTimestamp As Date

    Private _usedContractRow As DataRow

    Private _lastTranType As String

    Private _callTankSeq As Integer

    Private _termSetByTank As Boolean

    ''' <summary>
    ''' Running totals in Double start at 0 and can pick up binary rounding error when fractional
    ''' amounts are added.
    ''' </summary>
    Private ttamt As Double
    Private ttqty As Double

    Private _checkNumber As Long

    Private _meterBlock As String

    Private _splitLoop As Boolean

    Private _callUPR As Double

    Private _callImporting As Boolean

    Private _driverPulled As Boolean
    ''' <summary>
    ''' Date, time and discount are stored here as Long, not Date or Double, so any fractional part
    ''' is lost when a value is assigned.
    ''' </summary>
    Private _callDate As Long
    Private _callTime As Long
    Private _callDiscount As Long

    ''' <summary>
    ''' Boolean fields start as False until code sets them.
    ''' </summary>
    Private _shiftChecked As Boolean
    Private _payTypeSet As Boolean

    Private _codMessage As String

    Private _lastTranCode As String

    Private _beginPercent As Double

    Private _callBillTo As Boolean

    ''' <summary>
    ''' An unassigned String field holds Nothing, so calling a member on it before assignment raises
    ''' a NullReferenceException.
    ''' </summary>
    Private _ccFeeItem As String

End Class
