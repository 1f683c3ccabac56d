' Moves invoice and fuel-call data between the local typed dataset tables and a remote host, using
' SOAP-style XML files posted over HTTP and direct OLE DB commands. SendTransactions writes every
' flagged invoice header with its detail lines into one request file and posts it. It clears the
' flags only when the reply says Processed, then writes locally changed fuel calls back to the
' host's call and tank tables. DownloadFuelCalls reads open calls through a view into the local
' fuel_calls table and stores the latest change stamp, so the next run fetches only changed calls.
' GetCustomers and GetItems post timestamped inquiry requests and hand each saved reply to
' ParseXML, while the import routine rebuilds local invoice rows from a delivery file that the
' pull routine downloads for one or more days.
Imports System.IO
Imports System.Xml
Imports System.Data.OleDb

''' <summary>
''' Each public method creates its own connections, web clients and most of its adapters; only
''' SendTransactions uses the invoice adapters, tables and row fields declared here, and the import
''' routine declares local adapters with the same names that hide these fields. The only state kept
''' between calls is _callCount and whatever rows a send leaves in dtIH, dtID and dtID2.
''' </summary>
Public Class BackgroundTransfer

    ''' <summary>
    ''' SendTransactions reads flagged headers through taIH, fetches each invoice's lines through
    ''' taID and the per-line extras through taID2, and writes the cleared flags back through taIH.
    ''' </summary>
    Private taID As New dataTableAdapters.invoice_detailTableAdapter
    Private taID2 As New dataTableAdapters.invoice_detail2TableAdapter
    Private taIH As New dataTableAdapters.invoice_headerTableAdapter
    ''' <summary>
    ''' These row fields serve as the For Each loop variables in SendTransactions, so after a send
    ''' they still point at the last header and detail rows visited.
    ''' </summary>
    Private transactionDetailRow As data.invoice_detailRow
    Private transactionDetail2Row As data.invoice_detail2Row
    Private transactionHeaderRow As data.invoice_headerRow
    ''' <summary>
    ''' dtIH holds every flagged header for the whole send, because the flags are cleared on it
    ''' after the reply; dtID and dtID2 are filled again for each header and each line.
    ''' </summary>
    Private dtIH As New data.invoice_headerDataTable
    Private dtID As New data.invoice_detailDataTable
    Private dtID2 As New data.invoice_detail2DataTable
    ''' <summary>
    ''' Read once when the object is created; GetItems only checks it for Nothing, so a later change
    ''' to the customer synch setting does not affect an instance already built.
    ''' </summary>
    Private iTime As String = My.Settings.LastCustSynch
    ''' <summary>
    ''' Counts fuel calls written back to the host by SendTransactions on this instance; it grows by
    ''' one after each call's tank update has run and is never reset, so it totals every send made
    ''' through the object.
    ''' </summary>
    Private _callCount As Long = 0
    ReadOnly Property callCount As Long
        Get
            Return _callCount
        End Get
    End Property
    ''' <summary>
    ''' Runs two phases in order inside one Try: first, when any invoice header is flagged, it
    ''' builds a request file, posts it and on a Processed reply clears the flags; second, it pushes
    ''' each changed fuel call to the host. Any exception in either phase ends the whole method at
    ''' the outer catch, so a failed invoice post also skips the fuel-call phase for that run.
    ''' </summary>
    Public Sub SendTransactions()
        Dim ws As New ASI_WebClient(600000)
        Dim xmlFileName As String
        Dim myWriter As XmlTextWriter
        Try
            ' The overbad folder is created first; Directory.CreateDirectory also builds any
            ' missing parent folders, so XMLPath itself exists once this step has run.
            If Not Directory.Exists($"{Helpers.XMLPath}\overbad\") Then
                Directory.CreateDirectory($"{Helpers.XMLPath}\overbad\")
            End If
            If Not Directory.Exists(Helpers.XMLPath) Then
                Directory.CreateDirectory(Helpers.XMLPath)
            End If
            ' These credentials are attached only to the web client, so they apply to the invoice
            ' post; the fuel-call phase later in this method reaches the host through an OLE DB
            ' connection from oConn instead.
            ws.Credentials = New System.Net.NetworkCredential(My.Settings.iSeriesUser, My.Settings.iSeriesPassword)
            '------------------------------------------------------------------------------------------------------------
            'Invoices
            '-------------------------------------------------------------------------------------------------------------
            taIH.Fill_Modified(dtIH)
            ' Fill_Modified loads the headers to send into dtIH; when it returns none, no request
            ' file is written, no post is made and control goes straight to the fuel-call phase.
            If dtIH.Rows.Count > 0 Then
                ' A new GUID per run gives every request file a unique name, so request and
                ' response files build up in XMLPath rather than overwriting one another; the file
                ' is kept after the post and is also the source of the posted bytes.
                xmlFileName = $"{Helpers.XMLPath}\{"RequestInvoice"}_{Guid.NewGuid().ToString}.{"xml"}" 'PULL DOWN SETTINGS FOR OUTGOING FILE NAME
                myWriter = New XmlTextWriter(xmlFileName, System.Text.Encoding.UTF8)                   'CREATE OUTGOING XMLTEXT WRITER
                myWriter.WriteStartDocument()                                                               'WRITE BEGINNING OF XML
                ' Element nesting is Envelope, then whatever XMLHeader writes, then Body,
                ' AGVREQUEST and one Invoice per header; the three WriteEndElement calls after the
                ' loop close AGVREQUEST, Body and Envelope, so any element opened inside the loop
                ' must also be closed there to keep that count right.
                myWriter.WriteStartElement("SOAP-ENV", "Envelope", "http://schemas.xmlsoap.org/soap/envelope/") 'SOAP WRAPPER
                'Write Header
                XMLGeneration.XMLHeader(myWriter, "MidcomInvoice")                                 'WRITE MESSAGE REQUEST HEADER
                myWriter.WriteStartElement("SOAP-ENV:Body")                                                 'START XML BODY
                myWriter.WriteStartElement("AGVREQUEST")                                                    'BEGIN AGVREQUEST ELEMENT
                XMLGeneration.XMLRequestHeader(myWriter, My.Settings.iSeriesLib, Nothing, Nothing)                                                              'WRITE ELEMENT REQUEST
                '''''''''''''''''''''''''''''' INVOICE HEADER SECTION
                'For each invoice header row
                For Each transactionHeaderRow In dtIH.Rows
                    ' For each header the invoice, account and invoice date select its detail
                    ' lines; the Long-to-Integer conversions throw an overflow for numbers above
                    ' Integer.MaxValue, which ends the whole send at the outer catch.
                    With transactionHeaderRow
                        Dim Account As Long = .ih_account
                        Dim Invoice As Long = .ih_invoice
                        Dim InvDate As Date = .ih_invdate
                        taID.Fill_invoice_Account_Date(dtID, CType(Invoice, Integer), CType(Account, Integer), InvDate)
                        ' A header with no detail lines produces no Invoice element at all, not
                        ' even an empty one, yet it stays in dtIH and has its flag cleared with
                        ' the others after a Processed reply.
                        If dtID.Rows.Count = 0 Then Continue For
                        ' The first detail line supplies the header's TransType, so all lines of
                        ' an invoice are reported under the first line's transaction type.
                        transactionDetailRow = CType(dtID.Rows(0), data.invoice_detailRow)
                        myWriter.WriteStartElement("Invoice")
                        myWriter.WriteStartElement("InvoiceHeader")
                        ' Values handed to WriteElementString here and below are often numbers;
                        ' since that method takes a String, VB converts them with the current
                        ' culture's formatting before they are written.
                        myWriter.WriteElementString("CustomerNumber", transactionHeaderRow.ih_account)                      'CUSTOMER NUMBER
                        myWriter.WriteElementString("TransType", transactionDetailRow.id_trantype)                                    'TRANSACTION TYPE
                        ' In a custom format string "/" stands for the current culture's date
                        ' separator, so under a culture whose separator is not "/" this element
                        ' and DueDate carry that separator instead.
                        myWriter.WriteElementString("TransactionDate", transactionHeaderRow.ih_invdate.ToString("MM/dd/yyyy"))      'TRANSACTION DATE
                        myWriter.WriteElementString("InvoiceNumber", transactionHeaderRow.ih_invoice)                       'INVOICE NUMBER
                        myWriter.WriteElementString("DueDate", transactionHeaderRow.ih_duedate.ToString("MM/dd/yyyy"))                    'DUE DATE
                        myWriter.WriteElementString("DriverNumber", transactionHeaderRow.ih_driver)                          'DRIVER NUMBER
                        myWriter.WriteElementString("Location", transactionHeaderRow.ih_loc)                                 'LOCATION
                        ' CheckNumber is left out when the check column is zero, so a zero never
                        ' appears as a check number.
                        If transactionHeaderRow.ih_check <> 0 Then
                            myWriter.WriteElementString("CheckNumber", transactionHeaderRow.ih_check)                       'Check NUMBER
                        End If
                        ' "HH" is the 24-hour hour: 14:05:09 is sent as 14:05:09.
                        myWriter.WriteElementString("TransTime", transactionHeaderRow.ih_invdate.ToString("HH:mm:ss"))      'TRANSACTION TIME
                        myWriter.WriteEndElement() '-----------------------------------------------------------------------------end of invoice header section 
                        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        'INVOICE LINE ITEM SECTION '----------------------------------------------------------
                        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                        myWriter.WriteStartElement("InvLineItems")
                        'For each Detail Row pertaining to that Header Row
                        For Each transactionDetailRow In dtID.Rows
                            With transactionDetailRow
                                ' The PO element is written inside InvLineItems but before each
                                ' LineItem rather than in it, once per detail line, so an invoice
                                ' with three lines and a PO carries three identical PO elements.
                                If Not transactionHeaderRow.Isih_poNull Then myWriter.WriteElementString("PO", Helpers.DescEncode(transactionHeaderRow.ih_po.Trim))                              'PO
                                myWriter.WriteStartElement("LineItem")                                                      'START LINE ITEM ELEMENT
                                myWriter.WriteElementString("SeqCode", .id_seq)                                             'SEQ CODE
                                myWriter.WriteElementString("TransCode", .id_trancode)                                      'TRANSACTION CODE
                                myWriter.WriteElementString("PayType", .id_paytype.Trim)                                     'PAYTYPE
                                ' The item code is trimmed, upper-cased and passed through
                                ' DescEncode once for ItemNumber and again for SellingItem, so
                                ' both carry the same value.
                                myWriter.WriteElementString("ItemNumber", Helpers.DescEncode(UCase(.id_item.Trim)))                                        'ITEM NUMBER
                                myWriter.WriteElementString("SellingItem", Helpers.DescEncode(UCase(.id_item.Trim)))
                                myWriter.WriteElementString("Quantity", .id_qty)                                            'QUANTITY
                                myWriter.WriteElementString("UnitPrice", .id_upr)                                           'UNIT PRICE
                                myWriter.WriteElementString("ExtendedAmount", .id_amt)                                      'TOTAL AMOUNT
                                ' Starts empty so that any exception while reading or encoding the
                                ' description, such as a null column on the typed row, leaves
                                ' Description as an empty element instead of ending the send.
                                Dim id_desc As String = ""
                                Try
                                    id_desc = Helpers.DescEncode(.id_desc.Trim)
                                Catch ex As Exception
                                End Try
                                myWriter.WriteElementString("Description", id_desc)  'DESCRIPTION see below

                                '''''''''''''''''''''''''''''' FUEL DESCRIPTION
                                'DESCRIPTION SHORTENED
                                'HARDCODE AS IS.
                                'DESCRIPTION SHOULD CONTAIN THE ITEM DESCRIPTION ONLY
                                'FOR FUEL DELIVERIES IT CAN BE BROKEN DOWN INTO THREE PARTS SEPERATED
                                'BY A COMMA.  THIS NEEDS TO BE HANDLED UPON RECEIVING THE RESPONSE FILE
                                '        PROPANE(100 LBS),660 X 1.08,PATRON CREDIT(6 X .03)
                                myWriter.WriteElementString("Patronage", "Y")                                               'PATRONAGE 
                                myWriter.WriteElementString("Time", .id_timestamp)                                          'TIME
                                myWriter.WriteElementString("DiscountCode", .id_discount)                                   'DISCOUNT CODE
                                ' Either trancode 9 or trantype "B" forces DiscountTerms to 1;
                                ' every other line sends its own term, so trancode 2 with trantype
                                ' "R" and term 3 sends 3.
                                If .id_trancode = 9 Or .id_trantype = "B" Then
                                    myWriter.WriteElementString("DiscountTerms", 1)
                                Else
                                    myWriter.WriteElementString("DiscountTerms", .id_term)                                         'TERMS
                                End If
                                myWriter.WriteElementString("TaxCode", Helpers.DescEncode(.id_taxcode.Trim))                                       'TAX CODE
                                myWriter.WriteElementString("RunOut", transactionHeaderRow.ih_runout)                                'RUN OUT FLAG
                                myWriter.WriteElementString("Contract", .id_contract)                                       'Contract number
                                'BUDGET CODE
                                Dim cm As New dataTableAdapters.contract_masterTableAdapter
                                ' The contract master rows for the line's shared-contract account
                                ' are scanned for one whose account and contract both match the
                                ' line; only a matching row of type "BK", after trimming, adds
                                ' BookingCode "B".
                                Dim cmRow As data.contract_masterRow
                                Dim dtcm As New data.contract_masterDataTable
                                cm.Fill_Account(dtcm, .id_tdlodn)
                                Dim accountFound As Boolean = False
                                For Each cmRow In dtcm.Rows
                                    If .id_tdlodn = cmRow.cm_account And .id_contract = cmRow.cm_contract Then
                                        accountFound = True
                                        Exit For
                                    End If
                                Next
                                ' After a For Each ends without Exit For, cmRow still holds the
                                ' last row it visited, and on an empty table it keeps whatever it
                                ' held on the previous line, so this reset is what keeps an
                                ' unmatched contract from reporting another contract's type.
                                If Not accountFound Then
                                    cmRow = Nothing
                                End If
                                If Not IsNothing(cmRow) Then
                                    If cmRow.cm_type.Trim = "BK" Then
                                        myWriter.WriteElementString("BookingCode", "B")
                                    End If
                                End If

                                ' Tank sequence, coordinates, fill percent and next fill date are
                                ' sent only for lines with a non-zero tank number; other lines
                                ' omit all of them.
                                If .id_tank <> 0 Then
                                    'TANK INFO
                                    '------------------------ tank sequence number for r,b,c,t
                                    myWriter.WriteElementString("TankSeq", .id_tank)                                              'TANK SEQ
                                    '------------------------- latitude for r,b,c
                                    myWriter.WriteElementString("TankLatitude", .id_lat)                                           'TANK LATITUDE
                                    '------------------------- longitude for r,b,c
                                    myWriter.WriteElementString("TankLongitude", .id_long)                                         'TANK LONGITUDE

                                    ' The If tests the column as a Boolean, so any non-zero value
                                    ' passes; the value is read as a whole percent and sent as a
                                    ' two-decimal fraction, so 85 becomes 0.85 and 100 becomes
                                    ' 1.00, while 0 sends no PercentFull at all.
                                    If .id_full Then
                                        myWriter.WriteElementString("PercentFull", FormatNumber(.id_full / 100, 2)) 'Nov 8 2021
                                    End If

                                    ' A new adapter and table are built for every tank line and
                                    ' filled with all tank rows of the header account, then
                                    ' searched by the line's tank customer and tank.
                                    Dim tankMaster As New dataTableAdapters.tank_masterTableAdapter
                                    Dim tankMasterDT As New data.tank_masterDataTable
                                    tankMaster.Fill_Account(tankMasterDT, transactionHeaderRow.ih_account)
                                    Dim tankMasterRow As data.tank_masterRow
                                    ' Rows.Find takes the values in the table's primary-key order,
                                    ' here customer then tank, and returns Nothing when no row
                                    ' matches; it needs the table to have a primary key on those
                                    ' columns.
                                    tankMasterRow = tankMasterDT.Rows.Find({.id_ddcno, .id_tank})
                                    If Not IsNothing(tankMasterRow) Then
                                        ' NextFillDate is skipped both when the tank is missing
                                        ' and when its next-fill column is null, since reading a
                                        ' null typed column would throw.
                                        If Not tankMasterRow.Istm_nextfillNull Then
                                            myWriter.WriteElementString("NextFillDate", tankMasterRow.tm_nextfill)
                                        End If
                                    End If
                                End If
                                ' TaxLocation and GLNumber come from the line's own columns and
                                ' are written for every line, tank or not.
                                myWriter.WriteElementString("TaxLocation", .id_glloc)
                                myWriter.WriteElementString("GLNumber", .id_salesgl)
                                ' With bill-to-on-the-fly off, BilltoCustomer is the line's own
                                ' id_billto. With it on, a header whose billthru account differs
                                ' from its own account wins; otherwise a tank line looks up the
                                ' tank's billthru account. Account 1200 with billthru 1200 on tank
                                ' 2 whose billthru is 3400 sends 3400; if the tank's billthru is
                                ' 1200, the line's id_billto is sent.
                                Dim currentBilltoOtf As Integer = 0
                                If My.Settings.EnergyAllowBillToOnFly Then
                                    Dim energyTm As New dataTableAdapters.tank_masterTableAdapter
                                    If transactionHeaderRow.ih_account <> transactionHeaderRow.ih_billthru Then
                                        currentBilltoOtf = transactionHeaderRow.ih_billthru
                                    Else
                                        currentBilltoOtf = 0
                                    End If
                                    If .id_tank <> 0 And currentBilltoOtf = 0 Then
                                        Dim billtoAcct As Long = 0
                                        Try
                                            ' Billto account is not on customer, but on tank.
                                            billtoAcct = energyTm.BillThru(transactionHeaderRow.ih_account, .id_tank).Value
                                            If billtoAcct = transactionHeaderRow.ih_account Then
                                                currentBilltoOtf = 0
                                            Else
                                                currentBilltoOtf = billtoAcct
                                            End If
                                        Catch ex As Exception
                                            'Nothing to do if billtoAcct cannot be found.
                                        End Try
                                    End If
                                End If
                                If currentBilltoOtf <> 0 Then
                                    myWriter.WriteElementString("BilltoCustomer", currentBilltoOtf)
                                Else
                                    myWriter.WriteElementString("BilltoCustomer", .id_billto)                               'BILL TO CUSTOMER
                                End If
                                ' TankCustomer is omitted when the line's tank-customer number is
                                ' zero.
                                If .id_ddcno <> 0 Then
                                    myWriter.WriteElementString("TankCustomer", .id_ddcno)                                  'TANK CUSTOMER
                                End If
                                ' In VB comparing a String with Nothing treats Nothing as an empty
                                ' string, so both a null reference and "" skip DownPaymentItem;
                                ' DownPaymentUnit likewise skips a zero.
                                If .id_downpmtitem <> Nothing Then myWriter.WriteElementString("DownPaymentItem", Helpers.DescEncode(.id_downpmtitem.Trim))                              'DOWN PAYMENT ITEM
                                If .id_downpmtunit <> 0 Then myWriter.WriteElementString("DownPaymentUnit", .id_downpmtunit)         'DOWN PAYMENT UNIT
                                ' MoneyDown is "Y" only when the money-down column is non-zero and
                                ' the sequence is below 900: money-down 50 on sequence 3 gives
                                ' "Y", on sequence 905 gives "N", and money-down 0 gives "N" on
                                ' any sequence.
                                If .id_moneydown = 0 Then
                                    myWriter.WriteElementString("MoneyDown", "N")                                           'MONEY DOWN FLAG
                                Else
                                    If .id_seq < 900 Then
                                        myWriter.WriteElementString("MoneyDown", "Y")                                           'MONEY DOWN FLAG
                                    Else
                                        myWriter.WriteElementString("MoneyDown", "N")                                           'MONEY DOWN FLAG
                                    End If
                                End If

                                ' The line's driver goes out as a second DriverNumber, inside
                                ' LineItem, only when non-zero; the header's DriverNumber is
                                ' always written. SharedContract below likewise skips a zero.
                                If .id_driver <> 0 Then myWriter.WriteElementString("DriverNumber", .id_driver)              'AUTHORIZED DRIVER
                                If .id_tdlodn <> 0 Then myWriter.WriteElementString("SharedContract", .id_tdlodn)            'SHARED CONTRACT #
                                '''''''''''''''''''''''''''''' TRUCK NUMBER
                                myWriter.WriteElementString("TruckNumber", My.Settings.EnergyTruck)                         'TRUCK NUMBER

                                ' Any exception from the price-level query leaves priceType empty,
                                ' so PriceType is still written, as an empty element.
                                Dim priceType As String = ""
                                'STANDARD, CAPPED, GPP, CPP	
                                Try
                                    priceType = taID2.Pricelevel_Invoice_Account_Date_Seq(.id_invoice, .id_account, .id_invdate, .id_seq)
                                Catch ex As Exception
                                End Try
                                myWriter.WriteElementString("PriceType", priceType)

                                ' DriverPulled is queried here for output and again on the next
                                ' check with the same key; the element is written whatever the
                                ' query returns.
                                myWriter.WriteElementString("DriverPulled", taIH.DriverPulled_Invoice_Account_Date(.id_invoice, .id_account, .id_invdate))

                                ' dtID2 is filled with the extra rows for this invoice, account,
                                ' date and sequence before either block below, and both blocks
                                ' still match id_seq and stop at the first match.
                                taID2.Fill_invoice_cust_invDate_seq(dtID2, .id_invoice, .id_account, .id_invdate, .id_seq)
                                ' Only when the header's driver-pulled value is "1" are CallDate,
                                ' CallTime and DeliveryFeeCancelled taken from the matching extra
                                ' row; with no matching row nothing is written.
                                If taIH.DriverPulled_Invoice_Account_Date(.id_invoice, .id_account, .id_invdate) = "1" Then
                                    For Each transactionDetail2Row In dtID2
                                        If transactionDetail2Row.id_seq = .id_seq Then
                                            myWriter.WriteElementString("CallDate", transactionDetail2Row.id_callDate)          'Call Date
                                            myWriter.WriteElementString("CallTime", transactionDetail2Row.id_callTime)          'Call Time
                                            myWriter.WriteElementString("DeliveryFeeCancelled", transactionDetail2Row.id_feecancelled)          'Delivery Fee Canceled
                                            Exit For
                                        End If
                                    Next
                                End If
                                ' When a delivery fee item is configured, DeliveryFeeCancelled is
                                ' written from the matching row as well, so a driver-pulled line
                                ' with a fee item configured carries the element twice.
                                If My.Settings.DeliveryFeeItem <> "" Then
                                    For Each transactionDetail2Row In dtID2
                                        If transactionDetail2Row.id_seq = .id_seq Then
                                            'ONLY CALL IF DELIVERY FEE ITEM IS CONFIGURED
                                            myWriter.WriteElementString("DeliveryFeeCancelled", transactionDetail2Row.id_feecancelled)          'Delivery Fee Canceled
                                            Exit For
                                        End If
                                    Next
                                End If
                                ' BeginningPercent is written only when the setting requires it; a
                                ' null result or any query error sends 0, and the query runs twice
                                ' when it returns a value.
                                If My.Settings.requireBeginPercent Then
                                    Dim beginPercent As Long = 0
                                    Dim pct_invoice As Integer = transactionDetailRow.id_invoice
                                    Dim pct_invdate As Date = transactionDetailRow.id_invdate
                                    Dim pct_account As Integer = transactionDetailRow.id_account
                                    Dim pct_seq As Integer = transactionDetailRow.id_seq
                                    Try
                                        If Not IsNothing(taID2.BeginningPercent(pct_invoice, pct_account, pct_invdate, pct_seq)) Then
                                            beginPercent = taID2.BeginningPercent(pct_invoice, pct_account, pct_invdate, pct_seq)
                                        End If
                                    Catch ex As Exception
                                    End Try
                                    myWriter.WriteElementString("BeginningPercent", beginPercent)
                                End If

                            End With
                            ' Closes LineItem; PO, written before LineItem, sits outside it.
                            myWriter.WriteEndElement()  '==============end of line item element
                        Next
                        myWriter.WriteEndElement() '===============end of invlineitems element

                    End With
                    myWriter.WriteEndElement()  '==============end of invoice element
                Next

                myWriter.WriteEndElement() '================ end of agvrequest
                myWriter.WriteEndElement() '================ end of Soap-Body element
                myWriter.WriteEndElement() '================ end of soap-envelope
                myWriter.WriteEndDocument() '================ end of xm document
                myWriter.Close() '================ end of xmlText writer

                ' The finished request file is read back as text and posted as ASCII bytes, so any
                ' character outside ASCII is sent as "?".
                Dim sr As StreamReader = New StreamReader(xmlFileName)

                Dim postData As Byte() = System.Text.Encoding.ASCII.GetBytes(sr.ReadToEnd())
                sr.Dispose()
                ' WebClient.UploadData posts the bytes with the POST method and returns the whole
                ' response body; a network or HTTP error throws here, which leaves every header
                ' flagged and skips the fuel-call phase for this run.
                Dim responseData As Byte() = ws.UploadData(New Uri(My.Settings.iseriesXMLPath), postData)
                Dim responseDoc As New XmlDocument
                Dim responseFileName As String = $"{"ResponseInvoice"}_{Guid.NewGuid().ToString}.{"xml"}" 'PULL DOWN SETTINGS FOR OUTGOING FILE NAME
                xmlFileName = $"{Helpers.XMLPath}\{responseFileName}"  'CREATE OUTGOING XMLTEXT WRITER
                ' The reply is decoded as ASCII and parsed; a reply that is not well-formed XML
                ' throws here, with the same effect as a failed post.
                responseDoc.LoadXml(Text.Encoding.ASCII.GetString(responseData))
                ' Saving through XmlDocument writes the document indented, which puts each element
                ' on its own line for the line scan below.
                responseDoc.Save(xmlFileName)
                ' The reply counts as accepted only if some line, once trimmed, is exactly the
                ' Processed status element; an element with attributes, inner spacing or another
                ' prefix does not match and the reply is treated as failed.
                Dim readTextLine As StreamReader = New StreamReader(xmlFileName)
                Dim sLine As String
                Dim responseCode As Boolean = False
                While (readTextLine.EndOfStream = False)
                    sLine = readTextLine.ReadLine().Trim
                    If sLine = "<statusCode>Processed</statusCode>" Then
                        responseCode = True
                        Exit While
                    End If
                End While
                readTextLine.Dispose()
                ' A reply without that line is copied into the overbad folder under the same
                ' response file name, while the original stays in XMLPath.
                If responseCode = False Then
                    File.Copy(xmlFileName, $"{Helpers.XMLPath}\overbad\{responseFileName}")
                End If
                ' Modified flags are cleared on every header in dtIH only when the server
                ' answered Processed. This includes headers skipped earlier because they had no
                ' detail rows. If this Update fails, the error is swallowed and the headers stay
                ' flagged, so they are sent again on the next run.
                Try
                    If responseCode Then
                        For Each transactionHeaderRow In dtIH.Rows
                            transactionHeaderRow.ih_modified = 0
                        Next
                        taIH.Update(dtIH)
                    End If
                Catch ex As Exception
                End Try
            End If
            '-----------------------------ENDING TANKS

            Dim taDelivery As New dataTableAdapters.fuel_callsTableAdapter
            ' The fuel-call phase sends each locally changed call back to the host as a status
            ' update on the call table and a flag on the tank table, over one OLE DB connection
            ' from oConn reused by every command.
            Dim dtDelivery As New data.fuel_callsDataTable
            Dim drwDelivery As data.fuel_callsRow
            Dim lpConn As New OleDbConnection
            Dim oconn As New oConn
            Dim LPCmd As New OleDbCommand

            If Not oconn.IsOpen Then
                oconn.Open()
            End If
            Try
                ' A failed fill is ignored and leaves the table empty, which then ends the method
                ' on the next line just as having no changed calls does.
                taDelivery.Fill_Modified(dtDelivery)
            Catch ex As Exception

            End Try
            If dtDelivery.Rows.Count = 0 Then Exit Sub
            For Each drwDelivery In dtDelivery.Rows
                LPCmd = New OleDbCommand()
                LPCmd.Connection = oconn.Connection
                ' The connection is reopened before each command if it is no longer open, so every
                ' call's two updates run on a live connection.
                If Not oconn.IsOpen Then oconn.Open()

                ' These flags are set before the host update runs; if that update throws, the
                ' outer catch ends the loop before the local save, so the stored row keeps its old
                ' flags.
                drwDelivery.fc_modified = 0
                drwDelivery.fc_updated = Date.Now()
                Dim isCancel As Boolean = False
                ' The comment back is trimmed before the test, so a comment of only spaces does
                ' not make the update a cancellation; Or evaluates both sides, so the comment is
                ' read even when the status is -2.
                If drwDelivery.fc_status = -2 Or drwDelivery.fc_commentBack.Trim <> "" Then isCancel = True
                ' Status -2 cancels the call on the server, and a comment back goes back to its
                ' initiator the same way, as UploadCalls sends it. Any other call closes with
                ' LPSTATUS 7.
                If Not isCancel Then
                    ' For a close, the setting flags pick the column for the closing text: with
                    ' either flag on and text longer than 50 characters it goes to the
                    ' 512-character LPCMMN2, otherwise to the 50-character LPCCMT3. A 60-character
                    ' note under either flag goes to LPCMMN2; the same note with both flags off
                    ' goes to LPCCMT3.
                    If My.Settings.AgVV8 Or My.Settings.agvv81 Then
                        If drwDelivery.fc_closingInfo.Trim.Length > 50 Then
                            LPCmd.CommandText = "UPDATE U7LPCALLS SET LPSTATUS = 7, LPCMMN2 = ?, LPCUSR = ?, LPCLSDT = ?, LPINV = ? WHERE LPCNO = ? AND LPSEQ = ? AND LPDATE = ? AND LPTIME = ?"
                        Else
                            LPCmd.CommandText = "UPDATE U7LPCALLS SET LPSTATUS = 7, LPCCMT3 = ?, LPCUSR = ?, LPCLSDT = ?, LPINV = ? WHERE LPCNO = ? AND LPSEQ = ? AND LPDATE = ? AND LPTIME = ?"
                        End If
                    Else
                        LPCmd.CommandText = "UPDATE U7LPCALLS SET LPSTATUS = 7, LPCCMT3 = ?, LPCUSR = ?, LPCLSDT = ?, LPINV = ? WHERE LPCNO = ? AND LPSEQ = ? AND LPDATE = ? AND LPTIME = ?"
                    End If

                Else
                    LPCmd.CommandText = "UPDATE U7LPCALLS SET LPSTATUS = -2, LPCCMT3 = ?, LPCMMN2 =?, LPCUSR = ?, LPCLSDT = ?, LPINV = ? WHERE LPCNO = ? AND LPSEQ = ? AND LPDATE = ? AND LPTIME = ? "
                End If 'This could be -1,7,or -2 statuses
                ' isBigComment repeats the test above so the parameter list can match whichever
                ' statement was chosen.
                Dim isBigComment As Boolean = False
                If My.Settings.AgVV8 Or My.Settings.agvv81 Then
                    If drwDelivery.fc_closingInfo.Trim.Length > 50 Then
                        isBigComment = True
                    End If
                End If
                ' OLE DB binds "?" placeholders by position, not by name, so parameters must be
                ' added in the order the chosen statement lists them. The Contains checks add
                ' LPCCMT3 or LPCMMN2 only when the statement has that column: a big close has
                ' LPCMMN2 alone, a plain close LPCCMT3 alone, and both cancel forms have LPCCMT3
                ' then LPCMMN2.
                With LPCmd.Parameters
                    If isBigComment Then
                        If LPCmd.CommandText.Contains("LPCCMT3") Then
                            .Add("?LPCCMT3", OleDbType.Char, 50).Value = ""
                        End If
                        If isCancel Then
                            ' Padding to 512 before Substring keeps Substring from throwing on
                            ' shorter text; a 600-character comment is cut to its first 512
                            ' characters, and a 40-character one comes back unchanged after the
                            ' final Trim.
                            .Add("?LPCMMN2", OleDbType.Char, 512).Value = drwDelivery.fc_commentBack.PadRight(512, " ").Substring(0, 512).Trim
                        Else
                            .Add("?LPCMMN2", OleDbType.Char, 512).Value = drwDelivery.fc_closingInfo.Trim.PadRight(512, " ").Substring(0, 512).Trim
                        End If
                    Else
                        .Add("?LPCCMT3", OleDbType.Char, 50).Value = drwDelivery.fc_closingInfo.Trim
                        If isCancel Then

                            .Add("?LPCMMN2", OleDbType.Char, 512).Value = drwDelivery.fc_commentBack.Trim.PadRight(512, " ").Substring(0, 512).Trim
                        Else
                            If LPCmd.CommandText.Contains("LPCMMN2") Then
                                .Add("?LPCMMN2", OleDbType.Char, 512).Value = ""
                            End If
                        End If
                    End If
                    ' The remaining seven parameters follow the SET list and WHERE clause in
                    ' order: closing user, closing date and invoice, then account, tank sequence,
                    ' date and time as the call's key.
                    .Add("?LPCUSR", OleDbType.Char, 10).Value = drwDelivery.fc_cuser
                    .Add("?LPCLSDT", OleDbType.BigInt).Value = drwDelivery.fc_closingDate
                    .Add("?LPINV", OleDbType.BigInt).Value = drwDelivery.fc_invoiceNumber
                    .Add("?LPCNO", OleDbType.BigInt).Value = drwDelivery.fc_account
                    .Add("?LPSEQ", OleDbType.Integer).Value = drwDelivery.fc_tank
                    .Add("?LPDATE", OleDbType.BigInt).Value = drwDelivery.fc_date
                    .Add("?LPTIME", OleDbType.BigInt).Value = drwDelivery.fc_time
                End With

                ' ExecuteNonQuery applies the update; a key that matches no host row changes
                ' nothing and raises no error, and the local row is still saved below.
                LPCmd.Prepare()
                Dim s As String = drwDelivery.fc_status
                LPCmd.ExecuteNonQuery()
                ' Update saves the whole dtDelivery each time, but rows saved on earlier
                ' iterations are no longer changed, so each pass in effect saves only the current
                ' call, right after its host update.
                taDelivery.Update(dtDelivery)

                LPCmd = New OleDbCommand
                LPCmd.Connection = oconn.Connection
                If Not oconn.IsOpen Then oconn.Open()
                ' A second command marks the call's tank with CTTICK 'Y' after the call update, on
                ' the same connection.
                LPCmd.CommandText = "UPDATE U7CSTNK SET CTTICK= 'Y' WHERE CTCNO = ? AND CTSEQ = ?"
                With LPCmd.Parameters
                    .Add("?CTCNO", OleDbType.BigInt).Value = drwDelivery.fc_account
                    .Add("?CTSEQ", OleDbType.Integer).Value = drwDelivery.fc_tank
                End With
                LPCmd.Prepare()
                LPCmd.ExecuteNonQuery()
                ' Counted only after both host updates for the call have run.
                _callCount += 1
                ' A failure while e-mailing is swallowed, so it never stops the remaining calls.
                If My.Settings.emailCustomerCall Then
                    Try
                        Helpers.EmailCustomer(drwDelivery.fc_account, drwDelivery.fc_tank, drwDelivery.fc_invoiceNumber, oconn.Connection, Nothing)
                    Catch ex As Exception
                    End Try
                End If
            Next

        Catch ex As Exception
            ' Errors whose text mentions a closed underlying connection are dropped without
            ' display; everything else goes to ShowEx.
            If Not ex.ToString.Contains("The underlying connection was closed") Then Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Pulls open fuel calls from the host into the local fuel_calls table. It creates the view of
    ''' open calls joined to their tanks if it can, selects either all of it or only calls changed
    ''' since the stored stamp, merges each row into the table by its four-part key, saves the table
    ''' once and then stores the host's latest change stamp for the next run.
    ''' </summary>
    Public Sub DownloadFuelCalls()
        Dim add As Boolean = False
        Dim LPCMD As New OleDbCommand
        Dim oconn As New oConn
        Dim taOrders As New dataTableAdapters.fuel_callsTableAdapter
        Dim taA As New dataTableAdapters.account_masterTableAdapter
        Dim dtOrders As New data.fuel_callsDataTable
        Dim drwOrders As data.fuel_callsRow
        Dim getOldCalls As Boolean = False

        Try
            Dim drSecondaryTanks As OleDbDataReader
            ' The whole local table is loaded first so every host row can be matched against it
            ' with Rows.Find.
            taOrders.Fill(dtOrders)
            If Not oconn.IsOpen Then oconn.Open()
            ' When the last-synch setting is Nothing, getOldCalls stays False and the whole view
            ' is read; otherwise the select is narrowed below.
            If Not IsNothing(My.Settings.lastCallSynch) Then
                getOldCalls = True
            End If
            Try
                LPCMD = New OleDbCommand
                LPCMD.Connection = oconn.Connection
                ' The view keeps calls with status below 7, left-joined to their tank rows; errors
                ' creating it are ignored, so the select below runs against whatever view of that
                ' name exists.
                LPCMD.CommandText = $"create view {My.Settings.iSeriesLib}.u7lpclsv as (SELECT * FROM U7LPCALLS LEFT OUTER JOIN U7CSTNK ON (LPCNO = CTCNO AND LPSEQ = CTSEQ) WHERE LPSTATUS < 7)"
                LPCMD.ExecuteNonQuery()
                LPCMD.Dispose()
            Catch ex As Exception
            End Try
            LPCMD = New OleDbCommand
            LPCMD.Connection = oconn.Connection
            LPCMD.CommandText = " select * from u7lpclsv "
            If getOldCalls Then
                ' Only calls whose key appears in the change table with a stamp at or after the
                ' stored one are selected; the stamp is bound as a string parameter.
                LPCMD.CommandText &= " where (lpcno,lpseq,lpdate,lptime) in (select lpcno,lpseq,lpdate,lptime from xau7lpcall where chgts>=?) "
                LPCMD.Parameters.Add("?CHGTS", OleDbType.VarChar, 50).Value = My.Settings.lastCallSynch
            End If
            LPCMD.CommandText &= " FOR FETCH ONLY"
            LPCMD.Prepare()
            drSecondaryTanks = LPCMD.ExecuteReader()
            If drSecondaryTanks.HasRows Then
                Do While (drSecondaryTanks.Read())
                    add = False
                    ' The four key columns are passed in the primary-key order of fuel_calls:
                    ' account, tank sequence, date, time. No match means a new row is created and
                    ' added after its columns are set.
                    drwOrders = CType(dtOrders.Rows.Find({drSecondaryTanks("LPCNO"), drSecondaryTanks("LPSEQ"), drSecondaryTanks("LPDATE"), drSecondaryTanks("LPTIME")}), data.fuel_callsRow)
                    If drwOrders Is Nothing Then
                        add = True
                        drwOrders = dtOrders.Newfuel_callsRow
                    End If
                    If Not add Then
                        ' A call already held locally with status 7 or higher is left untouched
                        ' even if the host still lists it as open, so local closes are not
                        ' overwritten by the download.
                        If drwOrders.fc_status >= 7 Then
                            Continue Do
                        End If

                    End If
                    ' Every column is copied from the host row; a CType on a null column throws
                    ' and ends the whole download before the save, so only the columns guarded by
                    ' IsDBNull may be null.
                    With drwOrders
                        .fc_account = CType(drSecondaryTanks("LPCNO"), Integer)
                        .fc_tank = CType(drSecondaryTanks("LPSEQ"), Integer)
                        .fc_date = CType(drSecondaryTanks("LPDATE"), Integer)
                        .fc_time = CType(drSecondaryTanks("LPTIME"), Integer)
                        .fc_cdate = Helpers.ValidDate(drSecondaryTanks("LPCDATE"), 2)
                        .fc_nxdd = CType(drSecondaryTanks("LPNXDD"), Integer)
                        .fc_name = CType(drSecondaryTanks("LPNAME"), String)
                        .fc_fuel = CType(drSecondaryTanks("LPFUEL"), String)
                        .fc_use = CType(drSecondaryTanks("LPUSE"), String)
                        .fc_delivery = CType(drSecondaryTanks("LPDELV"), String)
                        .fc_driver = CType(drSecondaryTanks("LPDRVR"), Integer)
                        .fc_route = CType(drSecondaryTanks("LPROUTE"), String)
                        .fc_address1 = CType(drSecondaryTanks("LPDAD1"), String)
                        .fc_address2 = CType(drSecondaryTanks("LPDAD2"), String)
                        .fc_city = CType(drSecondaryTanks("LPDCITY"), String)
                        .fc_state = CType(drSecondaryTanks("LPDSTATE"), String)
                        .fc_lat = CType(drSecondaryTanks("LPLAT"), Double)
                        .fc_long = CType(drSecondaryTanks("LPLONG"), Double)
                        .fc_rdate = Helpers.ValidDate(drSecondaryTanks("LPRDATE"), 2)
                        .fc_pfull = CType(drSecondaryTanks("LPPFULL"), Double)
                        .fc_fill = CType(drSecondaryTanks("LPFILL"), String)
                        .fc_quantity = CType(drSecondaryTanks("LPQTY"), Double)
                        .fc_ouser = CType(drSecondaryTanks("LPOUSR"), String)
                        .fc_cuser = CType(drSecondaryTanks("LPCUSR"), String)
                        If Not IsDBNull(drSecondaryTanks("LPOCMT1")) Then .fc_ocomment1 = CType(drSecondaryTanks("LPOCMT1"), String)
                        If Not IsDBNull(drSecondaryTanks("LPOCMT2")) Then .fc_ocomment2 = CType(drSecondaryTanks("LPOCMT2"), String)
                        If Not IsDBNull(drSecondaryTanks("LPCCMT1")) Then .fc_ccomment1 = CType(drSecondaryTanks("LPCCMT1"), String)
                        If Not IsDBNull(drSecondaryTanks("LPCCMT2")) Then .fc_ccomment2 = CType(drSecondaryTanks("LPCCMT2"), String)
                        If Not IsDBNull(drSecondaryTanks("LPTKCMT1")) Then .fc_comment1 = CType(drSecondaryTanks("LPTKCMT1"), String)
                        If Not IsDBNull(drSecondaryTanks("LPTKCMT2")) Then .fc_comment2 = CType(drSecondaryTanks("LPTKCMT2"), String)
                        If Not IsDBNull(drSecondaryTanks("LPTKCMT3")) Then .fc_comment3 = CType(drSecondaryTanks("LPTKCMT3"), String)
                        If Not IsDBNull(drSecondaryTanks("LPTKCMT4")) Then .fc_comment4 = CType(drSecondaryTanks("LPTKCMT4"), String)
                        .fc_dnot = CType(drSecondaryTanks("LPDNOT"), String)
                        .fc_scheduled = CType(drSecondaryTanks("LPSCHD"), String)
                        .fc_sdate = Helpers.ValidDate(CType(drSecondaryTanks("LPSDATE"), String), 2)
                        .fc_sseq = CType(drSecondaryTanks("LPSSEQ"), Integer)
                        .fc_struck = CType(drSecondaryTanks("LPSTRUCK"), Integer)
                        .fc_item1 = CType(drSecondaryTanks("LPITEM"), String)
                        .fc_status = CType(drSecondaryTanks("LPSTATUS"), Integer)
                        .fc_homephone = CType(drSecondaryTanks("LPPHON"), String)
                        .fc_cellphone = CType(drSecondaryTanks("LPMPHN"), String)
                        .fc_armemo = CType(drSecondaryTanks("LPARMEMO"), String)
                        .fc_type = CType(drSecondaryTanks("LPTYPE"), String)
                        .fc_tankdesc = CType(drSecondaryTanks("LPTKDD"), String)
                        .fc_cod = CType(drSecondaryTanks("LPCOD"), String)
                        .fc_truck = CType(drSecondaryTanks("LPSTRUCK"), String)
                        ' Downloaded rows are marked unmodified, so a download alone does not make
                        ' them count as local changes.
                        .fc_modified = 0
                        .fc_balance = CType(drSecondaryTanks("LPCBAL"), Double)
                        If drSecondaryTanks("LPLAT") <> 0 Then .fc_lat = CType(drSecondaryTanks("LPLAT"), Double)
                        If drSecondaryTanks("LPLONG") <> 0 Then .fc_long = CType(drSecondaryTanks("LPLONG"), Double)
                        If Not IsDBNull(drSecondaryTanks("CTTOWN")) Then .fc_township = CType(drSecondaryTanks("CTTOWN"), String)
                        If Not IsDBNull(drSecondaryTanks("CTCTNO")) Then .fc_contract = CType(drSecondaryTanks("CTCTNO"), Integer)
                        If Not IsDBNull(drSecondaryTanks("CTPRTP")) Then .fc_prtp = CType(drSecondaryTanks("CTPRTP"), String)
                        If Not IsDBNull(drSecondaryTanks("CTPTYP")) Then .fc_ptyp = CType(drSecondaryTanks("CTPTYP"), String)
                        If Not IsDBNull(drSecondaryTanks("LPRNOUT")) Then .fc_runout = CType(drSecondaryTanks("LPRNOUT"), String)
                        If Not IsDBNull(drSecondaryTanks("LPLKTST")) Then .fc_leak = CType(drSecondaryTanks("LPLKTST"), String)
                        If Not IsDBNull(drSecondaryTanks("LPCONTACT")) Then .fc_contact = CType(drSecondaryTanks("LPCONTACT"), String)
                        If Not IsDBNull(drSecondaryTanks("CTDTLF")) Then .fc_lastfill = Helpers.DecodeDate(CType(drSecondaryTanks("CTDTLF"), String))
                        ' The long comment is padded and cut to 512 characters, then trimmed.
                        If Not IsDBNull(drSecondaryTanks("LPCMMNT")) Then .fc_bigComment = Trim(drSecondaryTanks("LPCMMNT").ToString.PadRight(512, " ").Substring(0, 512))
                        .fc_percentfull = CType(drSecondaryTanks("LPCPCTF"), Integer)
                        .fc_overrideCOD = CType(drSecondaryTanks("LPCGCOD"), String)
                        ' A non-zero bill-to number on the tank sets fc_billTo to that account's
                        ' name; LPDT1 below can replace it.
                        If Not IsDBNull(drSecondaryTanks("CTBCNO")) Then If drSecondaryTanks("CTBCNO") <> 0 Then .fc_billTo = Trim(taA.LookupName(drSecondaryTanks("CTBCNO")))
                        If Not IsDBNull(drSecondaryTanks("CTRTSQ")) Then .fc_routeSeq = CType(drSecondaryTanks("CTRTSQ"), Integer)
                        .fc_newCall = ""
                        .fc_upr = CType(drSecondaryTanks("LPUPR"), Double)
                        ' LPLTDD is decoded, reduced to its short date string and converted back,
                        ' dropping any time of day.
                        .fc_lastDeliberyDate = CType(Helpers.DecodeDate(CType(drSecondaryTanks("LPLTDD"), String)).ToShortDateString, Date)
                        If Not IsDBNull(drSecondaryTanks("LPEYN1")) Then .fc_paytype = CType(drSecondaryTanks("LPEYN1"), String)
                        If Not IsDBNull(drSecondaryTanks("LPDSC1")) Then .fc_poNumber = CType(drSecondaryTanks("LPDSC1"), String)
                        ' The call ID is the local clock in yyyyMMddhhmmssfff, where hh is the
                        ' 12-hour hour: 2:05:09.123 in the afternoon ends in 020509123, the same
                        ' digits as that time in the morning. Existing rows get a new ID on every
                        ' download too.
                        .fc_callID = Now.ToString("yyyyMMddhhmmssfff")
                        .fc_discount = CType(drSecondaryTanks("LPMS2"), Integer)
                        ' A numeric, non-zero LPDT1 is treated as a bill-to account: its name goes
                        ' to fc_billTo and its number to fc_billToOnFly, and if the name lookup
                        ' throws the raw text is kept as the name. A numeric zero sets
                        ' fc_billToOnFly to 0 without touching the name, and non-numeric text also
                        ' gives 0.
                        Dim billtoString As String = CType(drSecondaryTanks("LPDT1"), String)
                        If IsNumeric(billtoString) Then
                            If CType(billtoString, Double) <> 0 Then
                                Try
                                    .fc_billTo = Trim(taA.LookupName(CType(billtoString, Integer)))
                                    .fc_billToOnFly = CType(billtoString, Integer)
                                Catch ex As Exception
                                    .fc_billTo = billtoString
                                End Try
                            End If
                            .fc_billToOnFly = CType(billtoString, Integer)
                        Else
                            .fc_billToOnFly = 0
                        End If
                        ' With no bill-to name from either source, the tank master supplies one
                        ' for the call's account and tank.
                        If .fc_billTo = "" Then
                            Dim tm As New dataTableAdapters.tank_masterTableAdapter
                            .fc_billTo = Trim(tm.BillToAccount(.fc_account, .fc_tank))
                        End If
                    End With
                    If add Then
                        dtOrders.Rows.Add(drwOrders)
                    End If
                Loop
                ' All merged rows are saved in one Update after the reader is exhausted; an error
                ' earlier in the loop saves none of them.
                taOrders.Update(dtOrders)
            End If
            drSecondaryTanks.Close()
            LPCMD = New OleDbCommand
            LPCMD.Connection = oconn.Connection
            ' The newest change stamp is read after the download and kept in the setting, which is
            ' what narrows the next run's select; it is stored even when the view returned no
            ' rows.
            LPCMD.CommandText = "select max(chgts) from xau7lpcall"
            My.Settings.lastCallSynch = CType(LPCMD.ExecuteScalar, String)
            LPCMD.Dispose()

        Catch ex As Exception
            Helpers.ShowEx(ex, True, Nothing)
        Finally
            ' The connection is closed whether the download succeeded or not.
            oconn.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Requests customer changes since the last customer synch stamp and parses the reply. The
    ''' request is written to a uniquely named file and posted, and the reply is saved to a second
    ''' file that ParseXML reads, with the host's current timestamp handed to it.
    ''' </summary>
    Public Sub GetCustomers()
        Dim xmlFileName = $"{Helpers.XMLPath}\{"RequestCustomers"}_{Guid.NewGuid().ToString}.{"xml"}"
        Dim myWriter As XmlTextWriter
        Dim ws As New System.Net.WebClient
        Try
            ' One of two credential pairs from settings is chosen by a Boolean setting; either way
            ' they are sent with the single post below.
            If Not My.Settings.SkyBitz Then
                ws.Credentials = New System.Net.NetworkCredential(My.Settings.iSeriesUser, My.Settings.iSeriesPassword)
            Else
                ws.Credentials = New System.Net.NetworkCredential(My.Settings.VertraxServiceUser, My.Settings.VertraxServicePassword)
            End If
            myWriter = New XmlTextWriter(xmlFileName, System.Text.Encoding.UTF8)                   'CREATE OUTGOING XMLTEXT WRITER
            myWriter.WriteStartDocument()                                                               'WRITE BEGINNING OF XML
            myWriter.WriteStartElement("SOAP-ENV", "Envelope", "http://schemas.xmlsoap.org/soap/envelope/") 'SOAP WRAPPER
            'Write Header
            XMLGeneration.XMLHeader(myWriter, "CustomerInquiry")                                 'WRITE MESSAGE REQUEST HEADER
            myWriter.WriteStartElement("SOAP-ENV:Body")                                                 'START XML BODY
            myWriter.WriteStartElement("AGVREQUEST")                                                    'BEGIN AGVREQUEST ELEMENT
            XMLGeneration.XMLRequestHeader(myWriter, My.Settings.iSeriesLib, Nothing, Nothing)

            ' The inquiry asks for changes by update time, with the starting stamp as an attribute
            ' of RequestKey.
            myWriter.WriteStartElement("CustomerInquiry")
            myWriter.WriteElementString("RequestType", "UPDATETIME")
            myWriter.WriteStartElement("RequestKey")
            Dim chgTimeStamp As String = getTimestamp()
            ' A blank stored stamp is replaced by a fixed starting stamp, written back to the
            ' setting, so the first request still has a lower bound.
            If My.Settings.LastCustSynch.Trim = "" Then
                My.Settings.LastCustSynch = "2021-08-06-00.00.04.040849"
            End If
            myWriter.WriteAttributeString("Timestamp", My.Settings.LastCustSynch)
            ' The four calls close RequestKey, CustomerInquiry, AGVREQUEST and Body in that order;
            ' WriteEndDocument then closes the Envelope.
            myWriter.WriteEndElement() 'end requestkey
            myWriter.WriteEndElement() 'end Customer Inquiry
            myWriter.WriteEndElement() 'End agvRequest
            myWriter.WriteEndElement() 'End Soap Header
            myWriter.WriteEndDocument()
            myWriter.Close()
            '==============================================================================================

            Dim sr As StreamReader = New StreamReader(xmlFileName)

            ' This request is posted as UTF-8 bytes, while the invoice and item requests are
            ' posted as ASCII.
            Dim postData As Byte() = System.Text.Encoding.UTF8.GetBytes(sr.ReadToEnd())
            sr.Dispose()
            Dim responseData As Byte() = ws.UploadData(New Uri(My.Settings.iseriesXMLPath), postData)
            Dim responseDoc As New XmlDocument
            xmlFileName = $"{Helpers.XMLPath}\{"ResponseCustomers"}_{Guid.NewGuid().ToString}.{"xml"}" 'PULL DOWN SETTINGS FOR OUTGOING FILE NAME
            ' A reply that is not well-formed XML throws here, reaches ShowEx and nothing is
            ' parsed.
            responseDoc.LoadXml(Text.Encoding.ASCII.GetString(responseData))
            responseDoc.Save(xmlFileName)
            Dim pm As New ParseXML(xmlFileName)
            ' The host's current timestamp is fetched after the reply arrives and given to the
            ' parser; getTimestamp returns Nothing if its query fails.
            pm.CurTimeStamp = getTimestamp()
            pm.DoWork()

        Catch ex As Exception
            Helpers.ShowEx(ex, True, Nothing)
        Finally
            myWriter = Nothing
            ws.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Posts one item inquiry per location in the list built below, each with the stored item synch
    ''' stamp, and parses each reply with ParseXML. A failure for one location is shown and the loop
    ''' moves on to the next.
    ''' </summary>
    Public Sub GetItems()
        ' The method does nothing when the customer synch stamp read at construction is Nothing.
        If iTime = Nothing Then Exit Sub
        Dim locs As String
        ' The loop runs from the inventory location setting to itself, so locs holds that single
        ' location and the split yields a one-element array.
        For iLoc = My.Settings.LocInv To My.Settings.LocInv
            If IsNothing(locs) Then
                locs = CType(iLoc, String)
            Else
                locs &= "," & CType(iLoc, String)
            End If
        Next
        Dim arrLocs = locs.Split(",")
        For ival = 0 To UBound(arrLocs)
            Dim xmlFileName = $"{Helpers.XMLPath}\{"RequestItems"}_{Guid.NewGuid().ToString}.{"xml"}"
            Dim myWriter As XmlTextWriter
            Dim ws As New System.Net.WebClient
            ' Unlike GetCustomers, item requests always use the primary credential pair.
            Try
                ws.Credentials = New System.Net.NetworkCredential(My.Settings.iSeriesUser, My.Settings.iSeriesPassword)
                myWriter = New XmlTextWriter(xmlFileName, System.Text.Encoding.UTF8)                   'CREATE OUTGOING XMLTEXT WRITER
                myWriter.WriteStartDocument()                                                               'WRITE BEGINNING OF XML
                myWriter.WriteStartElement("SOAP-ENV", "Envelope", "http://schemas.xmlsoap.org/soap/envelope/") 'SOAP WRAPPER
                'Write Header
                XMLGeneration.XMLHeader(myWriter, "ItemInquiry")                                 'WRITE MESSAGE REQUEST HEADER
                myWriter.WriteStartElement("SOAP-ENV:Body")                                                 'START XML BODY
                myWriter.WriteStartElement("AGVREQUEST")                                                    'BEGIN AGVREQUEST ELEMENT
                XMLGeneration.XMLRequestHeader(myWriter, My.Settings.iSeriesLib, Nothing, Nothing)
                myWriter.WriteStartElement("ItemInquiry")
                myWriter.WriteElementString("RequestType", "UPDATETIME")
                myWriter.WriteStartElement("RequestKey")
                ' Each request carries its location and the stored item stamp as attributes of
                ' RequestKey.
                myWriter.WriteAttributeString("Location", arrLocs(ival))
                myWriter.WriteAttributeString("Timestamp", My.Settings.LastItemSynch)
                myWriter.WriteEndElement() 'end requestkey
                myWriter.WriteEndElement() 'end Item Inquiry
                myWriter.WriteEndElement() 'End agvRequest
                myWriter.WriteEndElement() 'End Soap Header
                myWriter.WriteEndDocument()
                myWriter.Close()
                '==============================================================================================

                Dim sr As StreamReader = New StreamReader(xmlFileName)

                ' As with invoices, the request file is re-read and posted as ASCII bytes.
                Dim postData As Byte() = System.Text.Encoding.ASCII.GetBytes(sr.ReadToEnd())
                sr.Dispose()
                Dim responseData As Byte() = ws.UploadData(New Uri(My.Settings.iseriesXMLPath), postData)
                Dim responseDoc As New XmlDocument
                xmlFileName = $"{Helpers.XMLPath}\{"ResponseItems"}_{Guid.NewGuid().ToString}.{"xml"}" 'PULL DOWN SETTINGS FOR OUTGOING FILE NAME
                responseDoc.LoadXml(Text.Encoding.ASCII.GetString(responseData))
                responseDoc.Save(xmlFileName)
                Dim pm As New ParseXML(xmlFileName)
                pm.DoWork()

            Catch ex As Exception
                Helpers.ShowEx(ex, True, Nothing)
            Finally
                myWriter = Nothing
                ws.Dispose()
            End Try
        Next
    End Sub
    ''' <summary>
    ''' Deletes an invoice on the host by finding its batch number and calling the PCDLTTRN
    ''' procedure with batch, invoice, account and date. It returns the procedure's return code as a
    ''' string; when any step throws, the error is shown unless its text contains 0x80004005, and
    ''' Nothing is returned.
    ''' </summary>
    Public Function DeleteInvoice(ByVal acct As Long, inv As Long, invDate As Date)
        Dim oraConn As New OleDbConnection
        Dim rCode As String
        Dim myConn As New oConn
        Try
            oraConn = myConn.Connection
            oraConn.Open()
            ' The library-list procedure runs on this connection before any query; its own errors
            ' are swallowed inside Uasetlibl.
            Uasetlibl(oraConn)
            Dim oComm As New OleDbCommand("select thbtch from u4trnh where thcno = ? and thivdt = ? and thinv# = ?", oraConn)
            oComm.Parameters.Add("@thcno", OleDbType.Integer).Value = acct
            ' The date goes in as the eight-digit number its yyyyMMdd text forms, converted to an
            ' Integer.
            oComm.Parameters.Add("@thivdt", OleDbType.Integer).Value = invDate.ToString("yyyyMMdd")
            oComm.Parameters.Add("@thinv#", OleDbType.Integer).Value = inv
            oComm.Prepare()
            ' With no matching row ExecuteScalar returns Nothing, which CType turns into batch 0,
            ' and the procedure is still called with it.
            Dim batchNumber As Integer = CType(oComm.ExecuteScalar, Integer)
            ' The five parameters are bound by position in the procedure's order; the last is
            ' input-output, seeded with 0 and read back as the return code after the call.
            oComm = New OleDbCommand("PCDLTTRN", oraConn)
            oComm.CommandType = CommandType.StoredProcedure
            oComm.Parameters.Add("@DLBTCH", OleDbType.Integer).Direction = ParameterDirection.Input
            oComm.Parameters(0).Value = batchNumber
            oComm.Parameters.Add("@DLINV", OleDbType.Integer).Direction = ParameterDirection.Input
            oComm.Parameters(1).Value = inv
            oComm.Parameters.Add("@DLCNO", OleDbType.Integer).Direction = ParameterDirection.Input
            oComm.Parameters(2).Value = acct
            oComm.Parameters.Add("@DLIVDT", OleDbType.DBDate).Direction = ParameterDirection.Input
            oComm.Parameters(3).Value = invDate
            oComm.Parameters.Add("@RC", OleDbType.Integer).Direction = ParameterDirection.InputOutput
            oComm.Parameters(4).Value = 0
            oComm.ExecuteNonQuery()
            rCode = CType(oComm.Parameters(4).Value, String)
            oraConn.Close()
            oComm.Dispose()
            oraConn.Dispose()
        Catch ex As Exception
            If Not ex.ToString.Contains("0x80004005") Then Helpers.ShowEx(ex, False, Nothing)
        End Try
        Return rCode
    End Function

    ''' <summary>
    ''' Returns the database server's current timestamp as a string by selecting CURRENT_TIMESTAMP
    ''' from a customer table; ExecuteScalar takes the first row, so the table must hold at least
    ''' one row, and on an empty table or any error the result is Nothing.
    ''' </summary>
    Public Function getTimestamp()
        Dim oconn As New oConn
        Dim s As String
        Try
            Dim sql As String
            Dim LPCMD As New OleDbCommand
            LPCMD.Connection = oconn.Connection
            If Not oconn.IsOpen Then oconn.Open()
            sql = "SELECT CURRENT_TIMESTAMP from U4CSTMR"

            LPCMD.CommandText = sql
            LPCMD.Prepare()
            s = CType(LPCMD.ExecuteScalar, String)
        Catch ex As Exception
        End Try
        Return s
    End Function

    ''' <summary>
    ''' Calls the library-list procedure with a one-letter argument taken from the library setting;
    ''' it is Shared, so it can run on any open connection, and every error, including a setting
    ''' shorter than three characters, is swallowed.
    ''' </summary>
    Shared Function Uasetlibl(con As OleDbConnection)
        Try
            ' Substring(2, 1) takes the third character, upper-cased: a library setting of "abxyz"
            ' passes 'X'.
            Dim strQ As String = $"CALL qusrsys.uasetlibl('{My.Settings.iSeriesLib.Substring(2, 1).ToUpper}')"
            Dim cmd As New OleDbCommand(strQ, con)
            cmd.Connection = con
            cmd.CommandText = strQ
            cmd.Prepare()
            cmd.ExecuteNonQuery()
            cmd.Dispose()

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Imports delivery tickets from an XML file into the local invoice tables. For each child of
    ''' the first DELIVERIES element it gathers the ticket's fields, deletes any local header and
    ''' lines for the same invoice, account and date, and writes a product or payment line followed
    ''' by up to four miscellaneous charge lines, each with its own header row whose modified flag
    ''' is 1. A Nothing path or a missing file does nothing; an uncaught error ends the import at
    ''' ShowEx, leaving tickets already written in place.
    ''' </summary>
    Public Sub importVertrax(ByVal xmlFile As String, Optional autopull As Boolean = False)
        Dim _mydata As New data
        Dim DueDateCalc As DueDate
        Dim ofd As New OpenFileDialog
        Dim taTank As New dataTableAdapters.tank_masterTableAdapter
        Dim dtTank As New data.tank_masterDataTable
        Try
            If xmlFile <> Nothing And File.Exists(xmlFile) Then
                Dim myDoc As New XmlDocument
                myDoc.Load(xmlFile)
                Dim pmt As Boolean = False
                Dim mDiscount As Long = 0
                Dim SequenceNumber As Long = 1
                Dim taID As New dataTableAdapters.invoice_detailTableAdapter
                Dim taIH As New dataTableAdapters.invoice_headerTableAdapter
                '      Vertrax 
                ' doing G/L pricing.
                'so we will put in three lines
                '1 - product
                'the most confusing thing here is when the GL adjustment and modifications are going to change.

                'Transaction folder.
                Dim invoiceNumber As Long, Account As Long, Location As Long, délivry_Driver As Long, TruckHost As Long, ProductHostId As String, NetGallons As Double, PriceUsed As Double, SalesTax As Double,
                    DeliveryTotal As Double, DiscountCode As Integer, PercentAfter As Double, LocationSeq As Long,
                    DeliveryMiscCharge1PC As String, DeliveryMiscCharge1NET As Double, DeliveryMiscCharge1Total As Double,
                    DeliveryMiscCharge2PC As String, DeliveryMiscCharge2NET As Double, DeliveryMiscCharge2Total As Double,
                    DeliveryMiscCharge3PC As String, DeliveryMiscCharge3NET As Double, DeliveryMiscCharge3Total As Double,
                    DeliveryMiscCharge4PC As String, DeliveryMiscCharge4NET As Double, DeliveryMiscCharge4Total As Double,
                    FuelDetailRow As data.invoice_detailRow, FuelHeaderRow As data.invoice_headerRow

                'Get each fuelTransaction
                Dim deliveryDateText As String
                Dim driverPaymentId As Double, driverPaymentMethod As String, driverPaymentInfo As String

                Dim xnodeList As XmlNodeList
                Dim xnode, childNode As XmlNode
                ' Only the first DELIVERIES element is read; a file without one leaves xnode as
                ' Nothing and the loop below throws.
                xnodeList = myDoc.GetElementsByTagName("DELIVERIES")
                xnode = xnodeList(0)
                taTank.Fill(dtTank)

                ' Each child element is one ticket; its children are matched by exact name and any
                ' other name is ignored, so a field the ticket lacks keeps the value left by the
                ' reset at the end of the previous ticket.
                For Each childNode In xnode.ChildNodes
                    For Each deliveryChildNode As XmlNode In childNode.ChildNodes
                        Select Case deliveryChildNode.Name
                            Case "TICKET_ID"
                                invoiceNumber = CType(deliveryChildNode.InnerText, Long)
                            Case "ACCOUNT_ID"
                                ' A non-numeric account becomes 0 and a non-numeric location ID
                                ' becomes tank 1; the other numeric fields are converted directly,
                                ' and a value that does not convert throws and ends the import.
                                If Not IsNumeric(deliveryChildNode.InnerText) Then
                                    Account = 0
                                Else
                                    Account = CType(deliveryChildNode.InnerText, Long)
                                End If
                            Case "BRANCH"
                                Location = CType(deliveryChildNode.InnerText, Long)
                            Case "LOCATION_ID"
                                If Not IsNumeric(deliveryChildNode.InnerText) Then
                                    LocationSeq = 1
                                Else
                                    LocationSeq = CType(deliveryChildNode.InnerText, Long)
                                End If
                            Case "DRIVER_HOST_ID"
                                délivry_Driver = CType(deliveryChildNode.InnerText, Long)

                            Case "TRUCK_HOST_ID"
                                ' The truck ID keeps only its first run of digits, so "TRK12B"
                                ' gives 12; text with no digits yields an empty match and the
                                ' conversion throws.
                                Dim rx As New System.Text.RegularExpressions.Regex("\d+")
                                Dim rxMatch As System.Text.RegularExpressions.Match
                                rxMatch = rx.Match(deliveryChildNode.InnerText)
                                TruckHost = CType(rxMatch.ToString, Long)
                            Case "PRODUCT_HOST_ID"
                                ProductHostId = deliveryChildNode.InnerText
                            Case "NET_GALLONS"
                                NetGallons = CType(deliveryChildNode.InnerText, Double)
                            Case "PRICE_USED"
                                PriceUsed = CType(deliveryChildNode.InnerText, Double)
                            Case "SALES_TAX"
                                SalesTax = CType(deliveryChildNode.InnerText, Double)
                            Case "DELIVERY_TOTAL"
                                DeliveryTotal = CType(deliveryChildNode.InnerText, Double)
                            Case "DISCOUNT_CODE"
                                mDiscount = CType(deliveryChildNode.InnerText, Long)
                            Case "PERCENTAFTER"
                                PercentAfter = CType(deliveryChildNode.InnerText, Double)
                            ' The end time is reduced to a short date string when it parses as a
                            ' date; that text is later converted back to a Date for the invoice
                            ' keys, so the invoice date carries no time of day.
                            Case "DELIVERY_END_DATETIME"
                                deliveryDateText = deliveryChildNode.InnerText
                                If IsDate(deliveryDateText) Then
                                    deliveryDateText = CType(deliveryDateText, Date).ToShortDateString
                                End If
                            Case "DELIVERY_MISC_CHARGE1PC"
                                DeliveryMiscCharge1PC = deliveryChildNode.InnerText
                            Case "DELIVERY_MISC_CHARGE1NET"
                                DeliveryMiscCharge1NET = CType(deliveryChildNode.InnerText, Double)
                            Case "DELIVERY_MISC_CHARGE1Total"
                                DeliveryMiscCharge1Total = CType(deliveryChildNode.InnerText, Double)
                            Case "DELIVERY_MISC_CHARGE2PC"
                                DeliveryMiscCharge2PC = deliveryChildNode.InnerText
                            Case "DELIVERY_MISC_CHARGE2NET"
                                DeliveryMiscCharge2NET = CType(deliveryChildNode.InnerText, Double)
                            Case "DELIVERY_MISC_CHARGE2Total"
                                DeliveryMiscCharge2Total = CType(deliveryChildNode.InnerText, Double)
                            Case "DELIVERY_MISC_CHARGE3PC"
                                DeliveryMiscCharge3PC = deliveryChildNode.InnerText
                            Case "DELIVERY_MISC_CHARGE3NET"
                                DeliveryMiscCharge3NET = CType(deliveryChildNode.InnerText, Double)
                            Case "DELIVERY_MISC_CHARGE3TOTAL"
                                DeliveryMiscCharge3Total = CType(deliveryChildNode.InnerText, Double)
                            Case "DELIVERY_MISC_CHARGE4PC"
                                DeliveryMiscCharge4PC = deliveryChildNode.InnerText
                            Case "DELIVERY_MISC_CHARGE4NET"
                                DeliveryMiscCharge4NET = CType(deliveryChildNode.InnerText, Double)
                            Case "DELIVERY_MISC_CHARGE4Total"
                                DeliveryMiscCharge4Total = CType(deliveryChildNode.InnerText, Double)
                            ' The nested payment block may carry its own end time, which replaces
                            ' the one read earlier, plus the payment amount, method and info;
                            ' blank values leave the earlier values in place.
                            Case "DELIVERY_PAYMENT"
                                For Each payChildNode As XmlNode In deliveryChildNode.ChildNodes
                                    Select Case payChildNode.Name
                                        Case "DELIVERY_END_DATETIME"
                                            deliveryDateText = payChildNode.InnerText
                                            If IsDate(deliveryDateText) Then
                                                deliveryDateText = CType(deliveryDateText, Date).ToShortDateString
                                            End If
                                        Case "DELIVERY_PAYMENT" '<DELIVERY_PAYMENT>33.70</DELIVERY_PAYMENT>
                                            If payChildNode.InnerText.Trim <> "" Then
                                                driverPaymentId = CType(payChildNode.InnerText, Double)
                                            End If
                                        Case "DELIVERY_PAYMENT_METHOD" '<DELIVERY_PAYMENT_METHOD>CK</DELIVERY_PAYMENT_METHOD>
                                            If payChildNode.InnerText.Trim <> "" Then
                                                driverPaymentMethod = payChildNode.InnerText
                                            End If
                                        Case "DELIVERY_PAYMENT_INFO"
                                            If payChildNode.InnerText.Trim <> "" Then
                                                driverPaymentInfo = payChildNode.InnerText
                                            End If
                                    End Select
                                Next
                        End Select
                    Next
                    ' Sales amount is gallons times price, rounded to two places when stored:
                    ' 150.5 gallons at 2.899 gives 436.2995, stored as 436.3.
                    Dim salesAmt As Double = NetGallons * PriceUsed
                    Dim fullOrder As Long = 2
                    '<DELIVERY_INVOICE_TYPE_ID>PUMP-CUSTOMER
                    If driverPaymentId <> 0 Then
                        fullOrder = 1
                    End If
                    ' The transaction code starts at 2 and becomes 1 when the driver took a
                    ' payment; a payment with zero gallons also marks the ticket as a pure
                    ' payment, which later switches the line to code 3.
                    If driverPaymentId <> 0 And NetGallons = 0 Then
                        pmt = True
                    End If
                    'Now we wipe out the Invocie Data
                    Try
                        'Doing header
                        taIH.Fill_Invoice_Account_Date(_mydata.invoice_header, CType(invoiceNumber, Integer), CType(Account, Integer), CType(deliveryDateText, Date))
                        ' An existing header is deleted only when exactly one matches; errors here
                        ' are swallowed so the import continues.
                        If _mydata.invoice_header.Rows.Count = 1 Then
                            FuelHeaderRow = CType(_mydata.invoice_header.Rows(0), data.invoice_headerRow)
                            FuelHeaderRow.Delete()
                            taIH.Update(_mydata.invoice_header)
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        'Try to Empty details, except instance we don't want it.
                        taID.Fill_Invoice_Account_Date_Seq(_mydata.invoice_detail, CType(invoiceNumber, Integer), CType(Account, Integer), CType(deliveryDateText, Date))
                        ' All existing lines for the invoice, account and date are deleted before
                        ' new ones are written, so importing the same ticket again replaces its
                        ' lines rather than adding to them.
                        If _mydata.invoice_detail.Rows.Count = 0 Then
                        Else
                            For Each FuelDetailRow In _mydata.invoice_detail.Rows
                                FuelDetailRow.Delete()
                            Next
                            taID.Update(_mydata.invoice_detail)
                        End If
                    Catch ex As Exception
                    End Try
                    'do we want them? If so put in prepared statement  (or do I have to do it through XML)
                    'create the id 1 first.
                    'then create the id3 second , if there is a discount to make (as extended amount. if it's a tax city or town, ie PA, then add those as id's.
                    'transactioncode 6 for tax codes, 
                    DueDateCalc = New DueDate(deliveryDateText, "1", DiscountCode, My.Settings.FirstDay) 'just pass in whatever for term.
                    ' Each ticket's main line gets sequence 1 and the ticket account as both
                    ' account and tank customer; the due date comes from DueDate built from the
                    ' delivery date.
                    FuelDetailRow = _mydata.invoice_detail.Newinvoice_detailRow
                    FuelHeaderRow = _mydata.invoice_header.Newinvoice_headerRow
                    With FuelDetailRow
                        .id_account = Account
                        .id_invdate = deliveryDateText
                        .id_invoice = invoiceNumber
                        .id_loc = Location
                        .id_driver = délivry_Driver
                        .id_term = 1
                        .id_seq = SequenceNumber
                        .id_ddcno = Account
                        .id_duedate = DueDateCalc.Value
                        .id_tank = LocationSeq
                        .id_percentfull = PercentAfter
                        ' The percent after delivery is kept twice, once as read and once as a
                        ' whole number; the Long conversion uses banker's rounding, so 62.5
                        ' becomes 62 and 63.5 becomes 64.
                        .id_full = CType(PercentAfter, Long)
                        .id_discount = mDiscount
                    End With
                    With FuelHeaderRow
                        .ih_duedate = DueDateCalc.Value
                        .ih_account = Account
                        .ih_driver = délivry_Driver
                        .ih_invdate = deliveryDateText
                        .ih_invoice = invoiceNumber
                        .ih_modified = 1
                        .ih_updated = Date.Now
                        .ih_loc = Location
                        .ih_runout = "N"
                        .ih_billthru = Account
                    End With

                    ' A driver payment marks the main line's pay type as "1".
                    If driverPaymentId <> 0 Then
                        'should be two lines. 1 the total in cash or check.
                        fullOrder = 1
                        FuelDetailRow.id_paytype = "1"
                    End If
                    Dim trantype As String = "R"
                    'it could also be negative driver payements.

                    'Check Budget Billing
                    Dim acctInfo As New AccountInfo(Account)
                    ' An account with a non-zero budget balance or budget payment gets trantype
                    ' "B" on its product line and on every charge line; others get "R".
                    If acctInfo.BudgetBalance <> 0 Or acctInfo.BudgetPayment <> 0 Then
                        trantype = "B"
                    End If
                    ' For a pure payment the amount is negated and used for the line amount,
                    ' header amount and header balance: a payment of 33.70 becomes -33.70 on all
                    ' three. Quantity, price, item and trantype are not set on such a line.
                    If pmt Then
                        fullOrder = 3
                        FuelDetailRow.id_trancode = CType(fullOrder, String)
                        driverPaymentId = driverPaymentId * -1
                        FuelDetailRow.id_desc = "Payment - Thank You!!!"
                        FuelDetailRow.id_amt = CType(FormatNumber(driverPaymentId, 2), Double)
                        FuelHeaderRow.ih_amount = CType(FormatNumber(driverPaymentId, 2), Double)
                        FuelHeaderRow.ih_balance = CType(FormatNumber(driverPaymentId, 2), Double)
                    Else
                        FuelDetailRow.id_qty = NetGallons
                        FuelDetailRow.id_upr = PriceUsed
                        FuelDetailRow.id_amt = CType(FormatNumber(salesAmt, 2), Double)
                        FuelDetailRow.id_percentfull = CType(PercentAfter, Long)
                        FuelDetailRow.id_trancode = CType(fullOrder, String)
                        FuelDetailRow.id_desc = Helpers.ItemDescription(ProductHostId.Trim, 45)
                        FuelDetailRow.id_trantype = trantype
                        FuelDetailRow.id_item = ProductHostId.Trim
                        FuelHeaderRow.ih_amount = CType(FormatNumber(DeliveryTotal, 2), Double)
                        FuelHeaderRow.ih_balance = CType(FormatNumber(DeliveryTotal, 2), Double)
                    End If
                    ' A row the table rejects, such as one whose key is already present, is
                    ' dropped silently; the Update calls below still run.
                    Try
                        _mydata.invoice_detail.Rows.Add(FuelDetailRow)
                    Catch ex As Exception
                    End Try
                    Try
                        _mydata.invoice_header.Rows.Add(FuelHeaderRow)
                    Catch ex As Exception
                    End Try
                    taID.Update(_mydata.invoice_detail)
                    taIH.Update(_mydata.invoice_header)
                    SequenceNumber = SequenceNumber + 1
                    ' The charge lines below are billed to the account the tank master gives for
                    ' this account and tank.
                    Dim billTo = CType(taTank.BillToAcctNum(Account, LocationSeq), Long)
                    'now to bill to 
                    If DeliveryMiscCharge1PC <> "" Then
                        ' Each charge with a non-empty code adds a quantity-1 line priced at the
                        ' charge's net amount and totalling its charge total, billed to billTo
                        ' while keeping the ticket account as tank customer, plus a header row for
                        ' the ticket account; tank, percent and discount are zeroed.
                        DueDateCalc = New DueDate(deliveryDateText, "1", DiscountCode, My.Settings.FirstDay) 'just pass in whatever for term.
                        FuelDetailRow = _mydata.invoice_detail.Newinvoice_detailRow
                        FuelHeaderRow = _mydata.invoice_header.Newinvoice_headerRow
                        With FuelDetailRow
                            .id_account = billTo
                            .id_invdate = deliveryDateText
                            .id_invoice = invoiceNumber
                            .id_loc = Location
                            .id_driver = délivry_Driver
                            .id_term = 1
                            .id_seq = SequenceNumber
                            .id_ddcno = Account
                            .id_duedate = DueDateCalc.Value
                            .id_tank = 0
                            .id_percentfull = 0
                            .id_full = 0
                            .id_discount = 0
                        End With
                        With FuelHeaderRow
                            .ih_duedate = DueDateCalc.Value
                            .ih_account = Account
                            .ih_driver = délivry_Driver
                            .ih_invdate = deliveryDateText
                            .ih_invoice = invoiceNumber
                            .ih_modified = 1
                            .ih_updated = Date.Now
                            .ih_loc = Location
                            .ih_runout = "N"
                            .ih_billthru = Account
                        End With
                        If driverPaymentId <> 0 Then
                            'should be two lines. 1 the total in cash or check.
                            fullOrder = 1
                            FuelDetailRow.id_paytype = "1"
                        End If
                        'it could also be negative driver payements.

                        'Check Budget Billing
                        If acctInfo.BudgetBalance <> 0 Or acctInfo.BudgetPayment <> 0 Then
                            trantype = "B"
                        End If

                        FuelDetailRow.id_qty = 1
                        FuelDetailRow.id_upr = DeliveryMiscCharge1NET
                        FuelDetailRow.id_amt = CType(FormatNumber(DeliveryMiscCharge1Total, 2), Double)
                        FuelDetailRow.id_percentfull = 0
                        ' The code is 1 whenever the ticket had a payment, since the check above
                        ' resets it, and otherwise the 2 the main line used.
                        FuelDetailRow.id_trancode = CType(fullOrder, String)
                        FuelDetailRow.id_desc = Helpers.ItemDescription(DeliveryMiscCharge1PC.Trim, 45)
                        FuelDetailRow.id_trantype = trantype
                        FuelDetailRow.id_item = DeliveryMiscCharge1PC.Trim
                        FuelHeaderRow.ih_amount = CType(FormatNumber(DeliveryMiscCharge1Total, 2), Double)
                        FuelHeaderRow.ih_balance = CType(FormatNumber(DeliveryMiscCharge1Total, 2), Double)
                        Try
                            _mydata.invoice_detail.Rows.Add(FuelDetailRow)
                        Catch ex As Exception
                        End Try
                        Try
                            _mydata.invoice_header.Rows.Add(FuelHeaderRow)
                        Catch ex As Exception
                        End Try
                        taID.Update(_mydata.invoice_detail)
                        taIH.Update(_mydata.invoice_header)

                    End If
                    SequenceNumber = SequenceNumber + 1
                    If DeliveryMiscCharge2PC <> "" Then
                        DueDateCalc = New DueDate(deliveryDateText, "1", DiscountCode, My.Settings.FirstDay) 'just pass in whatever for term.
                        FuelDetailRow = _mydata.invoice_detail.Newinvoice_detailRow
                        FuelHeaderRow = _mydata.invoice_header.Newinvoice_headerRow
                        With FuelDetailRow
                            .id_account = billTo
                            .id_invdate = deliveryDateText
                            .id_invoice = invoiceNumber
                            .id_loc = Location
                            .id_driver = délivry_Driver
                            .id_term = 1
                            .id_seq = SequenceNumber
                            .id_ddcno = Account
                            .id_duedate = DueDateCalc.Value
                            .id_tank = 0
                            .id_percentfull = 0
                            .id_full = 0
                            .id_discount = 0
                        End With
                        With FuelHeaderRow
                            .ih_duedate = DueDateCalc.Value
                            .ih_account = Account
                            .ih_driver = délivry_Driver
                            .ih_invdate = deliveryDateText
                            .ih_invoice = invoiceNumber
                            .ih_modified = 1
                            .ih_updated = Date.Now
                            .ih_loc = Location
                            .ih_runout = "N"
                            .ih_billthru = Account
                        End With
                        If driverPaymentId <> 0 Then
                            'should be two lines. 1 the total in cash or check.
                            fullOrder = 1
                            FuelDetailRow.id_paytype = "1"
                        End If
                        'it could also be negative driver payements.

                        'Check Budget Billing
                        If acctInfo.BudgetBalance <> 0 Or acctInfo.BudgetPayment <> 0 Then
                            trantype = "B"
                        End If
                        FuelDetailRow.id_qty = 1
                        FuelDetailRow.id_upr = DeliveryMiscCharge2NET
                        FuelDetailRow.id_amt = CType(FormatNumber(DeliveryMiscCharge2Total, 2), Double)
                        FuelDetailRow.id_percentfull = 0
                        FuelDetailRow.id_trancode = CType(fullOrder, String)
                        FuelDetailRow.id_desc = Helpers.ItemDescription(DeliveryMiscCharge2PC.Trim, 45)
                        FuelDetailRow.id_trantype = trantype
                        FuelDetailRow.id_item = DeliveryMiscCharge2PC.Trim
                        FuelHeaderRow.ih_amount = CType(FormatNumber(DeliveryMiscCharge2Total, 2), Double)
                        FuelHeaderRow.ih_balance = CType(FormatNumber(DeliveryMiscCharge2Total, 2), Double)
                        Try
                            _mydata.invoice_detail.Rows.Add(FuelDetailRow)
                        Catch ex As Exception
                        End Try
                        Try
                            _mydata.invoice_header.Rows.Add(FuelHeaderRow)
                        Catch ex As Exception
                        End Try
                        taID.Update(_mydata.invoice_detail)
                        taIH.Update(_mydata.invoice_header)

                    End If
                    SequenceNumber = SequenceNumber + 1
                    If DeliveryMiscCharge3PC <> "" Then
                        DueDateCalc = New DueDate(deliveryDateText, "1", DiscountCode, My.Settings.FirstDay) 'just pass in whatever for term.
                        FuelDetailRow = _mydata.invoice_detail.Newinvoice_detailRow
                        FuelHeaderRow = _mydata.invoice_header.Newinvoice_headerRow
                        With FuelDetailRow
                            .id_account = billTo
                            .id_invdate = deliveryDateText
                            .id_invoice = invoiceNumber
                            .id_loc = Location
                            .id_driver = délivry_Driver
                            .id_term = 1
                            .id_seq = SequenceNumber
                            .id_ddcno = Account
                            .id_duedate = DueDateCalc.Value
                            .id_tank = 0
                            .id_percentfull = 0
                            .id_full = 0
                            .id_discount = 0
                        End With
                        With FuelHeaderRow
                            .ih_duedate = DueDateCalc.Value
                            .ih_account = Account
                            .ih_driver = délivry_Driver
                            .ih_invdate = deliveryDateText
                            .ih_invoice = invoiceNumber
                            .ih_modified = 1
                            .ih_updated = Date.Now
                            .ih_loc = Location
                            .ih_runout = "N"
                            .ih_billthru = Account
                        End With
                        If driverPaymentId <> 0 Then
                            'should be two lines. 1 the total in cash or check.
                            fullOrder = 1
                            FuelDetailRow.id_paytype = "1"
                        End If
                        'it could also be negative driver payements.

                        'Check Budget Billing
                        If acctInfo.BudgetBalance <> 0 Or acctInfo.BudgetPayment <> 0 Then
                            trantype = "B"
                        End If

                        FuelDetailRow.id_qty = 1
                        FuelDetailRow.id_upr = DeliveryMiscCharge3NET
                        FuelDetailRow.id_amt = CType(FormatNumber(DeliveryMiscCharge3Total, 2), Double)
                        FuelDetailRow.id_percentfull = 0
                        FuelDetailRow.id_trancode = CType(fullOrder, String)
                        FuelDetailRow.id_desc = Helpers.ItemDescription(DeliveryMiscCharge3PC.Trim, 45)
                        FuelDetailRow.id_trantype = trantype
                        FuelDetailRow.id_item = DeliveryMiscCharge3PC.Trim
                        FuelHeaderRow.ih_amount = CType(FormatNumber(DeliveryMiscCharge3Total, 2), Double)
                        FuelHeaderRow.ih_balance = CType(FormatNumber(DeliveryMiscCharge3Total, 2), Double)
                        Try
                            _mydata.invoice_detail.Rows.Add(FuelDetailRow)
                        Catch ex As Exception
                        End Try
                        Try
                            _mydata.invoice_header.Rows.Add(FuelHeaderRow)
                        Catch ex As Exception
                        End Try
                        taID.Update(_mydata.invoice_detail)
                        taIH.Update(_mydata.invoice_header)

                    End If
                    SequenceNumber = SequenceNumber + 1
                    If DeliveryMiscCharge4PC <> "" Then
                        DueDateCalc = New DueDate(deliveryDateText, "1", DiscountCode, My.Settings.FirstDay) 'just pass in whatever for term.
                        FuelDetailRow = _mydata.invoice_detail.Newinvoice_detailRow
                        FuelHeaderRow = _mydata.invoice_header.Newinvoice_headerRow
                        With FuelDetailRow
                            .id_account = billTo
                            .id_invdate = deliveryDateText
                            .id_invoice = invoiceNumber
                            .id_loc = Location
                            .id_driver = délivry_Driver
                            .id_term = 1
                            .id_seq = SequenceNumber
                            .id_ddcno = Account
                            .id_duedate = DueDateCalc.Value
                            .id_tank = 0
                            .id_percentfull = 0
                            .id_full = 0
                            .id_discount = 0
                        End With
                        With FuelHeaderRow
                            .ih_duedate = DueDateCalc.Value
                            .ih_account = Account
                            .ih_driver = délivry_Driver
                            .ih_invdate = deliveryDateText
                            .ih_invoice = invoiceNumber
                            .ih_modified = 1
                            .ih_updated = Date.Now
                            .ih_loc = Location
                            .ih_runout = "N"
                            .ih_billthru = Account
                        End With
                        If driverPaymentId <> 0 Then
                            'should be two lines. 1 the total in cash or check.
                            fullOrder = 1
                            FuelDetailRow.id_paytype = "1"
                        End If
                        'it could also be negative driver payements.

                        'Check Budget Billing
                        If acctInfo.BudgetBalance <> 0 Or acctInfo.BudgetPayment <> 0 Then
                            trantype = "B"
                        End If
                        FuelDetailRow.id_qty = 1
                        FuelDetailRow.id_upr = DeliveryMiscCharge4NET
                        FuelDetailRow.id_amt = CType(FormatNumber(DeliveryMiscCharge4Total, 2), Double)
                        FuelDetailRow.id_percentfull = 0
                        FuelDetailRow.id_trancode = CType(fullOrder, String)
                        FuelDetailRow.id_desc = Helpers.ItemDescription(DeliveryMiscCharge4PC.Trim, 45)
                        FuelDetailRow.id_trantype = trantype
                        FuelDetailRow.id_item = DeliveryMiscCharge4PC.Trim
                        FuelHeaderRow.ih_amount = CType(FormatNumber(DeliveryMiscCharge4Total, 2), Double)
                        FuelHeaderRow.ih_balance = CType(FormatNumber(DeliveryMiscCharge4Total, 2), Double)
                        Try
                            _mydata.invoice_detail.Rows.Add(FuelDetailRow)
                        Catch ex As Exception
                        End Try
                        Try
                            _mydata.invoice_header.Rows.Add(FuelHeaderRow)
                        Catch ex As Exception
                        End Try
                        taID.Update(_mydata.invoice_detail)
                        taIH.Update(_mydata.invoice_header)

                    End If
                    ' Every ticket field is reset before the next ticket, so a field the next
                    ' ticket lacks reads as zero or empty instead of this ticket's value; clearing
                    ' the charge codes is what stops charge lines from repeating on the next
                    ' ticket.
                    SequenceNumber = 1
                    invoiceNumber = 0
                    Account = 0
                    Location = 0
                    délivry_Driver = 0
                    TruckHost = 0
                    ProductHostId = ""
                    NetGallons = 0
                    PriceUsed = 0
                    DeliveryTotal = 0
                    SalesTax = 0
                    PercentAfter = 0
                    deliveryDateText = ""
                    DiscountCode = 0
                    LocationSeq = 0
                    driverPaymentId = 0
                    driverPaymentInfo = 0
                    driverPaymentMethod = ""
                    pmt = False
                    mDiscount = 0
                    salesAmt = 0
                    DeliveryMiscCharge1PC = ""
                    DeliveryMiscCharge2PC = ""
                    DeliveryMiscCharge3PC = ""
                    DeliveryMiscCharge4PC = ""
                Next
                ' The completion message appears only for a manual import.
                If Not autopull Then MsgBox("import complete")
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ofd.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Downloads delivery files from the configured deliveries URL and imports each one. Manually,
    ''' the user picks one date in a dialog; automatically, it takes yesterday, or on a Monday the
    ''' three days before, and then starts an upload through a new synch object. Each day's file is
    ''' saved in the application's xml folder with the day's yyyyMMdd in its name, replacing a file
    ''' for the same day.
    ''' </summary>
    Public Sub VertraxInvoicePull(Optional autoPull As Boolean = False)
        Dim reportDate As New VertraxReportDate
        Dim invoiceDate As Date
        Dim fileName As String
        Dim vertraxClient As New Net.WebClient
        Dim fileContent As String
        Dim vertraxUrl As String = My.Settings.VertraxDeliveriesURL
        If Not autoPull Then
            ' Any dialog result other than OK does nothing.
            Select Case reportDate.ShowDialog()
                Case DialogResult.OK
                    'pull
                    invoiceDate = CType(reportDate.reportDate.ToShortDateString, Date)
                    ' The date is appended to the URL in its culture-dependent string form, so the
                    ' URL's date text follows the machine's short date format.
                    vertraxUrl &= CType(invoiceDate, String)
                    Dim httpreq As System.Net.HttpWebRequest
                    httpreq = CType(Net.WebRequest.Create(vertraxUrl), Net.HttpWebRequest)
                    Dim httpres As System.Net.HttpWebResponse
                    ' This first request only obtains the status code for the error message;
                    ' GetResponse throws for error statuses, so the message below is reached only
                    ' when a success status comes with an empty body, such as 204. The file is
                    ' then fetched by a second request.
                    httpres = CType(httpreq.GetResponse, Net.HttpWebResponse)

                    Dim sStatus As String = CType(CInt(httpres.StatusCode), String)
                    httpres.Close()
                    fileContent = vertraxClient.DownloadString(vertraxUrl)
                    If fileContent.Trim = "" Then
                        MessageBox.Show(sStatus & " -  " & vertraxStatusDescs(sStatus), "Problem Getting Delivery Listing", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Exit Sub
                    End If
                    ' The manual path imports through a new instance with the completion message
                    ' enabled.
                    fileName = $"{My.Application.Info.DirectoryPath}\xml\vertraxInvoices{invoiceDate.ToString("yyyyMMdd")}.xml"
                    Dim invoicefile As New IO.StreamWriter(fileName)
                    invoicefile.Write(fileContent)
                    invoicefile.Close()
                    Dim backWorker As New BackgroundTransfer
                    backWorker.importVertrax(fileName, False)
            End Select
        Else
            ' On days other than Monday only yesterday is pulled and imported without messages,
            ' and the upload follows.
            If Today.DayOfWeek <> DayOfWeek.Monday Then
                Dim invoiceDay = Today.AddDays(-1)
                vertraxUrl &= CType(invoiceDay, String)
                fileContent = vertraxClient.DownloadString(vertraxUrl)
                fileName = $"{My.Application.Info.DirectoryPath}\xml\vertraxInvoices{invoiceDay.ToString("yyyyMMdd")}.xml"
                Dim invoicefile As New IO.StreamWriter(fileName)
                invoicefile.Write(fileContent)
                invoicefile.Close()
                Dim backWorker As New BackgroundTransfer
                backWorker.importVertrax(fileName, True)
                Dim iSeries As New iSeriesSynch
                iSeries.uploadData()
            Else
                ' On a Monday i runs 1 to 3, pulling Sunday, Saturday and Friday in that order,
                ' each imported before the next is fetched; the upload runs once after all three.
                For i = 1 To 3
                    Dim invoiceDay = Today.AddDays(0 - i)
                    vertraxUrl &= CType(invoiceDay, String)
                    fileContent = vertraxClient.DownloadString(vertraxUrl)
                    fileName = $"{My.Application.Info.DirectoryPath}\xml\vertraxInvoices{invoiceDay.ToString("yyyyMMdd")}.xml"
                    Dim invoicefile As New IO.StreamWriter(fileName)
                    invoicefile.Write(fileContent)
                    invoicefile.Close()
                    Dim backWorker As New BackgroundTransfer
                    backWorker.importVertrax(fileName, True)
                    fileContent = Nothing
                    fileName = Nothing
                    ' The URL is reset from the setting after each day because the date was
                    ' appended to it; without the reset the next day's date would follow the
                    ' previous one in the same URL.
                    vertraxUrl = My.Settings.VertraxDeliveriesURL
                Next
                Dim iSeries As New iSeriesSynch
                iSeries.uploadData()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Maps an HTTP status code, as text, to a short upper-case label for the error message; a code
    ''' not listed, such as "418", falls through and returns Nothing, which the message shows as
    ''' nothing after the dash.
    ''' </summary>
    Private Function vertraxStatusDescs(statusCode As String)
        Select Case statusCode
            Case "100"
                Return "CONTINUE"
            Case "101"
                Return "SWITCH PROTOCOLS"
            Case "200"
                Return "OK"
            Case "201"
                Return "CREATED"
            Case "202"
                Return "ACCEPTED"
            Case "203"
                Return "PARTIAL"
            Case "204"
                Return "NO CONTENT"
            Case "205"
                Return "RESET CONTENT"
            Case "206"
                Return "PARTIAL CONTENT"
            Case "207"
                Return "WEBDAV MULTI STATUS"
            Case "300"
                Return "AMBIGUOUS"
            Case "301"
                Return "MOVED"
            Case "302"
                Return "REDIRECT"
            Case "303"
                Return "REDIRECT METHOD"
            Case "304"
                Return "NOT MODIFIED"
            Case "305"
                Return "USE PROXY"
            Case "307"
                Return "REDIRECT KEEP VERB"
            Case "400"
                Return "BAD REQUEST"
            Case "401"
                Return "DENIED"
            Case "402"
                Return "PAYMENT REQ"
            Case "403"
                Return "FORBIDDEN"
            Case "404"
                Return "NOT FOUND"
            Case "405"
                Return "BAD METHOD"
            Case "406"
                Return "NONE ACCEPTABLE"
            Case "407"
                Return "PROXY AUTH REQ"
            Case "408"
                Return "REQUEST TIMEOUT"
            Case "409"
                Return "CONFLICT"
            Case "410"
                Return "GONE"
            Case "411"
                Return "LENGTH REQUIRED"
            Case "412"
                Return "PRECOND FAILED"
            Case "413"
                Return "REQUEST TOO LARGE"
            Case "414"
                Return "URI TOO LONG"
            Case "415"
                Return "UNSUPPORTED MEDIA"
            Case "449"
                Return "RETRY WITH"
            Case "500"
                Return "SERVER ERROR"
            Case "501"
                Return "NOT SUPPORTED"
            Case "502"
                Return "BAD GATEWAY"
            Case "503"
                Return "SERVICE UNAVAIL"
            Case "504"
                Return "GATEWAY TIMEOUT"
            Case "505"
                Return "VERSION NOT SUP"
        End Select
    End Function
End Class
