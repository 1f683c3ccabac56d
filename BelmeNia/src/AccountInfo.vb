''' <summary>
''' Loads one customer account when constructed and exposes it through read-only properties. The
''' constructor reads the account master row, sums the per-location detail rows into totals and
''' aging buckets, and reads the account's contracts. From these it composes three display texts: a
''' name-and-address block, a balance and aging summary, and a prepay and booking contract listing.
''' Every property only returns a field set during construction, and no member changes a field
''' afterwards. On an error the fields filled so far are kept and the exception goes to
''' Helpers.ShowEx, while the tables and adapters are disposed in the Finally block.
''' </summary>
Public Class AccountInfo

    Private cName As String
    ''' <summary>
    ''' These start as an empty string, so FirstName and LastName return "" rather than Nothing when
    ''' the name columns are null or the master row is missing.
    ''' </summary>
    Private aFName As String = ""
    Private aLName As String = ""
    Private aAddress1 As String
    Private aAddress2 As String
    Private aCity As String
    Private aState As String
    Private address As String
    Private aPhone As String
    Private info As String
    Private cod As String
    Private pest As String
    Private lname As String
    Private phone As String
    Private mPhone As String
    ''' <summary>
    ''' Starts empty; because VB compares an empty string as equal to Nothing, the Memo line is left
    ''' out of the address text when there is no memo.
    ''' </summary>
    Private _ARMemo As String = ""
    Private CSMember As String
    Private PORqd As String
    Private _contractData As String
    Private sACH As String
    Private aZip As Integer
    Private aCycle As Integer
    Private term As Integer
    Private disc As Integer
    Private balance As Double
    Private d30 As Double
    Private d60 As Double
    Private d90 As Double
    Private dOver As Double
    Private budget As Double
    Private payment As Double
    Private limit As Double
    Private creditbal As Double
    Private prepay As Double
    Private pestdate As Date
    Private custno As Long
    Private transfer As Boolean
    Public ReadOnly Property CompanyName() As String
        Get
            Return cName
        End Get
    End Property
    ''' <summary>
    ''' The Long account number is returned converted to text; it is 0 when the constructor returned
    ''' early for a zero account.
    ''' </summary>
    Public ReadOnly Property CustomerNumber() As String
        Get
            Return custno
        End Get
    End Property
    Public ReadOnly Property FirstName() As String
        Get
            Return aFName
        End Get
    End Property
    Public ReadOnly Property LastName() As String
        Get
            Return aLName
        End Get
    End Property
    Public ReadOnly Property LookupName() As String
        Get
            Return lname
        End Get
    End Property
    Public ReadOnly Property PhoneNumber() As String
        Get
            Return phone
        End Get
    End Property
    Public ReadOnly Property MPhoneNumber() As String
        Get
            Return mPhone
        End Get
    End Property
    Public ReadOnly Property Address1() As String
        Get
            Return aAddress1
        End Get
    End Property
    Public ReadOnly Property Address2() As String
        Get
            Return aAddress2
        End Get
    End Property
    Public ReadOnly Property City() As String
        Get
            Return aCity
        End Get
    End Property
    Public ReadOnly Property State() As String
        Get
            Return aState
        End Get
    End Property
    Public ReadOnly Property Zip() As Integer
        Get
            Return aZip
        End Get
    End Property
    Public ReadOnly Property AccountBalance() As Double
        Get
            Return balance
        End Get
    End Property
    Public ReadOnly Property ContractInfo() As String
        Get
            Return _contractData
        End Get
    End Property
    Public ReadOnly Property CreditLimit() As Double
        Get
            Return limit
        End Get
    End Property
    ''' <summary>
    ''' Set only by the constructor as the credit limit minus the summed detail balance, so 5000
    ''' minus 1200.50 gives 3799.50; it stays 0 when there is no limit.
    ''' </summary>
    Public ReadOnly Property CreditBalance() As Double
        Get
            Return creditbal
        End Get
    End Property
    Public ReadOnly Property ACH() As String
        Get
            Return sACH
        End Get
    End Property
    ''' <summary>
    ''' Each aging property holds the sum of that bucket over all detail rows of the account, not
    ''' the amount for a single location.
    ''' </summary>
    Public ReadOnly Property Age30() As Double
        Get
            Return d30
        End Get
    End Property
    Public ReadOnly Property Age60() As Double
        Get
            Return d60
        End Get
    End Property
    Public ReadOnly Property Age90() As Double
        Get
            Return d90
        End Get
    End Property
    Public ReadOnly Property AgeOver90() As Double
        Get
            Return dOver
        End Get
    End Property

    Public ReadOnly Property ArMemo As String
        Get
            Return _ARMemo
        End Get
    End Property
    ''' <summary>
    ''' Comes from the master row's am_budget column, while BudgetBalance below is the sum of
    ''' ad_budget over the detail rows.
    ''' </summary>
    Public ReadOnly Property BudgetPayment() As Double
        Get
            Return payment
        End Get
    End Property
    Public ReadOnly Property BudgetBalance() As Double
        Get
            Return budget
        End Get
    End Property
    Public ReadOnly Property PrepayBalance() As Double
        Get
            Return prepay
        End Get
    End Property
    ''' <summary>
    ''' Multi-line block built by the constructor, with one line for each non-empty part and each
    ''' line ending in vbCrLf; it is Nothing when the master row is missing.
    ''' </summary>
    Public ReadOnly Property TextAddress() As String
        Get
            Return address
        End Get
    End Property
    ''' <summary>
    ''' Balance summary followed by one aging block per location; it is built even when the master
    ''' row is missing, and then shows the limit as zero.
    ''' </summary>
    Public ReadOnly Property TextInfo() As String
        Get
            Return info
        End Get
    End Property
    Public ReadOnly Property CODCode() As String
        Get
            Return cod
        End Get
    End Property
    Public ReadOnly Property Cycle() As Integer
        Get
            Return aCycle
        End Get
    End Property
    Public ReadOnly Property DiscountCode() As Integer
        Get
            Return disc
        End Get
    End Property
    ''' <summary>
    ''' Declared without a type, so it returns the Integer term code as Object.
    ''' </summary>
    Public ReadOnly Property TermCode()
        Get
            Return term
        End Get
    End Property
    Public ReadOnly Property PesticideLicense() As String
        Get
            Return pest
        End Get
    End Property
    Public ReadOnly Property PesticideExpDate() As Date
        Get
            Return pestdate
        End Get
    End Property
    Public ReadOnly Property csmber() As String
        Get
            Return CSMember
        End Get
    End Property
    ''' <summary>
    ''' Holds "N" or "Y" as normalized by the constructor, or Nothing when the column is null.
    ''' </summary>
    Public ReadOnly Property POREQ() As String
        Get
            Return PORqd
        End Get
    End Property
    Public ReadOnly Property isTransferAccount() As Boolean
        Get
            Return transfer
        End Get
    End Property
    ''' <summary>
    ''' All loading happens here, and the account number is the key for the master, detail and
    ''' contract tables.
    ''' </summary>
    Public Sub New(ByVal account As Long)
        Dim atable As New dataTableAdapters.account_masterTableAdapter
        Dim adtable As New dataTableAdapters.account_detailTableAdapter
        Dim ctable As New dataTableAdapters.contract_masterTableAdapter
        Dim ttable As New dataTableAdapters.term_codesTableAdapter
        Dim adata As New data.account_masterDataTable
        Dim daddy As New data.account_detailDataTable
        Dim cdata As New data.contract_masterDataTable
        Dim ttbl As New data.term_codesDataTable
        Dim arow As data.account_masterRow
        Dim drowa As data.account_detailRow
        Dim crow As data.contract_masterRow
        Dim trow As data.term_codesRow
        Dim div As String
        Dim location As String
        Dim total As String
        Dim Update As Boolean
        Dim hasPrepay As Boolean
        Dim booking As Boolean
        Dim Text As String
        Dim Label As String
        Dim days30 As String
        Dim days60 As String
        Dim days90 As String
        Dim daysOver As String
        Dim time As String

        Try
            ' For a Long, Nothing is 0, so a zero account leaves every field at its default; the
            ' Finally block still disposes the tables.
            If account = Nothing Then Return
            custno = account
            atable.Fill_Account(adata, account)
            ' Finds the row by primary key. When no row exists, the master fields, address text
            ' and ACH stay unset, but detail and contract data are still read.
            arow = adata.Rows.Find(account)
            address = Nothing
            info = Nothing
            ' div is the 33-dash divider printed between sections. total is 33 spaces of left
            ' padding: a value is appended to it and the tail is cut with Mid to right-align the
            ' value in a fixed column.
            div = "---------------------------------"         '33 dashes
            total = "                                 "
            If arow IsNot Nothing Then
                If arow.Isam_companyNull = False Then cName = arow.am_company
                If arow.Isam_firstnameNull = False Then aFName = arow.am_firstname
                If arow.Isam_lastnameNull = False Then aLName = arow.am_lastname
                If arow.Isam_address1Null = False Then aAddress1 = arow.am_address1
                If arow.Isam_address2Null = False Then aAddress2 = arow.am_address2
                If arow.Isam_cityNull = False Then aCity = arow.am_city
                If arow.Isam_stateNull = False Then aState = arow.am_state
                If arow.Isam_zipNull = False Then aZip = arow.am_zip
                If arow.Isam_budgetNull = False Then payment = arow.am_budget
                If arow.Isam_codNull = False Then cod = arow.am_cod
                If arow.Isam_cycleNull = False Then aCycle = arow.am_cycle
                If arow.Isam_termcodeNull = False Then term = arow.am_termcode
                If arow.Isam_phoneNull = False Then aPhone = arow.am_phone
                If arow.Isam_pestexpNull = False Then pestdate = arow.am_pestexp
                If arow.Isam_pestlicNull = False Then pest = arow.am_pestlic
                If arow.Isam_discountNull = False Then disc = arow.am_discount
                If arow.Isam_creditlimitNull = False Then limit = arow.am_creditlimit
                ' phone and aPhone both take am_phone; aPhone feeds the address text, and phone
                ' backs PhoneNumber.
                If arow.Isam_phoneNull = False Then phone = arow.am_phone
                If arow.Isam_csmphnNull = False Then mPhone = arow.am_csmphn
                If arow.Isam_armemoNull = False Then _ARMemo = arow.am_armemo
                If arow.Isam_csmberNull = False Then CSMember = arow.am_csmber
                If arow.Isam_transferAcctNull = False Then
                    ' Only an exact "Y" marks a transfer account; any other value, including a
                    ' lower-case "y", gives False.
                    If arow.am_transferAcct = "Y" Then transfer = True Else transfer = False
                End If
                If arow.Isam_poreqNull = False Then
                    ' Normalizes the flag: an empty value or "N" becomes "N", and any other value
                    ' becomes "Y", so "X" reads as required.
                    If arow.am_poreq = "" Or arow.am_poreq = "N" Then PORqd = "N" Else PORqd = "Y"
                End If
                ' The company name is used for lookup when present. Otherwise the first and last
                ' names are joined, and Trim drops the joining space when one of them is empty.
                If cName <> Nothing Then lname = cName Else lname = Trim(aFName & " " & aLName)
                If cName <> Nothing Then address = address & cName & vbCrLf
                ' Either name part triggers this line; the inner Trims drop padding from the
                ' database columns before the parts are joined.
                If aLName <> Nothing Or aFName <> Nothing Then address = address & Trim(Trim(aFName) & " " & Trim(aLName)) & vbCrLf
                If aAddress1 <> Nothing Then address = address & aAddress1.Trim & vbCrLf
                If aAddress2 <> Nothing Then address = address & aAddress2.Trim & vbCrLf
                ' City, state and zip share one line; the zip is an Integer, so its 0 default
                ' counts as absent.
                If aCity <> Nothing Or aState <> Nothing Or aZip <> Nothing Then _
                    address = address & Trim(Trim(aCity) & " " & Trim(aState) & " " & aZip) & vbCrLf
                ' Phone numbers pass through cPhone before they are written under the Tel and Cell
                ' labels.
                If aPhone <> Nothing Then address = address & "Tel: " & cPhone(aPhone) & vbCrLf
                If mPhone <> Nothing Then address = address & "Cell: " & cPhone(mPhone) & vbCrLf
                If ArMemo <> Nothing Then address = address & "Memo:  " & ArMemo & vbCrLf
                If PORqd <> Nothing Then address = address & "PO Required: " & PORqd & vbCrLf
                If arow.Isam_achCustNull = False Then sACH = arow.am_achCust
            End If

            ' Totals accumulate across every detail row of the account, one row per location, into
            ' the fields behind the balance and aging properties.
            adtable.Fill_Account(daddy, account)
            For Each drowa In daddy.Rows
                balance += drowa.ad_balance
                d30 += drowa.ad_bal30
                d60 += drowa.ad_bal60
                d90 += drowa.ad_bal90
                dOver += drowa.ad_over90
                budget += drowa.ad_budget
                prepay += drowa.ad_prepaid
            Next
            ' For a Double, Nothing is 0, so an account with no credit limit gets 0 remaining
            ' credit instead of a negative balance.
            If limit <> Nothing Then creditbal = limit - balance Else creditbal = Nothing
            '
            'create account text information
            info = "Account Balance:    $"
            ' Each summary line is a 21-character label ending in $, followed by a 12-character
            ' right-aligned amount. Mid from Length - 11 keeps the last 12 characters, so 1234.5
            ' formatted as 1,234.50 gets four leading spaces.
            Text = total & FormatNumber(balance, 2)
            info = info & Mid(Text, Text.Length - 11) & vbCrLf
            info = info & "Credit Limit:       $"
            Text = total & FormatNumber(limit, 2)
            info = info & Mid(Text, Text.Length - 11) & vbCrLf
            info = info & "Remaining Credit:   $"
            Text = total & FormatNumber(creditbal, 2)
            info = info & Mid(Text, Text.Length - 11) & vbCrLf
            info = info & "Prepay Balance:     $"
            Text = total & FormatNumber(prepay, 2)
            info = info & Mid(Text, Text.Length - 11) & vbCrLf
            info = info & "Budget Balance:     $"
            Text = total & FormatNumber(budget, 2)
            info = info & Mid(Text, Text.Length - 11) & vbCrLf
            info = info & "Budget Payment:     $"
            Text = total & FormatNumber(payment, 2)
            info = info & Mid(Text, Text.Length - 11) & vbCrLf
            ' Aging header, followed by one block per detail row.
            info = info & vbCrLf & "ACCOUNT AGING" & vbCrLf
            info = info & div & vbCrLf
            'create location ageing information
            For Each drowa In daddy.Rows
                ' Each location block uses ":/" as a line marker that the Replace below turns into
                ' vbCrLf, so a ":/" inside the term code or location would also break the line.
                time = drowa.ad_termcode & ":/"                                  'setup time string
                time = Trim(time)                                   'trim out extra spaces
                location = String.Format("{0}", "Location               ")
                ' Location and aging amounts are right-aligned to 10 characters by keeping the
                ' last 10; a longer value loses its leading characters.
                Text = total & drowa.ad_loc
                location = location & String.Format("{0}", Mid(Text, Text.Length - 9)) & ":/"
                days30 = String.Format("{0}", "0 - 30 Days:          $")
                Text = total & FormatNumber(drowa.ad_bal30, 2)
                days30 = days30 & String.Format("{0}", Mid(Text, Text.Length - 9)) & ":/"
                days60 = String.Format("{0}", "31 - 60 Days:         $")
                Text = total & FormatNumber(drowa.ad_bal60, 2)
                days60 = days60 & String.Format("{0}", Mid(Text, Text.Length - 9)) & ":/"
                days90 = String.Format("{0}", "61 - 90 Days:         $")
                Text = total & FormatNumber(drowa.ad_bal90, 2)
                days90 = days90 & String.Format("{0}", Mid(Text, Text.Length - 9)) & ":/"
                daysOver = String.Format("{0}", "Over 90 Days:         $")
                Text = total & FormatNumber(drowa.ad_over90, 2)
                daysOver = daysOver & String.Format("{0}", Mid(Text, Text.Length - 9)) & ":/"
                ' Block order is the term code, the location, the four aging lines, then the
                ' divider.
                Label = time.Trim & location & days30 & days60 & days90 & daysOver & div
                info = info & Label.Replace(":/", vbCrLf)
            Next

            'lookup contract information
            ctable.Fill_Account(cdata, account)
            ' This first pass only records which contract types exist, so each section header is
            ' written only when at least one matching contract is present.
            For Each crow In cdata.Rows
                If crow.cm_type = "PP" Then hasPrepay = True
                If crow.cm_type = "BK" Then booking = True
            Next

            'check if there are prepay contracts
            If hasPrepay Then
                ' _contractData starts as Nothing and VB concatenation treats it as empty;
                ' ContractInfo stays Nothing when the account has no PP or BK contracts.
                _contractData = _contractData & "PREPAY CONTRACTS" & vbCrLf
                _contractData = _contractData & div & vbCrLf
                _contractData = _contractData & "Item             Price    Balance" & vbCrLf
                _contractData = _contractData & div & vbCrLf
                '
                For Each crow In cdata.Rows
                    If crow.cm_type = "PP" Then
                        _contractData = _contractData & "Contract#:" & crow.cm_contract & vbCrLf
                        ' The item description is padded with spaces and cut to its first 13
                        ' characters so the price column lines up. The price is shown with 4
                        ' decimals in 7 characters, so 2.1999 gets one leading space, and the
                        ' balance is shown in 10.
                        _contractData = _contractData & Mid(ItemDescription(crow.cm_item, Nothing) & total, 1, 13) & " $"
                        Text = total & FormatNumber(crow.cm_upr, 4)
                        _contractData = _contractData & Mid(Text, Text.Length - 6) & " "
                        Text = total & FormatNumber(crow.cm_balance, 2)
                        _contractData = _contractData & Mid(Text, Text.Length - 9) & vbCrLf
                        If crow.cm_tankseq <> 0 Then _contractData = _contractData & "Tank Sequence:" & crow.cm_tankseq & vbCrLf
                        _contractData = _contractData & "Amount Balance $" & crow.cm_amtbalance & vbCrLf
                        ' The period is printed only when both dates are set, each as MM/dd/yyyy.
                        If crow.Iscm_activeNull = False And crow.Iscm_expiresNull = False Then _contractData = _contractData & "Period: " & crow.cm_active.ToString("MM/dd/yyyy") & " - " & crow.cm_expires.ToString("MM/dd/yyyy") & vbCrLf
                        _contractData = _contractData & vbCrLf
                    End If
                Next
                '
                _contractData = _contractData & div & vbCrLf
            End If

            'check if there are Booking contracts
            If booking Then
                _contractData = _contractData & "BOOKING CONTRACTS" & vbCrLf
                _contractData = _contractData & div & vbCrLf
                _contractData = _contractData & "Item             Price    Balance" & vbCrLf
                _contractData = _contractData & div & vbCrLf
                '
                For Each crow In cdata.Rows
                    ' Booking entries repeat the prepay layout and add a money-down line.
                    If crow.cm_type = "BK" Then
                        Update = False
                        ' A booking counts as money-down only when the item, payment and term
                        ' fields are all filled.
                        If crow.cm_mditem <> "" And crow.cm_mdpay <> Nothing And crow.cm_mdterm <> "" Then Update = True
                        _contractData = _contractData & "Contract#:" & crow.cm_contract & vbCrLf
                        _contractData = _contractData & Mid(ItemDescription(crow.cm_item, Nothing) & total, 1, 13) & " $"
                        Text = total & FormatNumber(crow.cm_upr, 4)
                        _contractData = _contractData & Mid(Text, Text.Length - 6) & " "
                        Text = total & FormatNumber(crow.cm_balance, 2)
                        _contractData = _contractData & Mid(Text, Text.Length - 9) & vbCrLf
                        If crow.cm_tankseq <> 0 Then _contractData = _contractData & "Tank Sequence:" & crow.cm_tankseq & vbCrLf
                        _contractData = _contractData & "Amount Balance $" & crow.cm_amtbalance & vbCrLf
                        If crow.Iscm_activeNull = False And crow.Iscm_expiresNull = False Then _contractData = _contractData & "Period: " & crow.cm_active.ToString("MM/dd/yyyy") & " - " & crow.cm_expires.ToString("MM/dd/yyyy") & vbCrLf
                        If Update Then _contractData = _contractData & "Moneydown Contract" & vbCrLf
                        _contractData = _contractData & vbCrLf
                    End If
                Next
                '
                _contractData = _contractData & div & vbCrLf
            End If

        Catch ex As Exception
            ' A failure is reported without being rethrown, so the caller still gets an instance
            ' whose fields hold whatever was loaded before the error.
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            crow = Nothing : arow = Nothing : drowa = Nothing
            ' Disposal runs on every exit, including the early return for a zero account.
            cdata.Dispose()
            adata.Dispose()
            daddy.Dispose()
            ctable.Dispose()
            atable.Dispose()
            adtable.Dispose()
        End Try
    End Sub

End Class
