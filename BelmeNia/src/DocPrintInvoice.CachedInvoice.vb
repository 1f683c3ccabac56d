''' <summary>
''' Prints a counter invoice, or its payment receipt, read from the data cache (LSD): one copy on a
''' page, two copies on one page, or a receipt on the thermal printer. Each print shows the
''' company's address, the kind of ticket, the invoice number and date, and the customer.
''' </summary>
Partial Public Class DocPrintInvoice

    Private title As String = "INVOICE"

    ''' <summary>
    ''' Reads the invoice with this key, or the payment when payment is set. A loading slip or a
    ''' transfer is titled as such. The layout and copy arguments are chosen again by the print
    ''' called, so they are not kept.
    ''' </summary>
    Public Sub New(key As Long, payment As Boolean, loadingSlip As Boolean, twoUp As Boolean, thermal As Boolean, transfer As Boolean, copies As Integer)
        isLoadingSlip = loadingSlip
        isInvTransfer = transfer
        If payment Then
            Dim dt As New DataCache.LSD.payment_masterDataTable
            Using ta As New DataCache.LSDTableAdapters.payment_masterTableAdapter
                ta.Fill_Invoice_Account(dt, key)
            End Using
            Dim row As DataCache.LSD.payment_masterRow = dt.Rows(0)
            account = row.pm_account
            invoice = row.pm_invoice
            invoiceDate = row.pm_invdate
            title = "PAYMENT RECEIPT"
        Else
            Dim dt As New DataCache.LSD.transaction_masterDataTable
            Using ta As New DataCache.LSDTableAdapters.transaction_masterTableAdapter
                ta.Fill_Invoice_Account(dt, key)
            End Using
            Dim row As DataCache.LSD.transaction_masterRow = dt.Rows(0)
            account = row.tm_account
            invoice = row.tm_invoice
            invoiceDate = row.tm_invdate
        End If
        If isLoadingSlip Then title = "LOADING SLIP"
        If isInvTransfer Then title = "TRANSFER"
        Dim customers As New DataCache.LSD.customer_masterDataTable
        Using ta As New DataCache.LSDTableAdapters.customer_masterTableAdapter
            ta.Fill(customers)
        End Using
        Dim customer As DataCache.LSD.customer_masterRow = customers.Rows.Find(account)
        If customer IsNot Nothing Then billAddress1 = customer.cm_lookupname.Trim
        coAddress1 = My.Settings.CoName
        coAddress2 = My.Settings.CoAddress1
        coAddress3 = My.Settings.CoAddress2
        coAddress4 = String.Format("{0}, {1} {2}", My.Settings.CoCity, My.Settings.CoState, My.Settings.CoZip)
    End Sub

    ''' <summary>
    ''' One copy on a page of the default printer.
    ''' </summary>
    Public Sub Print1upInvoice(newTwoUp As Boolean, reprint As Boolean)
        Dim doc As New Document
        AddInvoice(doc, 0)
        doc.Print()
    End Sub

    ''' <summary>
    ''' Two copies on one page of the default printer, one on each half.
    ''' </summary>
    Public Sub Print2upInvoice()
        Dim doc As New Document
        AddInvoice(doc, 0)
        AddInvoice(doc, 550)
        doc.Print()
    End Sub

    ''' <summary>
    ''' A receipt on the thermal printer the settings name.
    ''' </summary>
    Public Sub PrintThermalInvoice(copies As Integer)
        Dim doc As New Document
        AddInvoice(doc, 0)
        doc.Print(printer:=My.Settings.ThermalPrinter)
    End Sub

    Private Sub AddInvoice(doc As Document, top As Single)
        Dim lines() As String = {coAddress1, coAddress2, coAddress3, coAddress4, title,
                                 String.Format("Invoice {0}  {1:MM/dd/yyyy}", invoice, invoiceDate),
                                 String.Format("Account {0}  {1}", account, billAddress1)}
        For i As Integer = 0 To lines.Length - 1
            doc.AddText(lines(i), If(i = 4, fontCN12B, fontCN10R), Brushes.Black, 25, top + 25 + i * 20, justifyL)
        Next
    End Sub

End Class
