' Pulls customer-related data from an OLE DB source over the connection string in conn and
' rewrites local typed DataTables through their table adapters, reporting each stage in a status
' label and a progress bar. DownloadCustomers runs its stages in order on one connection and one
' reused command: it gathers the ACH account list, downloads customers into account_master and
' Display_Accounts, optionally reloads account_exempt, then reloads multiple_customer. Each stage
' closes its reader before the shared command runs the next query. DownloadDisclaimers opens its
' own connection and reloads agronomy_disclaimers the same way. In both methods My.Settings values
' shape the queries and decide what is cleared first, and any exception is passed to ShowEx,
' leaving the stages already saved in place.
Partial Public Class iSeriesSynch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Customer rows are upserted by account number into account_master, while Display_Accounts,
    ''' account_exempt (when enabled) and multiple_customer are emptied and rebuilt on each run. One
    ''' Try covers every stage, so a later stage runs only if no earlier one raised an exception.
    ''' </summary>
    Private Sub DownloadCustomers()
        Dim AccountMasterAdapter As New dataTableAdapters.account_masterTableAdapter
        Dim AccountMasterTable As New data.account_masterDataTable
        Dim AccountMasterRow As data.account_masterRow
        Dim DisplayAccounts As New dataTableAdapters.Display_AccountsTableAdapter
        Dim DisplayAccountsTable As New data.Display_AccountsDataTable
        Dim DisplayAccountsRow As data.Display_AccountsRow
        Dim accountExemptAdapter As New dataTableAdapters.account_exemptTableAdapter
        Dim accountExemptTable As New data.account_exemptDataTable
        Dim accountExemptRow As data.account_exemptRow
        Dim myConnection As New OleDb.OleDbConnection
        Dim DataCommand As New OleDb.OleDbCommand
        Dim DataReader As OleDb.OleDbDataReader
        Dim DataReadString As String
        Dim CountString As String
        Dim AddSelect As String

        ''Locals
        Dim NewRec As Boolean
        Dim RowCount As Integer
        ' Appended only when skipTransferAccounts is on, this drops customers whose CSEYN2 flag is
        ' 'Y'. It begins with a space and AND so it can follow any WHERE clause.
        Dim SkipHiddenDefault As String = " AND CSEYN2 <> 'Y'"

        ''Added for Multiple Customer
        Dim multipleCustomerAdapter As dataTableAdapters.multiple_customerTableAdapter
        Dim multipleCustomerTable As data.multiple_customerDataTable
        Dim multipleCustomerRow As data.multiple_customerRow

        ' Holds every active ACH account number as one comma-separated string. It stays Nothing
        ' when the ACH query returns no rows, and then am_achCust is left unset for every
        ' customer.
        Dim achCustomersDataTable As String = Nothing


        Try
            ''Block of Code added on 17 Jan 2019 to get ACH Customers
            LabelStatusData.Text = "Connecting..."
            RowCount = 0
            myConnection.ConnectionString = conn
            myConnection.Open()
            DataCommand.Connection = myConnection
            Dim myCommand As New OleDb.OleDbCommand
            myCommand.Connection = myConnection
            ' Accounts whose acact is 'I' are excluded, and DISTINCT keeps each account once in
            ' the list.
            myCommand.CommandText = "select distinct accno from u4achrt where acact <> 'I'"
            myCommand.Prepare()
            Dim DataReader1 As OleDb.OleDbDataReader = myCommand.ExecuteReader()
            If (DataReader1.HasRows) Then
                While (DataReader1.Read())
                    ' The first value is appended to Nothing, which string concatenation treats as
                    ' empty, so no leading comma appears; accounts 1001 then 1002 give
                    ' "1001,1002".
                    If Not IsNothing(achCustomersDataTable) Then
                        achCustomersDataTable += "," & DataReader1(0)
                    Else
                        achCustomersDataTable += DataReader1(0)
                    End If
                End While
            End If
            ' The reader is closed before the shared connection runs the customer queries.
            DataReader1.Close()
            myCommand.Dispose()

            '' End of Code for ACH Customers
            LabelStatusData.Text = "Connection Established!"
            ProgressData.Value = 0

            ' With the = operator VB treats an empty string as equal to Nothing, so a blank
            ' CustomerRestrictions also takes the CustomerSelect path.
            If My.Settings.CustomerRestrictions = Nothing Then
                ' Each option becomes an extra AND clause. "Energy" keeps customers that have an
                ' active U7CSTNK row, "Select n" keeps customers whose CSSLnn field is non-blank,
                ' and "All" or an unknown value adds no clause.
                Select Case My.Settings.CustomerSelect
                    Case "All" : AddSelect = Nothing
                    Case "Energy" : AddSelect = " AND CSCNO IN (SELECT DISTINCT CTCNO FROM U7CSTNK WHERE CTACT <> 'I')"
                    Case "Select 1" : AddSelect = " AND CSSL01 <> ''"
                    Case "Select 2" : AddSelect = " AND CSSL02 <> ''"
                    Case "Select 3" : AddSelect = " AND CSSL03 <> ''"
                    Case "Select 4" : AddSelect = " AND CSSL04 <> ''"
                    Case "Select 5" : AddSelect = " AND CSSL05 <> ''"
                    Case "Select 6" : AddSelect = " AND CSSL06 <> ''"
                    Case "Select 7" : AddSelect = " AND CSSL07 <> ''"
                    Case "Select 8" : AddSelect = " AND CSSL08 <> ''"
                    Case "Select 9" : AddSelect = " AND CSSL09 <> ''"
                    Case "Select 10" : AddSelect = " AND CSSL10 <> ''"
                    Case "Select 11" : AddSelect = " AND CSSL11 <> ''"
                    Case "Select 12" : AddSelect = " AND CSSL12 <> ''"
                    Case "Select 13" : AddSelect = " AND CSSL13 <> ''"
                    Case "Select 14" : AddSelect = " AND CSSL14 <> ''"
                    Case "Select 15" : AddSelect = " AND CSSL15 <> ''"
                    Case Else : AddSelect = Nothing
                End Select

                ' The count and read queries carry the same filters so RowCount matches the rows
                ' read. Only the branches that keep transfer accounts select CSLC and CSEYN2, and
                ' the loop reads those columns only in that case.
                If My.Settings.skipTransferAccounts = False Then
                    CountString = "SELECT COUNT(CSCNO) FROM U4CSTMR WHERE CSACT = '' " & AddSelect
                    DataReadString = "SELECT CSCNO,CSCONM,CSFRNM,CSIN,CSLSNM,CSLKNM,CSAD1,CSAD2,CSCITY,CSSTAT,CSZIP,CSCOD,CSBGPY,CSTXCD,CSPHON,CSPRMT,CSCYCL,CSPRTY,CSTMCD,CSPSDT,CSPEST,CSDSCD,CSCRLM,CSMPHN,CSMEMO,CSMBER,CSPORQ,CSACT,CSLC,CSEYN2 FROM U4CSTMR WHERE CSACT = ''" & AddSelect & fetch
                Else
                    CountString = "SELECT COUNT(CSCNO) FROM U4CSTMR WHERE CSACT = '' " & SkipHiddenDefault & AddSelect
                    DataReadString = "SELECT CSCNO,CSCONM,CSFRNM,CSIN,CSLSNM,CSLKNM,CSAD1,CSAD2,CSCITY,CSSTAT,CSZIP,CSCOD,CSBGPY,CSTXCD,CSPHON,CSPRMT,CSCYCL,CSPRTY,CSTMCD,CSPSDT,CSPEST,CSDSCD,CSCRLM,CSMPHN,CSMEMO,CSMBER,CSPORQ,CSACT FROM U4CSTMR WHERE CSACT = '' " & SkipHiddenDefault & AddSelect & fetch
                End If
            Else
                If My.Settings.skipTransferAccounts = False Then

                    ' CustomerRestrictions is spliced in as the body of an IN list, so it must
                    ' already be a comma-separated list of selection codes written as SQL
                    ' literals. Only customers with a U4CSTSL row flagged 'Y' for one of those
                    ' codes are kept.
                    CountString = "SELECT COUNT(CSCNO) FROM U4CSTMR WHERE CSACT = '' AND CSCNO IN(SELECT DISTINCT CCCNO FROM U4CSTSL WHERE CCSLCD IN(" + My.Settings.CustomerRestrictions + ") AND CCSLYN = 'Y')"
                    DataReadString = "SELECT CSCNO,CSCONM,CSFRNM,CSIN,CSLSNM,CSLKNM,CSAD1,CSAD2,CSCITY,CSSTAT,CSZIP,CSCOD,CSBGPY,CSTXCD,CSPHON,CSPRMT,CSCYCL,CSPRTY,CSTMCD,CSPSDT,CSPEST,CSDSCD,CSCRLM,CSMPHN,CSMEMO,CSMBER,CSPORQ,CSACT,CSLC,CSEYN2 FROM U4CSTMR WHERE CSACT = '' AND CSCNO IN(SELECT DISTINCT CCCNO FROM U4CSTSL WHERE CCSLCD IN(" + My.Settings.CustomerRestrictions + ") AND CCSLYN = 'Y') " & fetch
                Else
                    CountString = "SELECT COUNT(CSCNO) FROM U4CSTMR WHERE CSACT = '' AND CSCNO IN(SELECT DISTINCT CCCNO FROM U4CSTSL WHERE CCSLCD IN(" + My.Settings.CustomerRestrictions + ") AND CCSLYN = 'Y')" + SkipHiddenDefault
                    DataReadString = "SELECT CSCNO,CSCONM,CSFRNM,CSIN,CSLSNM,CSLKNM,CSAD1,CSAD2,CSCITY,CSSTAT,CSZIP,CSCOD,CSBGPY,CSTXCD,CSPHON,CSPRMT,CSCYCL,CSPRTY,CSTMCD,CSPSDT,CSPEST,CSDSCD,CSCRLM,CSMPHN,CSMEMO,CSMBER,CSPORQ,CSACT FROM U4CSTMR WHERE CSACT = '' AND CSCNO IN(SELECT DISTINCT CCCNO FROM U4CSTSL WHERE CCSLCD IN(" + My.Settings.CustomerRestrictions + ") AND CCSLYN = 'Y') " + SkipHiddenDefault & fetch
                End If
            End If


            ' Clearing account_master first makes every downloaded customer a new row. Without the
            ' clear, existing rows are found by key and overwritten, and customers missing from
            ' the download stay in the table.
            If My.Settings.SynchClearFiles = True Then
                AccountMasterAdapter.DeleteAll()
            End If

            ' Display_Accounts is always cleared, so its rows are added fresh on each run rather
            ' than matched.
            DisplayAccounts.DeleteAll()

            'load tables
            AccountMasterAdapter.Fill(AccountMasterTable)
            DisplayAccounts.Fill(DisplayAccountsTable)

            'get record count
            DataCommand.CommandText = CountString
            ' The count only sizes the progress bar and the status text; the loop itself is driven
            ' by the reader.
            RowCount = CInt(DataCommand.ExecuteScalar)
            LabelStatusData.Text = "Downloading " & CStr(RowCount) & " Customer Record(s)..."

            'get Marketing Info
            DataCommand.CommandText = DataReadString
            DataReader = DataCommand.ExecuteReader

            If (DataReader.HasRows) Then
                ' The bar counts from zero, so a count of 3 gives Maximum 2 and values 0, 1, 2.
                ' The guard at the end of each pass holds the value there if more rows arrive than
                ' were counted.
                ProgressData.Maximum = RowCount - 1

                While DataReader.Read
                    NewRec = False
                    ' Rows.Find looks up by the DataTable's primary key, so account_master needs a
                    ' key on the account column for existing customers to be matched instead of
                    ' duplicated.
                    AccountMasterRow = AccountMasterTable.Rows.Find(DataReader("CSCNO"))
                    If AccountMasterRow Is Nothing Then
                        NewRec = True
                        AccountMasterRow = AccountMasterTable.Newaccount_masterRow
                    End If

                    DisplayAccountsRow = DisplayAccountsTable.NewDisplay_AccountsRow

                    Dim sDisplayName As String
                    With AccountMasterRow
                        .am_account = DataReader("CSCNO")
                        .am_company = DataReader("CSCONM")
                        .am_firstname = DataReader("CSFRNM")
                        .am_mi = DataReader("CSIN")
                        .am_lastname = DataReader("CSLSNM")
                        ' The lookup name is trimmed and followed by the account in parentheses,
                        ' so lookup "SMITH  " with account 1234 gives "SMITH (1234)". The same
                        ' text is reused for the display table.
                        sDisplayName = String.Format("{0} ({1})", Trim(DataReader("CSLKNM")), DataReader("CSCNO"))
                        .am_display = Trim(sDisplayName)
                        .am_address1 = DataReader("CSAD1")
                        .am_address2 = DataReader("CSAD2")
                        .am_city = DataReader("CSCITY")
                        .am_state = DataReader("CSSTAT")
                        .am_zip = DataReader("CSZIP")
                        .am_cod = DataReader("CSCOD")
                        .am_budget = DataReader("CSBGPY")
                        .am_taxcode = DataReader("CSTXCD")
                        .am_prepay = DataReader("CSPRMT")
                        .am_phone = DataReader("CSPHON")

                        ' A null mobile phone is stored as a single space, while a null CSMBER
                        ' below becomes an empty string.
                        If Not IsDBNull(DataReader("CSMPHN")) Then
                            .am_csmphn = CStr(DataReader("CSMPHN"))
                        Else
                            .am_csmphn = " "
                        End If

                        .am_armemo = DataReader("CSMEMO")
                        .am_cycle = DataReader("CSCYCL")
                        .am_pricetype = DataReader("CSPRTY")
                        .am_termcode = DataReader("CSTMCD")
                        .am_pestlic = DataReader("CSPEST")

                        ''New Fields Selected for Mobility System Address
                        .am_creditlimit = DataReader("CSCRLM")
                        ' A zero CSPSDT means no date. The field is then left as it was, so an
                        ' updated row keeps its earlier value and a new row keeps its default.
                        If DataReader("CSPSDT") <> 0 Then
                            .am_pestexp = DecodeDate(DataReader("CSPSDT"))
                        End If

                        ''New Fields Selected for Mobility Synchronization
                        If Not IsDBNull(DataReader("CSMBER")) Then
                            .am_csmber = CStr(DataReader("CSMBER"))
                        Else
                            .am_csmber = ""
                        End If

                        ''Fields for PO vwalidation
                        .am_discount = DataReader("CSDSCD")

                        ' A blank or "N" value maps to "N" and any other value to "Y", so "X"
                        ' gives "Y".
                        If DataReader("CSPORQ") = "" Then
                            .am_poreq = "N"
                        ElseIf DataReader("CSPORQ") = "N" Then
                            .am_poreq = "N"
                        Else
                            .am_poreq = "Y"
                        End If

                        .am_active = ""

                        ' The ACH string is split again for each customer. With "1001,1002",
                        ' account 1002 is marked "Y" and account 1003 "N".
                        If Not IsNothing(achCustomersDataTable) Then
                            Dim achCustList() As String = achCustomersDataTable.Split(",")
                            Dim achCust As Long = DataReader("CSCNO")
                            If achCustList.Contains(DataReader("CSCNO")) Then
                                .am_achCust = "Y"
                            Else
                                .am_achCust = "N"
                            End If

                        End If

                        .am_modified = 0
                        .am_updated = DateTime.Now
                        ' When transfer accounts are skipped, the query omitted CSLC and CSEYN2,
                        ' so fixed values are written instead. Otherwise a blank CSEYN2 becomes
                        ' "N" and the location comes straight from CSLC.
                        If My.Settings.skipTransferAccounts = True Then
                            .am_transferLoc = 0
                            .am_transferAcct = "N"
                        Else
                            If DataReader("CSEYN2") <> "" Then
                                .am_transferAcct = DataReader("CSEYN2")
                            Else
                                .am_transferAcct = "N"
                            End If
                            .am_transferLoc = DataReader("CSLC")
                        End If
                    End With

                    With DisplayAccountsRow
                        .da_account = DataReader("CSCNO")
                        .da_lookup = Trim(sDisplayName)
                    End With

                    DisplayAccountsTable.Rows.Add(DisplayAccountsRow)
                    ' Rows that were found are edited in place and are already in the table, so
                    ' only new rows are added. Update later writes both kinds.
                    If NewRec Then AccountMasterTable.Rows.Add(AccountMasterRow)
                    If ProgressData.Value < ProgressData.Maximum Then ProgressData.Value += 1
                End While
                ''Add Cash Customer
                AccountMasterRow = AccountMasterTable.Rows.Find(0)
                If AccountMasterRow Is Nothing Then
                    NewRec = True
                    AccountMasterRow = AccountMasterTable.Newaccount_masterRow
                End If

                AccountMasterRow = AccountMasterTable.Newaccount_masterRow
                AccountMasterRow.am_account = 0
                AccountMasterRow.am_display = "*** NEW ACCOUNT (AUTO) ***"

                DisplayAccountsRow = DisplayAccountsTable.NewDisplay_AccountsRow
                DisplayAccountsRow.da_account = 0
                DisplayAccountsRow.da_lookup = "*** NEW ACCOUNT (AUTO) ***"
                Try
                    DisplayAccountsTable.Rows.Add(DisplayAccountsRow)
                Catch ex As Exception

                End Try

                Try
                    If NewRec = True Then
                        AccountMasterTable.Rows.Add(AccountMasterRow)
                    End If
                Catch ex As Exception

                End Try



                'Save
                LabelStatusData.Text = "Saving Customers..."
                ' Both tables are saved only inside the HasRows branch. An empty download
                ' therefore leaves account_master as the optional DeleteAll left it, and
                ' Display_Accounts empty.
                DisplayAccounts.Update(DisplayAccountsTable)
                AccountMasterAdapter.Update(AccountMasterTable)
            End If

            ' The reader must be closed before DataCommand runs its next query.
            DataReader.Close()

            'start tax exempt

            If My.Settings.AllowTaxExempt = True Then

                ' The table is emptied in the database and then filled, so the loaded DataTable
                ' starts empty and every exempt row is inserted as new.
                accountExemptAdapter.DeleteAll()
                accountExemptAdapter.Fill(accountExemptTable)
                LabelStatusData.Text = "Downloading Tax Exempt Records..."

                'get tax exempt
                Dim cnt As Integer = 0
                CountString = "select count(*) from u4cstaxe"
                DataCommand.CommandText = CountString
                ' If the count on U4CSTAXE fails, the exception is swallowed and cnt stays 0, so
                ' the read falls back to U4CSTAX. The same fallback happens when U4CSTAXE is
                ' empty. Both tables must have the CT columns read below.
                Try
                    cnt = DataCommand.ExecuteScalar
                Catch ex As Exception

                End Try

                If cnt > 0 Then
                    DataReadString = "SELECT * FROM U4CSTAXE"
                Else
                    DataReadString = "SELECT * FROM U4CSTAX"
                End If
                DataCommand.CommandText = DataReadString
                DataReader = DataCommand.ExecuteReader

                While DataReader.Read
                    accountExemptRow = accountExemptTable.Newaccount_exemptRow

                    With accountExemptRow
                        .ae_account = DataReader("CTCNO")
                        .ae_taxcode = DataReader("CTTXCD")
                        ' ae_prompt is set only when CTOVRD is "Y"; any other value leaves the
                        ' column's default.
                        If DataReader("CTOVRD") = "Y" Then .ae_prompt = 1
                        If DataReader("CTTXE#X") = "Y" Then
                            .ae_verifyDate = 1
                        Else
                            .ae_verifyDate = 0
                        End If

                        ' A zero CTEXPDT means no expiry date.
                        If DataReader("CTEXPDT") <> 0 Then
                            .ae_expDate = DecodeDate(DataReader("CTEXPDT"))
                        End If

                        ' A row with no expiry is given one 100 years after the day of the sync,
                        ' so the column is not null when saved. A sync run today writes today's
                        ' date plus 100 years.
                        If .Isae_expDateNull Then .ae_expDate = Today.AddYears(100)
                    End With

                    accountExemptTable.Rows.Add(accountExemptRow)
                End While

                DataReader.Close()
                LabelStatusData.Text = "Saving Tax Exempt Table..."
                accountExemptAdapter.Update(accountExemptTable)
            End If
            ' When tax exempt is off, this closes the reader already closed after the customer
            ' stage. When it is on, it repeats the close at the end of that stage.
            DataReader.Close()
            ' The multiple-customer stage runs on every call regardless of settings and replaces
            ' the table with the full U4MCUST contents.
            multipleCustomerAdapter = New dataTableAdapters.multiple_customerTableAdapter
            multipleCustomerTable = New data.multiple_customerDataTable
            multipleCustomerAdapter.DeleteALL()
            multipleCustomerAdapter.Fill(multipleCustomerTable)
            LabelStatusData.Text = "Downloading Multiple Customer Records..."

            DataReadString = "SELECT * FROM U4MCUST"
            DataCommand.CommandText = DataReadString
            DataReader = DataCommand.ExecuteReader

            While DataReader.Read
                multipleCustomerRow = multipleCustomerTable.Newmultiple_customerRow

                With multipleCustomerRow
                    ' MCOCNO becomes the invoice customer and MCMCNO the contract customer, and
                    ' each source row yields one local row.
                    .mc_invCust = DataReader("MCOCNO")
                    .mc_contractCust = DataReader("MCMCNO")
                End With

                multipleCustomerTable.Rows.Add(multipleCustomerRow)
            End While

            DataReader.Close()
            LabelStatusData.Text = "Saving Multiple Customer Table..."
            multipleCustomerAdapter.Update(multipleCustomerTable)
        Catch ex As Exception
            ' This is reached by the first failure in any stage. Stages saved before it remain
            ' saved, and the later stages don't run.
            ShowEx(ex, False, Nothing)
        Finally
            ' Runs on success and on failure, releasing the tables, adapters, command and
            ' connection created above.
            accountExemptRow = Nothing
            accountExemptTable.Dispose()
            accountExemptAdapter.Dispose()
            AccountMasterRow = Nothing
            AccountMasterTable.Dispose()
            AccountMasterAdapter.Dispose()
            DataReader = Nothing
            DataCommand.Dispose()
            myConnection.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds agronomy_disclaimers from U6DSCLM on its own connection, using the same count,
    ''' progress and save sequence as the customer stage.
    ''' </summary>
    Private Sub DownloadDisclaimers()
        '*** Get Disclaimers
        Dim disclaimerAdapter As New dataTableAdapters.agronomy_disclaimersTableAdapter
        Dim disclaimerTable As New data.agronomy_disclaimersDataTable
        Dim disclaimerRow As data.agronomy_disclaimersRow

        ''definitions ''
        Dim myConnection As New OleDb.OleDbConnection
        Dim DataCommand As New OleDb.OleDbCommand
        Dim DataReader As OleDb.OleDbDataReader

        Try
            'connect
            LabelStatusData.Text = "Connecting..."
            Dim DataReadString As String
            Dim CountString As String

            ''Locals ''
            Dim RowCount As Integer = 0

            myConnection.ConnectionString = conn
            myConnection.Open()
            DataCommand.Connection = myConnection
            LabelStatusData.Text = "Connection Established!"
            ProgressData.Value = 0

            ' DeleteAll empties the database table first. Every disclaimer is then inserted as
            ' new, and locations no longer present upstream disappear.
            disclaimerAdapter.DeleteAll()
            disclaimerAdapter.Fill(disclaimerTable)

            'get record count
            CountString = "SELECT COUNT(DMLOC) FROM U6DSCLM"
            DataCommand.CommandText = CountString
            RowCount = CInt(DataCommand.ExecuteScalar)
            LabelStatusData.Text = "Downloading " & CStr(RowCount) & " Disclaimer Record(s)..."

            'get disclaimers
            DataReadString = "SELECT * FROM U6DSCLM" & fetch
            DataCommand.CommandText = DataReadString
            DataReader = DataCommand.ExecuteReader

            If (DataReader.HasRows) Then
                ' Same progress rule as for customers: a count of N gives Maximum N-1, and the
                ' guard stops the value at it.
                ProgressData.Maximum = RowCount - 1

                While DataReader.Read

                    disclaimerRow = disclaimerTable.Newagronomy_disclaimersRow

                    With disclaimerRow
                        .ad_loc = DataReader("DMLOC")
                        ' Each disclaimer is stored as fixed numbered segments joined in order:
                        ' the blend text from four, the spray text from six and the policy from
                        ' eight. Each segment is trimmed and then joined with no separator.
                        ' ToString turns a null segment into an empty string, so null segments
                        ' simply drop out.
                        .ad_blenddsic = Trim$(DataReader("DMBSD1").ToString.Trim + DataReader("DMBSD2").ToString.Trim + DataReader("DMBSD3").ToString.Trim + DataReader("DMBSD4").ToString.Trim)
                        .ad_spraydisc = Trim$(DataReader("DMSDD1").ToString.Trim + DataReader("DMSDD2").ToString.Trim + DataReader("DMSDD3").ToString.Trim + DataReader("DMSDD4").ToString.Trim + DataReader("DMSDD5").ToString.Trim + DataReader("DMSDD6").ToString.Trim)
                        .ad_spraypolicy = Trim$(DataReader("DMSPD1").ToString.Trim + DataReader("DMSPD2").ToString.Trim + DataReader("DMSPD3").ToString.Trim + DataReader("DMSPD4").ToString.Trim + DataReader("DMSPD5").ToString.Trim + DataReader("DMSPD6").ToString.Trim + DataReader("DMSPD7").ToString.Trim + DataReader("DMSPD8").ToString.Trim)
                    End With
                    disclaimerTable.Rows.Add(disclaimerRow)
                    If ProgressData.Value < ProgressData.Maximum Then ProgressData.Value += 1
                End While

                'save
                LabelStatusData.Text = "Saving Disclaimers..."
                ' Disclaimers are saved only when the query returned rows; otherwise the table
                ' stays empty after DeleteAll.
                disclaimerAdapter.Update(disclaimerTable)
            End If

            DataReader.Close()
            'finish sync


        Catch ex As Exception
            ' As in the customer stage, a failure ends the method after ShowEx, and nothing is
            ' saved if it happens before Update.
            ShowEx(ex, False, Nothing)
        Finally
            disclaimerRow = Nothing
            disclaimerTable.Dispose()
            disclaimerAdapter.Dispose()
            DataReader = Nothing
            DataCommand.Dispose()
            myConnection.Dispose()
        End Try
    End Sub

End Class
