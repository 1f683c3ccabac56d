''' <summary>
''' Loads one customer by account number when constructed and exposes the row through read-only
''' properties. The constructor reads the customer table joined to the COD table, fills the fields
''' from the first row, then calls GetBalance, which runs two summing queries over the aging table
''' to set the account and prepaid balances. Both methods share the oConn wrapper, opening it if
''' needed and returning quietly if it stays closed. Exceptions go to ShowEx instead of being
''' thrown, so callers check Valid rather than catching errors.
''' </summary>
Public Class oCustomer
    ''' <summary>
    ''' Appended to the end of every query in the class.
    ''' </summary>
    Dim fetch As String = " FOR FETCH ONLY"
    Private v As Boolean
    Private acct As Long
    Private codovr As Integer
    Private name, ad1, ad2, cty, st, cod, cell, home, memo, eaddr, _taxCode As String
    Private bdgt, acctbal, ppbal As Double


    ''' <summary>
    ''' Stays False when the connection never opens or no matching row comes back, so callers should
    ''' check it before trusting the other properties.
    ''' </summary>
    Public ReadOnly Property Valid() As Boolean
        Get
            Return v
        End Get
    End Property

    Public ReadOnly Property Account() As Long
        Get
            Return acct
        End Get
    End Property

    Public ReadOnly Property AccountBalance() As Double
        Get
            Return acctbal
        End Get
    End Property

    Public ReadOnly Property PrepayBalance() As Double
        Get
            Return ppbal
        End Get
    End Property

    Public ReadOnly Property Address1() As String
        Get
            Return ad1
        End Get
    End Property

    Public ReadOnly Property Address2() As String
        Get
            Return ad2
        End Get
    End Property

    Public ReadOnly Property CellPhone() As String
        Get
            Return cell
        End Get
    End Property

    Public ReadOnly Property City() As String
        Get
            Return cty
        End Get
    End Property

    Public ReadOnly Property HomePhone() As String
        Get
            Return home
        End Get
    End Property

    Public ReadOnly Property ARMemo() As String
        Get
            Return memo
        End Get
    End Property

    Public ReadOnly Property EMAIL() As String
        Get
            Return eaddr
        End Get
    End Property

    Public ReadOnly Property CODCode() As String
        Get
            Return cod
        End Get
    End Property

    Public ReadOnly Property CODOverride() As Integer
        Get
            Return codovr
        End Get
    End Property
    Public ReadOnly Property LookupName() As String
        Get
            Return name
        End Get
    End Property

    Public ReadOnly Property State() As String
        Get
            Return st
        End Get
    End Property

    Public ReadOnly Property Budget() As Double
        Get
            Return bdgt
        End Get
    End Property

    Public ReadOnly Property TaxCode() As String
        Get
            Return _taxCode
        End Get
    End Property

    Public Sub New(ByVal conn As oConn, ByVal account As Long)
        Dim cmd As New OleDb.OleDbCommand
        Dim rdr As OleDb.OleDbDataReader

        Try
            If Not conn.IsOpen Then conn.Open()
            ' Leaving here keeps every field at its default, so Valid is False and both balances
            ' are 0.
            If Not conn.IsOpen Then Exit Sub

            cmd.Connection = conn.Connection
            ' Only rows whose CSACT is not 'I' match. The left join keeps customers whose COD code
            ' has no U4COD row, and in that case C1ALOV comes back null.
            cmd.CommandText = "SELECT CSLKNM, CSAD1, CSAD2, CSCITY, CSSTAT, CSBGPY, CSCOD, CSMEMO, CSMPHN, CSPHON, CSEADR, C1ALOV FROM U4CSTMR LEFT OUTER JOIN U4COD ON CSCOD = C1COD WHERE CSACT <> 'I' AND CSCNO = ? " & fetch
            cmd.Parameters.Add("CSCNO", OleDb.OleDbType.BigInt).Value = account
            cmd.Prepare()
            rdr = cmd.ExecuteReader()
            ' Only the first matching row is read.
            If rdr.HasRows Then
                rdr.Read()
                v = True
                acct = account
                name = CStr(rdr("CSLKNM"))
                ad1 = CStr(rdr("CSAD1"))
                ad2 = CStr(rdr("CSAD2"))
                cty = CStr(rdr("CSCITY"))
                st = CStr(rdr("CSSTAT"))
                bdgt = CDbl(rdr("CSBGPY"))
                cod = CStr(rdr("CSCOD"))
                eaddr = CStr(rdr("CSEADR"))
                ' A null C1ALOV, meaning no COD row, leaves CODOverride at 0 without any message.
                ' A blank value also leaves it at 0 but shows the warning below.
                If Not IsDBNull(rdr("C1ALOV")) Then
                    If Not Trim(CStr(rdr("C1ALOV"))) = "" Then
                        codovr = CInt(rdr("C1ALOV"))
                    Else
                        ' CODOverride stays 0; memo, phones and both balances are still loaded.
                        MessageBox.Show(String.Format("COD Code {0} is not setup correctly. Please verify COD code setup and correct if necessary", cod), "COD Setup Issue", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
                ' These three columns are checked for null before conversion and are left as
                ' Nothing when null.
                If Not IsDBNull(rdr("CSMEMO")) Then
                    memo = CStr(rdr("CSMEMO"))
                End If
                If Not IsDBNull(rdr("CSPHON")) Then
                    home = CStr(rdr("CSPHON"))
                End If
                If Not IsDBNull(rdr("CSMPHN")) Then
                    cell = CStr(rdr("CSMPHN"))
                End If
            Else
                v = False
                ' Assigning Nothing to a Long or Double gives 0, so Account and Budget read 0
                ' here.
                acct = Nothing
                name = Nothing
                ad1 = Nothing
                ad2 = Nothing
                cty = Nothing
                st = Nothing
                bdgt = Nothing
                cod = Nothing
                cell = Nothing
                home = Nothing
                memo = Nothing
                eaddr = Nothing
            End If
            ' Balances are fetched after this even when no customer row was found, so an inactive
            ' or unknown account can still get balances from the aging table.
            rdr.Close()

            '    Get the balances

            GetBalance(conn, account)


        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            cmd.Dispose()
            ' Closes the reader only when an exception skipped the normal Close call.
            If rdr IsNot Nothing AndAlso Not rdr.IsClosed Then rdr.Close()
            rdr = Nothing
        End Try

        Exit Sub

    End Sub

    Private Sub GetBalance(ByVal conn As oConn, ByVal account As Long)
        Dim cmd As New OleDb.OleDbCommand
        Dim rdr As OleDb.OleDbDataReader
        Try
            If Not conn.IsOpen Then conn.Open()
            If Not conn.IsOpen Then Exit Sub

            cmd.Connection = conn.Connection
            ' Sums UTNBAL over every aging row of the account. GROUP BY returns one row or none,
            ' so for example rows of 120.50 and -20.50 give a balance of 100, and no rows gives 0.
            cmd.CommandText = "SELECT UTCNO, SUM(UTNBAL) AS BAL FROM U4PCAGE WHERE UTCNO = ? GROUP BY UTCNO " & fetch
            cmd.Parameters.Add("UTCNO", OleDb.OleDbType.BigInt).Value = account
            cmd.Prepare()
            rdr = cmd.ExecuteReader()
            If rdr.HasRows Then
                rdr.Read()
                acctbal = CDbl(rdr("BAL"))
            Else
                acctbal = 0
            End If
            rdr.Close()

            ' A fresh command is built so the parameter added for the first query does not carry
            ' over into the second.
            cmd.Dispose()
            cmd = New OleDb.OleDbCommand
            cmd.Connection = conn.Connection
            ' Same grouping as the first query, but it totals UTPRPAID for the prepaid balance.
            cmd.CommandText = "SELECT UTCNO, SUM(UTPRPAID) AS PPBAL FROM U4PCAGE WHERE UTCNO = ? GROUP BY UTCNO " & fetch
            cmd.Parameters.Add("UTCNO", OleDb.OleDbType.BigInt).Value = account
            cmd.Prepare()
            rdr = cmd.ExecuteReader()
            If rdr.HasRows Then
                rdr.Read()
                ppbal = CDbl(rdr("PPBAL"))
            Else
                ppbal = 0
            End If
            rdr.Close()

        Catch ex As Exception
            ' An error in the first query skips the second one, leaving ppbal at its earlier
            ' value, which is 0 for a newly constructed object.
            ShowEx(ex, False, Nothing)
        Finally
            cmd.Dispose()
            If rdr IsNot Nothing AndAlso Not rdr.IsClosed Then rdr.Close()
            rdr = Nothing
        End Try


    End Sub


End Class
