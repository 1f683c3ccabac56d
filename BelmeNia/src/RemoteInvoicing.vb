' Declares the fields of a Windows Forms invoicing form, generated by the designer. They cover
' grid columns for invoice line data, a serial port with a timer and buttons for taking gallon
' readings, and text boxes for the account and for peak and non-peak day counts. There is also a
' background worker and a DataTable with its columns. Private fields hold per-invoice and
' per-account state, and the form exposes a public Selected event.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class RemoteInvoicing
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These column fields are declared WithEvents so handler methods can attach through Handles
    ''' clauses. Assigning a different column object to one of these fields moves those handlers to
    ''' the new object.
    ''' </summary>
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
    ''' A check-box column holds a Boolean cell value. An unset cell can hold Nothing or DBNull
    ''' rather than False.
    ''' </summary>
    Friend WithEvents deposit As DataGridViewCheckBoxColumn
    Friend WithEvents latitude As DataGridViewTextBoxColumn
    Friend WithEvents longitude As DataGridViewTextBoxColumn
    Friend WithEvents split As DataGridViewCheckBoxColumn
    Friend WithEvents totItem As DataGridViewTextBoxColumn
    Friend WithEvents totAmount As DataGridViewTextBoxColumn
    Friend WithEvents CheckBill2 As CheckBox
    Friend WithEvents Account_masterBindingSource1 As BindingSource
    Friend WithEvents DataColumn47 As DataColumn
    Friend WithEvents DataColumn49 As DataColumn
    Friend WithEvents DataColumn48 As DataColumn
    ''' <summary>
    ''' SerialPort raises DataReceived on a secondary thread, so any handler that updates this
    ''' form's controls has to marshal the call back to the UI thread.
    ''' </summary>
    Friend WithEvents SerialPort As System.IO.Ports.SerialPort
    Friend WithEvents NeptuneTimer As Timer
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents ButtonStartNeptune As Button
    Friend WithEvents ButtonNeptuneUseGallons As Button
    Friend WithEvents Label37 As Label
    Friend WithEvents TextNeptuneGallons As TextBox
    Friend WithEvents DataColumn50 As DataColumn
    Friend WithEvents TextAccount As TextBox
    Friend WithEvents TextNonPeakDays As TextBox
    Friend WithEvents Label39 As Label
    Friend WithEvents TextPeakDays As TextBox
    Friend WithEvents Label38 As Label
    ''' <summary>
    ''' BackgroundWorker runs DoWork on a thread-pool thread. When it is started from the UI thread,
    ''' its ProgressChanged and RunWorkerCompleted events come back on that thread.
    ''' </summary>
    Friend WithEvents BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents DataTable1 As DataTable
    Friend WithEvents DataColumn51 As DataColumn

    ''' <summary>
    ''' The fields below start at their type defaults until code assigns them: False for the Boolean
    ''' flags, zero for the numbers, and Nothing for the strings and objects.
    ''' </summary>
    Private a As AccountInfo
    Private EMHBuffer As String
    Private NeptuneBuffer As String
    Private LCQtyType As String
    Private ForceUpperCase As Boolean
    Private SecurityLevel As Integer
    Private invseq As Integer
    Private billthru As Long
    Private headerprinted As Boolean
    Private lastLCMeter As Integer
    Private lastCustomer As Long
    Private addSurcharge As Boolean
    Private PO As String
    Private seq As Integer
    Private itotal As Double
    Private GPS As GPS
    Private iLat As Double
    Private iLong As Double
    Private tankContract As String
    Private isPrepay As Boolean
    Private isConsumptive As Boolean
    Private hasPriceLevels As Boolean
    Private pl As DataTable
    Private bAccount As Long
    Private bIsLoaded As Boolean
    Private bReset As Boolean
    Private IsTankSelect As Boolean
    Private sAcctAction As String
    Private iTerm As Integer
    Private sItem As String
    Private dUPR As Double
    Private depUPR As Double
    Private depUPR2 As Double
    Public Event Selected As TabControlEventHandler
    ''' <summary>
    ''' Until it is assigned, this holds Date.MinValue (January 1 of year 1), so reading it early
    ''' gives that value rather than the current time.
    ''' </summary>
    Private _invoiceTimestamp As Date

End Class
