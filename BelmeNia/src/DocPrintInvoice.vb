''' <summary>
''' Holds the drawing resources and per-invoice state for printing an invoice: Courier New fonts in
''' four sizes, regular and bold, three StringFormat objects, address lines for company, bill-to and
''' ship-to, invoice identifiers and dates, money totals, print flags, and two DataTables for detail
''' rows.
''' </summary>
Public Class DocPrintInvoice
    ''' <summary>
    ''' Courier New is fixed-width, so every character at a given size has the same width.
    ''' </summary>
    Private fontCN06R As New Font("Courier New", 6, FontStyle.Regular)
    Private fontCN06B As New Font("Courier New", 6, FontStyle.Bold)
    Private fontCN08R As New Font("Courier New", 8, FontStyle.Regular)
    Private fontCN08B As New Font("Courier New", 8, FontStyle.Bold)
    Private fontCN10R As New Font("Courier New", 10, FontStyle.Regular)
    Private fontCN10B As New Font("Courier New", 10, FontStyle.Bold)
    Private fontCN12R As New Font("Courier New", 12, FontStyle.Regular)
    Private fontCN12B As New Font("Courier New", 12, FontStyle.Bold)
    ''' <summary>
    ''' A new StringFormat starts with Near alignment, so these behave alike until their Alignment
    ''' is set.
    ''' </summary>
    Private justifyL As New StringFormat
    Private justifyR As New StringFormat
    Private justifyC As New StringFormat
    ''' <summary>
    ''' Starts as Nothing rather than an empty string, so any reader must allow for Nothing.
    ''' </summary>
    Private logo As String = Nothing
    Private coAddress1 As String
    Private coAddress2 As String
    Private coAddress3 As String
    Private coAddress4 As String
    Private billAddress1 As String
    Private billAddress2 As String
    Private billAddress3 As String
    Private billAddress4 As String
    Private shipName As String
    Private shipAddress1 As String
    Private shipAddress2 As String
    Private shipAddress3 As String
    Private shipAddress4 As String
    Private account As Long = 0
    Private invoice As Long = 0
    ''' <summary>
    ''' DateTime fields without an initializer hold DateTime.MinValue until assigned.
    ''' </summary>
    Private invoiceDate As DateTime
    Private dueDate As DateTime
    Private location As Long
    Private salesman As Integer = 0
    Private salesmanName As String = ""
    Private trancode As Integer
    Private trancodeDesc As String = ""
    Private termcode As Integer
    Private termcodeDesc As String = ""
    ''' <summary>
    ''' Money totals are Double and start at zero.
    ''' </summary>
    Private totalDueGross As Double = 0
    Private totalDueNet As Double = 0
    Private totalPrepay As Double = 0
    Private totalDiscount As Double = 0
    Private totalTax As Double = 0
    Private immedDiscount As Boolean = False
    Private discountDate As DateTime
    Private batch As Long = 0
    Private PO As String = Nothing
    Private pestLicense As String = Nothing
    Private pestLicenseExpDt As DateTime
    Private customerRestriction As String = Nothing
    Private contractNumber As Integer = 0
    Private discMessage As String = Nothing
    Private discDateMessage As String = Nothing
    Private checkNumber As String = Nothing
    Private isRestricted As Boolean = False
    Private isPrepay As Boolean = False
    Private printNetTotals As Boolean = True
    Private checkPrinted As Boolean = False
    Private hasDiscounts As Boolean = False
    ''' <summary>
    ''' Even without initializers, Double fields start at 0 and Boolean fields at False.
    ''' </summary>
    Private totalQty As Double
    Private customerCOD As String
    Private hasShipTo As Boolean
    Private isLoadingSlip As Boolean
    Private isInvTransfer As Boolean
    Private invAmount As Double
    Private hasSrecords As Boolean
    ''' <summary>
    ''' Both tables are created empty, with no columns, along with each instance.
    ''' </summary>
    Private dtInvoiceDetail As New DataTable
    Private dtTermsDetail As New DataTable
End Class
