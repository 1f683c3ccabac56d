' Holds the per-instance state of the xRemoteInvoicing form: two Rs232 objects, many Boolean
' flags, a few counters and strings, and data objects for company info and account master rows,
' all created with each new form. The constructor only builds the designer controls, and Dispose
' frees the designer's component container before the base form cleans up.
Imports LineControls
Imports System.Data.SqlClient
Imports BelmeNia.ClassLibrary
Imports BelmeNia.data
Imports MySql.Data.MySqlClient
Imports MTGCComboBox
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.Xml.Xsl
Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Dim EMH As New Rs232
    ''' <summary>
    ''' Each form gets its own pair of Rs232 objects, created by the field initializers before
    ''' InitializeComponent runs in the constructor.
    ''' </summary>
    Dim Neptune As New Rs232
    Dim POReq As Boolean = FALSE
    Dim isPrinting As Boolean = False
    Dim isDateChange As Boolean = False
    Dim gpsOpen As Boolean = False
    Dim PriceLevelOverride As Boolean = False
    Dim HasBillTo As Boolean = False
    Dim bMoneyDown As Boolean = False
    Dim depchg As Boolean = False
    ''' <summary>
    ''' The adapter and table start unconnected; dtCI holds no rows until something fills it.
    ''' </summary>
    Dim daCI As New dataTableAdapters.company_infoTableAdapter
    Dim dtCI As New data.company_infoDataTable
    Dim isSplitInvoice As Boolean = False
    Dim bSplitsRemain As Boolean = False
    Dim _ItemAdd As Boolean = False
    Dim dt2 As New data.account_masterDataTable

#Region "Properties"
    ''' <summary>
    ''' Every flag here starts False, the Long fields at 0 and the strings empty.
    ''' </summary>
    Dim _roaMode As Boolean = False
    Dim _tankIsBudget As Boolean = False
    Dim _overrideTranChange As Boolean = False
    Dim _contractAcct As Long = 0
    Dim _budgetOverride As Boolean = False
    Dim _startEcountClicked As Boolean = False
    Dim _billToSet As Boolean = False
    Dim _budgetToOverride As Boolean = False
    Dim _itemChange As Boolean = False
    Dim _tankAutoSet As Boolean = False
    Dim _itemAutoSet As Boolean = False
    Dim _isRunOut As Boolean = False
    Dim _overrideCOD As Boolean = False
    Dim _eCountStarted As Boolean = False
    Dim _meteredProduct As Boolean = False
    Dim _callID As String = ""
    Dim _importPending As Boolean = False
    Dim newComms As Boolean = False
    Dim _leakTestRequired As Boolean = False
    Dim _contractMessageShown As Boolean = False
    Dim _splitsmsgshown As Boolean = False
    Dim _lastItemHasTank As Boolean = False
    Dim _callDiscountSet As Boolean = False
    Dim _callBillToSet As Boolean = False
    Dim _tankPONumber As String = ""
    Dim _tankPOSet As Boolean = False
    Dim _tankDisc As Long = 0
    Dim _tankDiscSet As Boolean = False
    Dim _isTransfer As Boolean = False
    Dim _foundPPContract As Boolean = False
    Dim _prevInv As Long = 0
    Dim _invoiceUpdated As Boolean = False
    Dim _deliveryFeeAdded As Boolean = False
    Dim _driverCancelledDeliveryFee As Boolean = False
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Nothing check avoids an exception when the designer built no component container;
        ' when disposing is False, only the base class cleans up.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
