Imports System.Data.OleDb

''' <summary>
''' One tank of an account as the iSeries keeps it in U7CSTNK, with the description of its fuel
''' from U4FLC. It is read when the object is made, opening the connection if needed; a tank that
''' is not there leaves the text fields empty and the numbers 0. Dates are yyyyMMdd numbers, 0 for
''' none.
''' </summary>
Public Class oTank

    Public ReadOnly Property TankDescription As String
    Public ReadOnly Property SerialNumber As String
    Public ReadOnly Property TankCapacity As Long
    Public ReadOnly Property TankType As String
    Public ReadOnly Property TankTypeDesc As String
    Public ReadOnly Property FuelType As String
    Public ReadOnly Property FuelTypeDesc As String
    Public ReadOnly Property FuelUse As String
    Public ReadOnly Property DeliveryType As String
    Public ReadOnly Property Address1 As String
    Public ReadOnly Property Address2 As String
    Public ReadOnly Property City As String
    Public ReadOnly Property State As String
    Public ReadOnly Property ZipCode As String
    Public ReadOnly Property BillToCustomer As Long
    Public ReadOnly Property ContractNumber As String
    Public ReadOnly Property PriceType As String
    Public ReadOnly Property PriceLevel As String
    Public ReadOnly Property Kfactor As Integer
    Public ReadOnly Property LastDegreeDay As Integer
    Public ReadOnly Property NextDegreeDay As Integer
    Public ReadOnly Property LastFill As Long
    Public ReadOnly Property ComputedFillDate As Long
    Public ReadOnly Property Instruction1 As String
    Public ReadOnly Property Instruction2 As String
    Public ReadOnly Property Instruction3 As String
    Public ReadOnly Property Instruction4 As String
    Public ReadOnly Property Instruction5 As String
    Public ReadOnly Property Comment1 As String
    Public ReadOnly Property Comment2 As String
    Public ReadOnly Property Comment3 As String
    Public ReadOnly Property Comment4 As String

    ''' <summary>
    ''' Reads the tank matching the account and tank number and copies each column into a property.
    ''' The connection is left open afterwards because the oConn passed in owns it.
    ''' </summary>
    Public Sub New(ByVal conn As oConn, ByVal account As Long, ByVal tank As Integer)
        If Not conn.IsOpen Then conn.Open()
        ' OleDb binds "?" markers by position, not by name, so the two Add calls below must stay
        ' in the same order as CTCNO and CTSEQ in the WHERE clause. The LEFT OUTER JOIN keeps a
        ' tank whose fuel code has no U4FLC row; FLIMDS is then DBNull, so FuelTypeDesc ends up
        ' empty.
        Dim cmd As New OleDbCommand("SELECT * FROM U7CSTNK LEFT OUTER JOIN U4FLC ON CTFUEL = FLFLC WHERE CTCNO = ? AND CTSEQ = ?", conn.Connection)
        cmd.Parameters.Add("@CTCNO", OleDbType.BigInt).Value = account
        cmd.Parameters.Add("@CTSEQ", OleDbType.Integer).Value = tank
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()
        ' Only the first row is used. If the join returns several rows for one tank, every row
        ' after the first is ignored.
        Dim found As Boolean = rdr.Read()
        ' Both helpers test found before touching rdr(name), so no column is read when there is no
        ' row. CLng rounds decimals half to even, so 2.5 becomes 2 and 3.5 becomes 4.
        Dim text = Function(name As String) If(found AndAlso Not IsDBNull(rdr(name)), CStr(rdr(name)), "")
        Dim number = Function(name As String) If(found AndAlso Not IsDBNull(rdr(name)), CLng(rdr(name)), 0L)
        _TankDescription = text("CTTKDS")
        _SerialNumber = text("CTTKSR")
        _TankCapacity = number("CTTKSZ")
        _TankType = text("CTOWN")
        _TankTypeDesc = text("CTOWDS")
        _FuelType = text("CTFUEL")
        _FuelTypeDesc = text("FLIMDS")
        _FuelUse = text("CTFUSE")
        _DeliveryType = text("CTDTYP")
        _Address1 = text("CTTAD1")
        _Address2 = text("CTTAD2")
        _City = text("CTCITY")
        _State = text("CTST")
        _ZipCode = text("CTZIP")
        _BillToCustomer = number("CTBCNO")
        _ContractNumber = text("CTCTNO")
        _PriceType = text("CTPTYP")
        _PriceLevel = text("CTPRTP")
        ' These columns are read as Long and narrowed by CInt, which throws OverflowException for
        ' values outside the Integer range.
        _Kfactor = CInt(number("CTKFC"))
        _LastDegreeDay = CInt(number("CTLSDD"))
        _NextDegreeDay = CInt(number("CTNXDD"))
        _LastFill = number("CTDTLF")
        _ComputedFillDate = number("CTCFDT")
        _Instruction1 = text("CTINS1")
        _Instruction2 = text("CTINS2")
        _Instruction3 = text("CTINS3")
        _Instruction4 = text("CTINS4")
        _Instruction5 = text("CTINS5")
        _Comment1 = text("CTCMT1")
        _Comment2 = text("CTCMT2")
        _Comment3 = text("CTCMT3")
        _Comment4 = text("CTCMT4")
        ' The reader is closed before the command is disposed, which frees the connection for the
        ' next command run on it.
        rdr.Close()
        cmd.Dispose()
    End Sub

End Class
