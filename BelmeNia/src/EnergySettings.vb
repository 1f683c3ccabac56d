<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EnergySettings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly, not only from this
    ''' form. WithEvents lets methods subscribe to their events through Handles clauses, and when a
    ''' field is reassigned, those handlers are detached from the old control and attached to the
    ''' new one.
    ''' </summary>
    Friend WithEvents TextFilterGroups As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents CheckFilterMap As System.Windows.Forms.CheckBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TextBox exposes its content as a String through Text, and nothing in this declaration
    ''' checks that the content is a well-formed address.
    ''' </summary>
    Friend WithEvents TextEmailFromAddress As System.Windows.Forms.TextBox
    Friend WithEvents CheckPassGallons As System.Windows.Forms.CheckBox
    Friend WithEvents CheckUseContractPrice As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSplitTankDesc As System.Windows.Forms.CheckBox
    Friend WithEvents CheckItemFromTank As System.Windows.Forms.CheckBox
    Friend WithEvents CheckDispatchDays As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This field and CheckDispatchDays are paired only by name, since no declaration here links
    ''' them. The box holds text, so any day count must be parsed wherever it is read, and empty
    ''' input parses to no number.
    ''' </summary>
    Friend WithEvents TextDispatchDays As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Declaring a Button field adds no behaviour. What a click does depends entirely on a handler
    ''' bound through WithEvents.
    ''' </summary>
    Friend WithEvents ButtonSelectPrinter As System.Windows.Forms.Button
    Friend WithEvents CheckTransferItems As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonEODReporting As System.Windows.Forms.Button
    Friend WithEvents CheckSkipTransfer As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSplitsMessage As System.Windows.Forms.CheckBox
    Friend WithEvents CheckHideTankOverride As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLockTaxes As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOpenTankDeliveryDoc As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSplitTaxOnTax As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonFavorite As System.Windows.Forms.Button
    Friend WithEvents CheckitemDescOnContracts As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOverLimit As System.Windows.Forms.CheckBox
    Friend WithEvents CheckVertraxInvoices As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonVertraxInvoicing As System.Windows.Forms.Button
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TextEODSubject As System.Windows.Forms.TextBox
    Friend WithEvents CheckEmailEOD As System.Windows.Forms.CheckBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextEODSubject and this field are both free text with no length or format limit set here.
    ''' </summary>
    Friend WithEvents TextEODEmailTo As System.Windows.Forms.TextBox
    Friend WithEvents CheckFastDI As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSniffTest As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBeginingPercent As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMoneyDownNoTerm As System.Windows.Forms.CheckBox
    Friend WithEvents CheckHideDelivered As System.Windows.Forms.CheckBox
    Friend WithEvents CheckTruckInInvoiceDetail As System.Windows.Forms.CheckBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TextInspectionReportsEmail As System.Windows.Forms.TextBox
    Friend WithEvents ButtonTestEmail As System.Windows.Forms.Button
    Friend WithEvents CheckEmailCustomerOnUpload As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A GroupBox is a container, so any control placed in its Controls collection moves, shows and
    ''' hides along with it.
    ''' </summary>
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The threshold and amount boxes return Strings, so they must be converted before any numeric
    ''' comparison. For example, Decimal.Parse on an empty Text throws a FormatException rather than
    ''' giving 0.
    ''' </summary>
    Friend WithEvents TextDeliveryFeeThreshold As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TextDeliveryFeeItem As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TextDeliveryFeeAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents ButtonDeliveryFee As System.Windows.Forms.Button
    ''' <summary>
    ''' Like every control field declared here, this one stays Nothing until assigned, and reading
    ''' its members before then throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents CheckDeliveryFeePrompt As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Dim at class level declares a Private field, so only this class can read or set it. A
    ''' Boolean field starts as False until code assigns it.
    ''' </summary>
    Dim bIsLoading As Boolean
    ''' <summary>
    ''' Public so code outside the form can set it before or after the form is shown. An Int32 field
    ''' that is never assigned stays 0.
    ''' </summary>
    Public parentXposition As Int32
    ''' <summary>
    ''' Like parentXposition, this is Public and stays 0 unless some code assigns it.
    ''' </summary>
    Public parentYposition As Int32

End Class
