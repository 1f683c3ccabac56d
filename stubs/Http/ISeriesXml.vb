' Stands in for the iSeries XML service (uwebxml/UXMLREQ.PGM), which BelmeNia reaches through
' its setting iseriesXMLPath. It works on the iSeries stand-in's database, the SQLite file given
' as the third argument (the programs' <iSeries host>.db), and signs users in from
' <folder>/uwebxml/users, one "USER PASSWORD" a line:
' - GET is the status page: <BACKUP>INPROGRESS</BACKUP> while <folder>/uwebxml/BACKUP exists;
' - POST takes a SOAP request. Its header's Activity says what is asked: MidcomInvoice puts each
'   invoice's lines into MIDCOM the way the synch window's upload does (a resent invoice replaces
'   its lines), CustomerInquiry answers the active customers of U4CSTMR and ItemInquiry the items
'   of U4ITMMR with their price at the request's location in U4ITMBL. Anything else gets a SOAP
'   fault.
Imports System.Xml
Imports System.Xml.Linq
Imports Mono.Data.Sqlite

Module ISeriesXml

    Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"

    Public Function XmlService(context As HttpListenerContext) As String
        Dim folder = Path.Combine(Root, "uwebxml")
        If Not SignedIn(context.Request, Path.Combine(folder, "users")) Then
            context.Response.StatusCode = 401
            context.Response.AddHeader("WWW-Authenticate", "Basic realm=""iSeries""")
            Return "User or password not valid."
        End If
        If context.Request.HttpMethod = "GET" Then
            Return String.Format("<STATUS><BACKUP>{0}</BACKUP></STATUS>", If(File.Exists(Path.Combine(folder, "BACKUP")), "INPROGRESS", "NONE"))
        End If
        Dim request As XDocument
        Using reader As New StreamReader(context.Request.InputStream)
            request = XDocument.Parse(reader.ReadToEnd())
        End Using
        Dim activity = request.Descendants("Activity").Select(Function(a) a.Value).FirstOrDefault()
        Dim body As New XElement("AGVRESPONSE", New XElement("statusCode", "Processed"))
        Using db As New SqliteConnection("Data Source=" & ISeriesDatabase & ";FailIfMissing=True;Journal Mode=WAL")
            db.Open()
            Select Case activity
                Case "MidcomInvoice"
                    For Each invoice In request.Descendants("Invoice")
                        PostInvoice(db, invoice)
                    Next
                Case "CustomerInquiry"
                    body.Add(Records(db, "Customer", "SELECT CSCNO AS CustomerNumber, CSLKNM AS LookupName, CSCONM AS CompanyName, CSFRNM AS FirstName, CSLSNM AS LastName, CSAD1 AS Address1, CSAD2 AS Address2, CSCITY AS City, CSSTAT AS State, CSZIP AS Zip, CSPHON AS Phone, CSTXCD AS TaxCode, CSTMCD AS TermsCode, CSCOD AS COD FROM U4CSTMR WHERE CSACT = ''"))
                Case "ItemInquiry"
                    Dim location = request.Descendants("RequestKey").Select(Function(k) CStr(k.Attribute("Location"))).FirstOrDefault()
                    body.Add(Records(db, "Item", "SELECT IMPROD AS ItemNumber, IMDESC AS Description, IBLC AS Location, IBRETL AS UnitPrice, IBTXCD AS TaxCode, IBUM AS UnitOfMeasure FROM U4ITMMR JOIN U4ITMBL ON IMPROD = IBPROD WHERE IMDEL = '' AND IBDEL = '' AND IBLC = ?", Val(location)))
                Case Else
                    context.Response.StatusCode = 500
                    body = New XElement(Soap + "Fault", New XElement("faultcode", "SOAP-ENV:Client"), New XElement("faultstring", "Activity not supported: " & activity))
            End Select
        End Using
        Return New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "SOAP-ENV", Soap), New XElement(Soap + "Body", body)).ToString()
    End Function

    ''' <summary>Whether the request's basic credentials are a user and password of the users file.</summary>
    Private Function SignedIn(request As HttpListenerRequest, users As String) As Boolean
        Dim header = request.Headers("Authorization")
        If header Is Nothing OrElse Not header.StartsWith("Basic ") OrElse Not File.Exists(users) Then Return False
        Dim pair = Text.Encoding.UTF8.GetString(Convert.FromBase64String(header.Substring(6))).Split({":"c}, 2)
        Return pair.Length = 2 AndAlso File.ReadAllLines(users).Select(Function(l) l.Split({" "c}, 2)).Any(
            Function(u) u.Length = 2 AndAlso String.Equals(u(0), pair(0), StringComparison.OrdinalIgnoreCase) AndAlso u(1) = pair(1))
    End Function

    ''' <summary>An invoice's lines into MIDCOM, replacing the lines a former post of it left.</summary>
    Private Sub PostInvoice(db As SqliteConnection, invoice As XElement)
        Dim header = invoice.Element("InvoiceHeader")
        Dim account = header.Element("CustomerNumber").Value
        Dim number = header.Element("InvoiceNumber").Value
        Dim invoiceDate = Date.ParseExact(header.Element("TransactionDate").Value, "MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture).ToString("yyyyMMdd")
        Dim dueDate = Date.ParseExact(header.Element("DueDate").Value, "MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture).ToString("yyyyMMdd")
        Execute(db, "DELETE FROM MIDCOM WHERE XXCNO = ? AND XXINV = ? AND XXIVDT = ? AND XXPAT = 'Y'", account, number, invoiceDate)
        For Each line In invoice.Descendants("LineItem")
            Dim field = Function(name As String) If(line.Element(name)?.Value, "")
            Execute(db, "INSERT INTO MIDCOM (XXBTCH, XXCNO, XXINV, XXTRAN, XXTYPE, XXSEQ, XXLC, XXITEM, XXU7SQ, XXU7PC, XXU7DR, XXDESC, XXIVDT, XXPAT, XXQTY, XXUPR, XXAMT, XXDUDT, XXPYTP, XXCTNO, XXDSCD, XXLAT, XXLONG, XXTXCD, XXTMCD, XXSAGL, XXMS1, XXMS2) " &
                    "VALUES ('00000', ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, 'Y', ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                    account, number, field("TransCode"), header.Element("TransType").Value, field("SeqCode"), header.Element("Location").Value,
                    field("ItemNumber"), Val(field("TankSeq")), Val(field("PercentFull")), header.Element("DriverNumber").Value, field("Description"), invoiceDate,
                    Val(field("Quantity")), Val(field("UnitPrice")), -Val(field("ExtendedAmount")), dueDate, field("PayType"), field("Contract"),
                    field("DiscountCode"), Val(field("TankLatitude")), Val(field("TankLongitude")), field("TaxCode"), field("DiscountTerms"), field("GLNumber"),
                    Val(field("BilltoCustomer")), Val(field("TankCustomer")))
        Next
    End Sub

    ''' <summary>The rows of a query as elements named after the record, one child a column.</summary>
    Private Function Records(db As SqliteConnection, name As String, sql As String, ParamArray values() As Object) As IEnumerable(Of XElement)
        Dim found As New List(Of XElement)
        Using cmd = Command(db, sql, values), reader = cmd.ExecuteReader()
            Do While reader.Read()
                found.Add(New XElement(name, Enumerable.Range(0, reader.FieldCount).Select(Function(i) New XElement(reader.GetName(i), CStr(reader.GetValue(i)).Trim))))
            Loop
        End Using
        Return found
    End Function

    Private Sub Execute(db As SqliteConnection, sql As String, ParamArray values() As Object)
        Using cmd = Command(db, sql, values)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Function Command(db As SqliteConnection, sql As String, values() As Object) As SqliteCommand
        Dim cmd = db.CreateCommand()
        cmd.CommandText = sql
        For Each value In values
            cmd.Parameters.Add(New SqliteParameter With {.Value = value})
        Next
        Return cmd
    End Function

End Module
