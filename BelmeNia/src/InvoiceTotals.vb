''' <summary>
''' Builds a day's sales summary when constructed: it loads the invoice detail and header rows for
''' one date, then walks every detail row and sorts its amount into cash, charge, prepay, ROA or
''' discount by transaction code, adding them into a grand total. Detail rows whose header is
''' missing or has status 9 are left out. An optional driver number narrows the sums to one driver.
''' The read-only properties only expose what the constructor computed, so a new instance is needed
''' for another date or driver.
''' </summary>
Public Class InvoiceTotals
    Private iTotal As Double
    Private iCash As Double
    Private iCharge As Double
    Private iPrepay As Double
    Private iROA As Double
    Private iDiscount As Double
    Private iCount As Integer
    Private iVoids As Integer

    ReadOnly Property TotalAmount As Double
        Get
            Return iTotal
        End Get
    End Property
    ReadOnly Property TotalCash As Double
        Get
            Return iCash
        End Get
    End Property
    ReadOnly Property TotalCharge As Double
        Get
            Return iCharge
        End Get
    End Property
    ReadOnly Property TotalPrepay As Double
        Get
            Return iPrepay
        End Get
    End Property
    ReadOnly Property TotalROA As Double
        Get
            Return iROA
        End Get
    End Property
    ReadOnly Property TotalDiscounts As Double
        Get
            Return iDiscount
        End Get
    End Property

    ReadOnly Property TotalInvoices As Integer
        Get
            Return iCount
        End Get
    End Property
    ReadOnly Property TotalVoids As Integer
        Get
            Return iVoids
        End Get
    End Property


#Region "Constructor"
    'default constructor
    Public Sub New(ByVal invdate As Date, Optional ByVal driver As Integer = 0)
        Dim idadp As New dataTableAdapters.invoice_detailTableAdapter
        Dim ihadp As New dataTableAdapters.invoice_headerTableAdapter
        Dim idtbl As New data.invoice_detailDataTable
        Dim ihtbl As New data.invoice_headerDataTable
        Dim idrow As data.invoice_detailRow
        Dim ihrow As data.invoice_headerRow

        Try
            ' Sums start at zero so that an exception partway through leaves only the amounts
            ' gathered so far.
            iTotal = 0 : iCash = 0 : iCharge = 0 : iPrepay = 0 : iROA = 0 : iDiscount = 0
            idadp.Fill_Date(idtbl, invdate)
            ihadp.Fill_Date(ihtbl, invdate)

            For Each idrow In idtbl.Rows
                ' The key array must follow the header table's primary key order of invoice,
                ' account and date; a detail row with no matching header returns Nothing and is
                ' not counted.
                ihrow = ihtbl.Rows.Find(New Object() {idrow.id_invoice, idrow.id_account, idrow.id_invdate})
                If Not IsNothing(ihrow) Then
                    ' Headers with status 9 are left out of every sum.
                    If ihrow.ih_status <> 9 Then
                        ' A driver of 0, the default, means all drivers are included.
                        If driver <> 0 Then
                            'only include amounts for selected driver
                            If idrow.id_driver = driver Then
                                If idrow.id_trancode = 1 Then iCash += idrow.id_amt
                                If idrow.id_trancode = 2 Then iCharge += idrow.id_amt
                                If idrow.id_trancode = 3 Then
                                    If idrow.id_seq = 1 Then
                                        ' Code 3 amounts are sign-flipped: a sequence 1 row of
                                        ' -25.00 adds 25.00 to ROA, and any other sequence adds to
                                        ' discounts instead.
                                        iROA += idrow.id_amt * -1
                                    Else 'second record in series = tax information, reflects original ticket value without discounts
                                        iDiscount += idrow.id_amt * -1
                                    End If
                                End If
                                If idrow.id_trancode = 9 Then iPrepay += idrow.id_amt
                                ' The total is rebuilt from the five running sums after each
                                ' counted row, so after the loop it equals their sum.
                                iTotal = iCash + iCharge + iPrepay + iROA + iDiscount
                            End If
                        Else  'include all driver transactions
                            If idrow.id_trancode = 1 Then iCash += idrow.id_amt
                            If idrow.id_trancode = 2 Then iCharge += idrow.id_amt
                            If idrow.id_trancode = 3 Then
                                If idrow.id_seq = 1 Then
                                    iROA += idrow.id_amt * -1
                                Else 'second record in series = tax information, reflects original ticket value without discounts
                                    iDiscount += idrow.id_amt * -1
                                End If
                            End If
                            If idrow.id_trancode = 9 Then iPrepay += idrow.id_amt
                            iTotal = iCash + iCharge + iPrepay + iROA + iDiscount
                        End If
                    End If
                End If
            Next
            'number of void tickets for date - void tickets are not considered in summary totals
            iVoids = CInt(ihadp.VoidInvoices(invdate))
            ' Both counts come from separate queries on the date alone, so they ignore the driver
            ' filter and the status check in the loop.
            iCount = CInt(ihadp.NonVoidInvoices(invdate))
        Catch ex As Exception
            ' Errors are reported, not rethrown, so the caller still gets an object holding
            ' partial or zero totals.
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' The adapters and tables are disposed whether or not loading succeeded.
            idadp.Dispose() : ihadp.Dispose()
            idtbl.Dispose() : ihtbl.Dispose()
            idrow = Nothing : ihrow = Nothing
        End Try

    End Sub
#End Region

End Class
