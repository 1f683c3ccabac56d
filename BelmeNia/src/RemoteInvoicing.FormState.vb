' Declares this form's shared state, which is two Rs232 instances, boolean flags starting False,
' and a company_info adapter and table created with each form, and it releases designer components
' on disposal.
Partial Public Class RemoteInvoicing
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim EMH As New Rs232
    Dim Neptune As New Rs232

    Dim POReq As Boolean = False
    Dim isPrinting As Boolean = False
    Dim isDateChange As Boolean = False
    Dim gpsOpen As Boolean = False
    Dim PriceLevelOverride As Boolean = False
    Dim HasBillTo As Boolean = False
    Dim bMoneyDown As Boolean = False
    Dim depchg As Boolean = False
    Dim daCI As New dataTableAdapters.company_infoTableAdapter
    Dim dtCI As New data.company_infoDataTable
    Dim isSplitInvoice As Boolean = False
    Dim bSplitsRemain As Boolean = False
    Dim _ItemAdd As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first so the designer controls exist before anything else
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when Dispose is explicit and the designer container
        ' was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed in every case.
        MyBase.Dispose(disposing)
    End Sub

End Class
