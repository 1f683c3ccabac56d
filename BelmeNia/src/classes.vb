Imports System.Data.OleDb
Imports System
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices

''' <summary>
''' Polls a GPS receiver every 5 seconds and keeps the last decoded fix; Latitude and Longitude are
''' 0 when no fix has been read or after Close.
''' </summary>
Public Class GPS
    ''' <summary>
    ''' Replaced by a new instance on every Open, so settings changed after Open take effect only on
    ''' the next Open.
    ''' </summary>
    Private WithEvents comm As New Rs232
    Private WithEvents timer As New Timers.Timer
    Private port As Integer
    Private rate As Integer
    ''' <summary>
    ''' Byte count asked of the port on each poll; also passed to Rs232 as its buffer size.
    ''' </summary>
    Private buff As Integer
    Private iLat As Double
    Private iLong As Double
    Private dLat As String
    Private dLong As String
    Private sats As Integer
    Private connect As Boolean

    Public WriteOnly Property CommPort() As Integer
        Set(ByVal value As Integer)
            port = value
        End Set
    End Property

    Public WriteOnly Property BaudRate() As Integer
        Set(ByVal value As Integer)
            rate = value
        End Set
    End Property

    Public WriteOnly Property Buffer() As Integer
        Set(ByVal value As Integer)
            buff = value
        End Set
    End Property

    Public ReadOnly Property Latitude() As Double
        Get
            Return iLat
        End Get
    End Property

    Public ReadOnly Property Longitude() As Double
        Get
            Return iLong
        End Get
    End Property

    Public ReadOnly Property Satellites() As Integer
        Get
            Return sats
        End Get
    End Property

    Public ReadOnly Property Connected() As Boolean
        Get
            Return connect
        End Get
    End Property

    '***************************************************************
    Public Sub Open()
        Try
            comm = New Rs232
            With comm
                .BaudRate = rate
                .Port = port
                .BufferSize = buff
                .DataBit = 8
                .Parity = Rs232.DataParity.Parity_None
                .StopBit = Rs232.DataStopBit.StopBit_1
            End With
            ' The timer is started only when the port is available; if it is not, connect stays
            ' False and nothing polls until Open is called again.
            If Rs232.IsPortAvailable(port) = True Then
                comm.Open()
                comm.Rts = True
                comm.Dtr = True
                With timer
                    .Interval = 5000
                    .Start()
                End With
            End If
        Catch ex As Exception
        Finally
            ' Runs even when an exception was swallowed, so Connected always mirrors the real port
            ' state after Open.
            connect = comm.IsOpen
        End Try
    End Sub
    '***************************************************************
    Public Sub Close()
        Try
            timer.Stop()
            comm.Close()
            ' Satellites is not reset here, so it keeps the last count read before Close.
            iLat = 0
            iLong = 0
        Catch ex As Exception
        Finally
            connect = comm.IsOpen
        End Try
    End Sub
    '***************************************************************
    Private Sub timer_tick(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles timer.Elapsed
        Try
            If comm.IsOpen = True Then
                ' Waits until more than 10 bytes are queued so a poll does not decode an almost
                ' empty fragment.
                If comm.InBufferCount > 10 Then
                    comm.Read(buff)
                    DecodeBuffer(comm.InputStreamString)
                    ' Drops whatever is still queued beyond the GPSBuffer setting so stale
                    ' sentences do not pile up between 5-second polls.
                    If comm.InBufferCount > My.Settings.GPSBuffer Then comm.ClearInputBuffer()
                End If
            Else
                ' A closed port is reopened from the timer thread, which gives automatic
                ' reconnection as long as the timer keeps running.
                Open()
            End If
        Catch ex As Exception
        End Try
    End Sub
    '***************************************************************
    Private Function cLatLong(ByVal coord As Double, Optional ByVal dir As String = Nothing) As String
        Dim temp As String
        Dim deg As String
        Dim ms As String
        Dim s() As String
        ' Returns 0 for an empty coordinate or a missing hemisphere letter, which DecodeBuffer
        ' stores as "no position".
        If (coord <> 0) And (dir <> Nothing) Then
            ' Pads the integer part to at least 4 digits, so a longitude of 011 degrees that the
            ' Double turned into 1131 still splits as 11 degrees 31 minutes.
            temp = Format(coord, "0000.##########")
            s = Split(temp, ".")
            ' The digit count before the point picks the format, the leading zeros that the
            ' Double lost being put back: 4 digits below 100 degrees (ddmm), 5 from there (dddmm).
            Select Case Len(s(0))
                Case 4
                    deg = temp.Substring(0, 2)
                    ' Minutes become a fraction of a degree: for 4807.038 the text "07.038" / 60
                    ' gives 0.1173, whose digits after the point are kept, so the result is
                    ' "48.1173".
                    ms = CDbl(temp.Substring(2, Len(temp) - 2) / 60)
                    s = Split(ms, ".")
                    ms = s(1)
                    cLatLong = deg & "." & ms
                Case 5
                    deg = temp.Substring(0, 3)
                    ' Same for three-digit degrees: 12311.5 gives degrees "123" and 11.5 / 60,
                    ' about 0.1917, so the result is about "123.1917".
                    ms = CDbl(temp.Substring(3, Len(temp) - 3) / 60)
                    s = Split(ms, ".")
                    ms = s(1)
                    cLatLong = deg & "." & ms
                Case Else
                    cLatLong = 0
            End Select
            ' South and west hemispheres make the value negative, e.g. 4807.038 with "S" gives
            ' -48.1173.
            If dir = "S" Or dir = "W" Then cLatLong = -CDbl(cLatLong)
        Else
            cLatLong = 0
        End If
    End Function
    '***************************************************************
    Private Sub DecodeBuffer(ByVal output As String)
        Dim val() As String
        Dim temp() As String
        Dim ret, i, x As Integer
        ret = 0
        Erase val
        ' Each CR-ended piece of the read buffer is examined, and if several GGA sentences arrive
        ' in one read the last valid one wins.
        val = output.Split(Chr(13))
        For i = 0 To UBound(val)
            ' Lines are split on CR only, so every line after the first still starts with its LF;
            ' offset 4 then lands on the sentence type in LF + "$GPGGA". A fragment shorter than 7
            ' characters holds no sentence and is passed over.
            If val(i).Length > 6 AndAlso val(i).Substring(4, 3) = "GGA" Then
                temp = Split(val(i), ",")
                ' A complete GGA sentence has 15 comma fields (upper bound 14); shorter or longer
                ' pieces, such as a truncated sentence at the end of a read, are ignored.
                If UBound(temp) = 14 Then
                    ' GGA field 7 is the satellite count, fields 2/3 latitude and N/S, and fields
                    ' 4/5 longitude and E/W.
                    sats = temp(7)
                    ' An empty latitude field means the receiver has no fix, so the position is
                    ' cleared rather than left at the previous value.
                    If temp(2) <> Nothing Then
                        ' Rounded to 6 decimal places, about 0.1 m of latitude, before being
                        ' stored as a Double.
                        iLat = FormatNumber(CDbl(cLatLong(temp(2), temp(3))), 6)
                        dLat = temp(3)
                        iLong = FormatNumber(CDbl(cLatLong(temp(4), temp(5))), 6)
                        dLong = temp(5)
                    Else
                        iLat = 0
                        dLat = Nothing
                        iLong = 0
                        dLong = Nothing
                    End If
                End If
            End If
        Next
        Try
            ' Appends a record of each decode to gpsreads.txt in the current working directory; a
            ' failure to write is ignored so logging never stops polling.
            Dim log As New StreamWriter("gpsreads.txt", True)
            With log
                .WriteLine()
                .WriteLine("Read @ " & Now)
                .WriteLine("sats: " & sats)
                .WriteLine("lat: " & iLat)
                .WriteLine("long: " & iLong)
                .Flush()
                .Close()
            End With
        Catch
        End Try
    End Sub
    ' *****************************************************************
End Class
'******************************************************************/
Public Class Midcom
    ''' <summary>
    ''' Talks to a meter register that speaks one of two command sets, picked on each call by the
    ''' MidcomInterface setting ("MID:COM 8000" or the other dialect).
    ''' </summary>
    Private WithEvents comm As New Rs232
    Private WithEvents timer As New Timers.Timer
    Private port As Integer
    Private rate As Integer
    Private buff As Integer
    Private iNQty As Double 'net quanity
    Private iGQty As Double 'gross quantity
    Private iTicket As Integer
    ''' <summary>
    ''' Reply text gathered by the timer across ticks; it is shared between the timer thread and the
    ''' callers of GetInfo, and ClearBuffer empties it.
    ''' </summary>
    Private s As String
    Private connect As Boolean
    ''' <summary>
    ''' Set only in the non-8000 dialect when a "Z" arrives; nothing in this class sets it back to
    ''' False.
    ''' </summary>
    Private _meterTicketPrinted As Boolean
    Public WriteOnly Property CommPort() As Integer
        Set(ByVal value As Integer)
            port = value
        End Set
    End Property
    Public WriteOnly Property BaudRate() As Integer
        Set(ByVal value As Integer)
            rate = value
        End Set
    End Property
    Public WriteOnly Property Buffer() As Integer
        Set(ByVal value As Integer)
            buff = value
        End Set
    End Property
    Public ReadOnly Property QuantityGross() As Double
        Get
            Return iGQty
        End Get
    End Property
    Public ReadOnly Property QuantityNet() As Double
        Get
            Return iNQty
        End Get
    End Property
    Public ReadOnly Property TicketNumber() As Double
        Get
            Return iTicket
        End Get
    End Property
    Public ReadOnly Property Connected() As Boolean
        Get
            Return connect
        End Get
    End Property
    Public ReadOnly Property MeterTicketPrinted() As Boolean
        Get
            Return _meterTicketPrinted
        End Get
    End Property
    '***************************************************************
    Public Sub Open()
        Try
            comm = New Rs232
            With comm
                .BaudRate = rate
                .Port = port
                .BufferSize = buff
                .DataBit = 8
                .Parity = Rs232.DataParity.Parity_None
                .StopBit = Rs232.DataStopBit.StopBit_1
            End With
            If Rs232.IsPortAvailable(port) = True Then
                comm.Open()
                comm.Rts = True
                comm.Dtr = True
                With timer
                    ' A 100 ms poll lets GetInfo's 1-second wait gather roughly ten reads of the
                    ' reply.
                    .Interval = 100
                    .Start()
                End With
            End If
        Catch ex As Exception
        Finally
            connect = comm.IsOpen
        End Try
    End Sub
    '***************************************************************
    Private Sub ClearBuffer()
        ' Also zeroes the ticket and quantities, so after a failed GetInfo TicketNumber reads 0.
        s = Nothing
        iTicket = 0
        iGQty = 0
        iNQty = 0
    End Sub
    '***************************************************************
    Public Sub Close()
        Try
            timer.Stop()
            comm.Close()
        Catch ex As Exception
        Finally
            connect = comm.IsOpen
        End Try
    End Sub
    '***************************************************************
    Public Sub FinishTicket()
        'Print universal symbol
        Try
            ' Sends control character 6, the command the code sends to finish a ticket.
            comm.Write(Chr(6))
        Catch
        End Try
    End Sub
    '***************************************************************
    Public Sub GetInfo(ByVal meter As Integer)
        Dim z() As String
        Dim v() As String
        Dim i As Integer
        i = 0
        ' Up to three attempts. Each one clears the fields, sends the request and waits 1
        ' second while the timer adds what comes to s every 100 ms. The loop ends early only
        ' when a reply with enough lines was parsed; a reply that fails to convert clears the
        ' fields again and the next attempt runs, so a ticket number of 0 still means no reading.
        For i = 1 To 3
            Try
                ClearBuffer()
                ' The setting is read on every attempt, so changing it takes effect without
                ' reopening the port.
                If My.Settings.MidcomInterface = "MID:COM 8000" Then
                    'Get all ticket data
                    comm.Write(Chr(17))  'Universal symbol to return all ticket data
                    System.Threading.Thread.Sleep(1000)
                    z = Split(s, Chr(13) & Chr(10))
                    If UBound(z) >= 5 Then
                        iTicket = z(3)
                        v = Split(z(4))
                        iGQty = v(1)
                        ' This dialect supplies a single quantity, so gross and net are both set
                        ' from it.
                        iNQty = v(1)
                        Exit For
                    End If
                Else
                    comm.Write("I")  'Get all ticket data
                    System.Threading.Thread.Sleep(1000)
                    z = Split(s, Chr(13) & Chr(10))
                    ' The other dialect needs at least 12 lines; the integers there are in
                    ' hundredths, so "12345" becomes 123.45.
                    If UBound(z) > 10 Then
                        iTicket = z(4)
                        ' Only meters 1 and 2 are known; any other meter number keeps both
                        ' quantities at 0 but still ends the retries.
                        If meter = 1 Then
                            iGQty = CInt(z(6)) / 100 'gross quantity
                            iNQty = CInt(z(7)) / 100 'net quantity
                        End If
                        If meter = 2 Then
                            iGQty = CInt(z(9)) / 100 'gross quantity
                            iNQty = CInt(z(10)) / 100 'net quantity
                        End If
                        Exit For
                    End If
                End If
            Catch
                ' A non-numeric ticket or quantity throws on conversion; clearing here keeps
                ' half-parsed values from surviving into the next attempt.
                ClearBuffer()
            End Try
        Next
    End Sub
    '***************************************************************
    Public Sub PrintLine(ByVal sLine As String)
        Dim x As String
        ' 25 spaces are appended to each printed line, after the print command and a 750 ms pause
        ' that let the register get ready for the text.
        x = "                         "
        Try
            If My.Settings.MidcomInterface = "MID:COM 8000" Then
                comm.Write(Chr(16))
                System.Threading.Thread.Sleep(750)
                comm.Write(sLine & x)
            Else
                comm.Write("P")
                System.Threading.Thread.Sleep(750)
                comm.Write(sLine & x)
            End If
        Catch ex As Exception
        End Try
    End Sub
    '***************************************************************
    Public Sub StartTicket(ByVal i As Integer, Optional ByVal maxGals As Integer = 0)
        Try
            If My.Settings.MidcomInterface = "MID:COM 8000" Then
                ' In the 8000 dialect i = 0 activates and i = 1 deactivates before the ticket
                ' starts; other values of i, and the other dialect, send no such byte.
                If i = 0 Then comm.Write(Chr(10))  'Activate
                If i = 1 Then comm.Write(Chr(11))  'Deactivate
            End If
            ' A non-zero maximum is sent after character 5 as a six-digit zero-padded number, e.g.
            ' 250 becomes "000250".
            If maxGals <> 0 Then
                comm.Write(Chr(5))
                System.Threading.Thread.Sleep(750)
                comm.Write(maxGals.ToString.PadLeft(6, "0")) 'MAX quantity
            End If
            ' The print-ticket command is sent in every case, whether or not a maximum was given.
            comm.Write(Chr(7))  'Print Ticket
        Catch ex As Exception
        End Try
    End Sub
    '***************************************************************
    Public Sub StopTicket()
        Dim ctr As Integer
        Try
            ' Sends character 26 21 times (ctr 0 to 20), 100 ms apart, about 2.1 seconds in all,
            ' so at least one stop command reaches the register.
            For ctr = 0 To 20
                comm.Write(Chr(26))
                System.Threading.Thread.Sleep(100)
            Next
        Catch
        End Try
    End Sub
    '***************************************************************
    Private Sub timer_tick(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles timer.Elapsed
        Try
            If comm.IsOpen = True Then
                If comm.InBufferCount <> 0 Then
                    ' What came is added to s, so a reply spread across ticks is kept whole until
                    ' ClearBuffer empties s for the next request.
                    comm.Read(comm.InBufferCount)
                    ' Reading exactly InBufferCount bytes takes what has arrived so far without
                    ' waiting for more.
                    Dim got As String = comm.InputStreamString
                    s &= got
                    If My.Settings.MidcomInterface <> "MID:COM 8000" Then
                        ' Only the fresh chunk is searched, so a "Z" found in an earlier chunk is
                        ' not counted again.
                        If got.Contains("Z") Then
                            _meterTicketPrinted = True
                        End If
                    End If
                    ' When LogMidcom is on, each received chunk is appended to midcomout.txt with
                    ' a timestamp; any write error is swallowed by the outer Catch.
                    If My.Settings.LogMidcom = True Then
                        Dim log As New StreamWriter("midcomout.txt", True)
                        log.WriteLine(String.Format("{0} - {1}", got, Now))
                        log.Flush()
                        log.Close()
                        log.Dispose()
                    End If
                End If
            Else
                Open()
            End If
        Catch ex As Exception
        End Try
    End Sub
    '***************************************************************
End Class

''' <summary>
''' Encrypt and Decrypt derive the same key and IV from fixed fields on each call, so only a string
''' from Encrypt of this class decrypts back.
''' </summary>
Public Class RijSimple
    Private passPhrase As String = "PASSPHRASE_PLACEHOLDER"
    Private saltValue As String = "SALT_VALUE_PLACEHOLDER"
    Private hashAlgorithm As String = "SHA1"
    ''' <summary>
    ''' The key comes from PasswordDeriveBytes using SHA1 with 2 iterations over the fixed
    ''' passphrase and salt.
    ''' </summary>
    Private passwordIterations As Integer = 2
    ''' <summary>
    ''' The ASCII bytes of this string form the IV, and the length must match the 128-bit Rijndael
    ''' block, i.e. 16 characters.
    ''' </summary>
    Private initVector As String = "IV_PLACEHOLDER_1"
    Private keySize As Integer = 256

    Public Function Encrypt(ByVal plainText As String) As String
        Dim initVectorBytes As Byte()
        initVectorBytes = Encoding.ASCII.GetBytes(initVector)

        Dim saltValueBytes As Byte()
        saltValueBytes = Encoding.ASCII.GetBytes(saltValue)

        Dim plainTextBytes As Byte()
        plainTextBytes = Encoding.UTF8.GetBytes(plainText)

        Dim password As New PasswordDeriveBytes _
            (passPhrase, _
             saltValueBytes, _
             hashAlgorithm, _
             passwordIterations)

        Dim keyBytes As Byte()
        ' keySize / 8 asks for 32 bytes, giving a 256-bit key.
        keyBytes = password.GetBytes(keySize / 8)

        Dim symmetricKey As New RijndaelManaged()
        ' CBC with the library's default padding, so the ciphertext is the plaintext rounded up to
        ' the next 16-byte block.
        symmetricKey.Mode = CipherMode.CBC

        Dim encryptor As ICryptoTransform
        encryptor = symmetricKey.CreateEncryptor(keyBytes, initVectorBytes)

        Dim memoryStream As New MemoryStream()

        Dim cryptoStream As New CryptoStream _
            (memoryStream, _
             encryptor, _
             CryptoStreamMode.Write)

        cryptoStream.Write(plainTextBytes, 0, plainTextBytes.Length)
        ' Writes the last padded block; without it the final partial block would be missing from
        ' memoryStream.
        cryptoStream.FlushFinalBlock()

        Dim cipherTextBytes As Byte()
        cipherTextBytes = memoryStream.ToArray()
        memoryStream.Close()
        cryptoStream.Close()

        Dim cipherText As String
        ' Base64 makes the ciphertext storable as text; Decrypt reverses this first.
        cipherText = Convert.ToBase64String(cipherTextBytes)

        Encrypt = cipherText

    End Function

    Public Function Decrypt(ByVal cipherText As String) As String
        Dim initVectorBytes As Byte()
        initVectorBytes = Encoding.ASCII.GetBytes(initVector)

        Dim saltValueBytes As Byte()
        saltValueBytes = Encoding.ASCII.GetBytes(saltValue)

        Dim cipherTextBytes As Byte()
        cipherTextBytes = Convert.FromBase64String(cipherText)

        Dim password As New PasswordDeriveBytes _
            (passPhrase, _
             saltValueBytes, _
             hashAlgorithm, _
             passwordIterations)

        Dim keyBytes As Byte()
        keyBytes = password.GetBytes(keySize / 8)

        Dim symmetricKey As New RijndaelManaged()
        symmetricKey.Mode = CipherMode.CBC

        Dim decryptor As ICryptoTransform
        decryptor = symmetricKey.CreateDecryptor(keyBytes, initVectorBytes)

        Dim memoryStream As New MemoryStream(cipherTextBytes)

        Dim cryptoStream As New CryptoStream _
            (memoryStream, _
             decryptor, _
             CryptoStreamMode.Read)

        Dim plainTextBytes As Byte()
        ' The buffer is one byte longer than the ciphertext, which is always at least as long as
        ' the unpadded plaintext.
        ReDim plainTextBytes(cipherTextBytes.Length)

        Dim decryptedByteCount As Integer
        decryptedByteCount = cryptoStream.Read _
            (plainTextBytes, _
             0, _
             plainTextBytes.Length)

        memoryStream.Close()
        cryptoStream.Close()

        Dim plainText As String
        ' Only the bytes actually returned by Read are decoded, which trims the unused tail of the
        ' buffer.
        plainText = Encoding.UTF8.GetString _
            (plainTextBytes, _
             0, _
             decryptedByteCount)

        Decrypt = plainText

    End Function
End Class

''' <summary>
''' Builds per-code tax lines for items; TaxTable and TotalTax cover every CalculateTax call since
''' construction, as nothing clears dtTAX.
''' </summary>
Public Class Tax
    Private dtTAX As DataTable
    Public ReadOnly Property TaxTable As DataTable
        Get
            Return dtTAX
        End Get
    End Property
    Private tax As Double
    Public ReadOnly Property TotalTax As Double
        Get
            Return tax
        End Get
    End Property
    Private Tax_codesTableAdapter As New dataTableAdapters.tax_codesTableAdapter
    Private Item_masterTableAdapter As New dataTableAdapters.item_masterTableAdapter
    Private dtItem_master As New data.item_masterDataTable
    Private dtTax_codes As New data.tax_codesDataTable
    Private drTax_codes As data.tax_codesRow
    ' **************************************************************
    Public Sub New()
        Try
            ' One row per tax code, keyed on tx_code alone, so amounts for the same code at
            ' different locations merge into one row.
            dtTAX = New DataTable
            dtTAX.Columns.Add("tx_code", System.Type.GetType("System.String"))
            dtTAX.Columns.Add("tx_loc", System.Type.GetType("System.Int32"))
            dtTAX.Columns.Add("tx_item", System.Type.GetType("System.String"))
            dtTAX.Columns.Add("tx_desc", System.Type.GetType("System.String"))
            dtTAX.Columns.Add("tx_qty", System.Type.GetType("System.Double"))
            dtTAX.Columns.Add("tx_amt", System.Type.GetType("System.Double"))
            dtTAX.Columns.Add("tx_tax", System.Type.GetType("System.Double"))
            dtTAX.PrimaryKey = New DataColumn() {dtTAX.Columns("tx_code")}
            ' Both tables are loaded once here; later edits to item master or tax codes are not
            ' seen by this instance.
            Item_masterTableAdapter.Fill(dtItem_master)
            Tax_codesTableAdapter.Fill(dtTax_codes)
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ' **************************************************************
    Public Sub Dispose()
        Tax_codesTableAdapter.Dispose()
        dtTax_codes.Dispose()
        Item_masterTableAdapter.Dispose()
        dtTAX.Dispose()
    End Sub
    ' **************************************************************
    Private Sub AddTax(taxcode As String, location As Integer, qty As Double, amt As Double)
        Dim addRow As Boolean = False
        Try
            ' tax_codes is searched by (code, location), falling back to location 1 and then 0,
            ' the same order CalculateTax uses.
            drTax_codes = dtTax_codes.Rows.Find({taxcode, location}) 'try to find exact location first
            If IsNothing(drTax_codes) Then drTax_codes = dtTax_codes.Rows.Find({taxcode, 1}) 'look for fleet item if not found
            If IsNothing(drTax_codes) Then drTax_codes = dtTax_codes.Rows.Find({taxcode, 0}) 'finally look for default
            If Not drTax_codes Is Nothing Then
                Dim drTAX As DataRow = dtTAX.Rows.Find(taxcode)
                If drTAX Is Nothing Then
                    addRow = True
                    drTAX = dtTAX.NewRow
                    ' A new row starts with zeros so the += lines below can add to it.
                    drTAX("tx_qty") = 0 : drTAX("tx_amt") = 0 : drTAX("tx_tax") = 0
                End If
                drTAX("tx_code") = taxcode
                ' On a merged row this is overwritten, so tx_loc shows the location of the latest
                ' call.
                drTAX("tx_loc") = location
                drTAX("tx_item") = drTax_codes.tc_item.Trim
                Dim t As String = drTax_codes.tc_item.Trim
                ' The description is fetched from the database on each call, not from the item
                ' master table filled in New.
                drTAX("tx_desc") = Item_masterTableAdapter.ItemDescription(drTax_codes.tc_item.Trim)
                drTAX("tx_qty") += qty
                drTAX("tx_amt") += FormatNumber(amt, 2)
                Select Case drTax_codes.tc_type.Trim
                    Case "A" ' ad valorem
                        ' Ad valorem: amount rounded to cents times rate percent, e.g. amt 20 at
                        ' rate 6 adds 1.2.
                        drTAX("tx_tax") += CDbl(FormatNumber(amt, 2)) * (drTax_codes.tc_rate / 100) 'fixed /for ad valorem
                    Case "Q" ' quantity based
                        ' Quantity based: rate per unit, e.g. qty 100 at rate 0.184 adds 18.4.
                        drTAX("tx_tax") += (qty * drTax_codes.tc_rate) 'fixed / for quantity based
                End Select
                ' A code whose type is neither A nor Q still gets a row for quantity and amount,
                ' but adds no tax.
                If addRow = True Then dtTAX.Rows.Add(drTAX)
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ' **************************************************************
    Public Sub CalculateTax(taxcode As String, location As Integer, qty As Double, amt As Double)
        Dim dr As DataRow
        ' TotalTax is rebuilt from the whole table, not only from this call.
        tax = 0
        drTax_codes = dtTax_codes.Rows.Find({taxcode, location}) 'try to find exact location first
        If IsNothing(drTax_codes) Then drTax_codes = dtTax_codes.Rows.Find({taxcode, 1}) 'look for fleet item if not found
        If IsNothing(drTax_codes) Then drTax_codes = dtTax_codes.Rows.Find({taxcode, 0}) 'finally look for default
        If Not drTax_codes Is Nothing Then
            ' A non-zero rate means the code is taxed itself; a zero rate makes it a group whose
            ' tc_code0 to tc_code9 list the component codes, each taxed on the same qty and amt.
            If drTax_codes.tc_rate <> 0 Then
                AddTax(taxcode.Trim, location, qty, amt)
            Else
                With drTax_codes
                    If .tc_code0.Trim <> "" Then AddTax(.tc_code0.Trim, location, qty, amt)
                    If .tc_code1.Trim <> "" Then AddTax(.tc_code1.Trim, location, qty, amt)
                    If .tc_code2.Trim <> "" Then AddTax(.tc_code2.Trim, location, qty, amt)
                    If .tc_code3.Trim <> "" Then AddTax(.tc_code3.Trim, location, qty, amt)
                    If .tc_code4.Trim <> "" Then AddTax(.tc_code4.Trim, location, qty, amt)
                    If .tc_code5.Trim <> "" Then AddTax(.tc_code5.Trim, location, qty, amt)
                    If .tc_code6.Trim <> "" Then AddTax(.tc_code6.Trim, location, qty, amt)
                    If .tc_code7.Trim <> "" Then AddTax(.tc_code7.Trim, location, qty, amt)
                    If .tc_code8.Trim <> "" Then AddTax(.tc_code8.Trim, location, qty, amt)
                    If .tc_code9.Trim <> "" Then AddTax(.tc_code9.Trim, location, qty, amt)
                End With
            End If
        End If
        ' Each row's tax is rounded to cents before summing, e.g. rows 1.204 and 18.4 give 1.20 +
        ' 18.40 = 19.60.
        For Each dr In dtTAX.Rows
            tax += FormatNumber(dr("tx_tax"), 2)
        Next
    End Sub
    ' **************************************************************
End Class
