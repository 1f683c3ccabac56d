' Copies reference tables (item sources, machines, price levels, hazard data, PPE descriptions,
' operators and routes) from the remote database reached through the form's conn string into local
' typed tables. Each Download method follows the same sequence: open an OleDb connection, run a
' COUNT query to size ProgressData, run the matching SELECT with fetch appended, build one typed
' row per record, then call DeleteAll on the local adapter and write the new table with Update.
' The methods share the form's LabelStatusData and ProgressData controls. Any exception is passed
' to Helpers.ShowEx, and the Finally block disposes the tables, adapters, command and connection.
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports BelmeNia.data
Imports BelmeNia.dataTableAdapters

Partial Public Class iSeriesSynch
    Inherits System.Windows.Forms.Form

#Region "Private Member Variables"

#End Region

    ''' <summary>
    ''' Replaces the local item_source table with the rows from U6SURCE, or from U6SURCE2 when
    ''' AgronomyCustomSource is set; the same setting also decides which columns are read further
    ''' down.
    ''' </summary>
    Private Sub DownloadItemSource()
        ' The adapter talks to the local store, while item_sourceTable only buffers rows in memory
        ' until Update writes them.
        Dim item_sourceAdapter As New BelmeNia.dataTableAdapters.item_sourceTableAdapter
        Dim item_sourceTable As New data.item_sourceDataTable
        Dim item_sourceRow As data.item_sourceRow

        'form up the odbc components needed to extract the data
        Dim dlgConn As New OleDbConnection
        Dim dlgCMD As New OleDbCommand
        Dim reader As OleDbDataReader

        Try
            'setup all the underlying db stuff
            LabelStatusData.Text = "Connecting..."
            Dim theCount As Integer = 0
            Dim sql As String

            ' conn is the form's connection string for the remote database; each Download method
            ' opens and disposes its own connection with it.
            dlgConn.ConnectionString = conn
            dlgConn.Open()
            dlgCMD.Connection = dlgConn
            LabelStatusData.Text = "Connection Established!"

            'setup the progress bar
            ProgressData.Value = 0

            ' The COUNT and the SELECT must name the same table, otherwise the progress bar is
            ' sized for a different row set than the one read.
            If Not My.Settings.AgronomyCustomSource Then
                sql = "SELECT COUNT(SOITM) FROM U6SURCE"
            Else
                sql = "SELECT COUNT(SOITM) FROM U6SURCE2"
            End If

            dlgCMD.CommandText = sql

            ' ExecuteScalar returns the single COUNT value, and CInt turns it into an Integer for
            ' the status text and the progress bar size.
            theCount = CInt(dlgCMD.ExecuteScalar())

            LabelStatusData.Text = "Downloading " & theCount & " Item Source Record(s)..."
            If Not My.Settings.AgronomyCustomSource Then
                ' fetch is appended to every SELECT in this file, so it has to be text that is
                ' valid at the end of a query.
                sql = "SELECT * FROM U6SURCE" & fetch
            Else
                sql = "SELECT * FROM U6SURCE2" & fetch
            End If
            dlgCMD.CommandText = sql
            reader = dlgCMD.ExecuteReader()

            ' With no rows in the source, the else branch still empties the local table, so the
            ' local copy always mirrors an empty source.
            If reader.HasRows Then

                ' Value runs from 0 up to Maximum, so a count of 250 gives Maximum 249. The first
                ' read row moves the bar to 1 and the 249th fills it.
                ProgressData.Maximum = theCount - 1

                Do While reader.Read

                    'read in the results and build the dataset row and add it to the table
                    item_sourceRow = item_sourceTable.Newitem_sourceRow

                    With item_sourceRow
                        ' CStr and CDbl throw on DBNull, so one null column raises an exception
                        ' that ends the loop. Control then goes to the Catch before DeleteAll
                        ' runs.
                        .is_item = CStr(reader("SOITM"))
                        .is_weight = CDbl(reader("SOWGT"))
                        .is_N = CDbl(reader("SONSRC"))
                        .is_P = CDbl(reader("SOPSRC"))
                        .is_K = CDbl(reader("SOKSRC"))

                        ' Slots 1 and 2 come from the SOT1/SOT2 columns and slots 3 to 6 from
                        ' SOTRCD1 to 4. The matching percents 1 to 6 come from SOT1SR, SOT2SR and
                        ' SOSRC1 to 4.
                        .is_ttype1 = CStr(reader("SOT1CD"))
                        .is_ttype2 = CStr(reader("SOT2CD"))
                        .is_ttype3 = CStr(reader("SOTRCD1"))
                        .is_ttype4 = CStr(reader("SOTRCD2"))
                        .is_ttype5 = CStr(reader("SOTRCD3"))
                        .is_ttype6 = CStr(reader("SOTRCD4"))
                        .is_tperc1 = CDbl(reader("SOT1SR"))
                        .is_tperc2 = CDbl(reader("SOT2SR"))
                        .is_tperc3 = CDbl(reader("SOSRC1"))
                        .is_tperc4 = CDbl(reader("SOSRC2"))
                        .is_tperc5 = CDbl(reader("SOSRC3"))
                        .is_tperc6 = CDbl(reader("SOSRC4"))

                        ' Only the U6SURCE2 table has the fifth and sixth treatment pairs. For the
                        ' standard table, slots 7 and 8 are filled with an empty string and zero
                        ' so these columns are never left unset.
                        If Not My.Settings.AgronomyCustomSource Then
                            .is_ttype7 = ""
                            .is_ttype8 = ""
                            .is_tperc7 = 0
                            .is_tperc8 = 0
                        Else
                            .is_ttype7 = CStr(reader("SOTRCD5"))
                            .is_ttype8 = CStr(reader("SOTRCD6"))
                            .is_tperc7 = CDbl(reader("SOSRC5"))
                            .is_tperc8 = CDbl(reader("SOSRC6"))
                        End If

                        .is_water = CDbl(reader("SOH2O"))
                        .is_clay = CDbl(reader("SOCLAY"))

                        ' Every downloaded row starts with is_modified at 0 and is_updated at the
                        ' time of this download.
                        .is_modified = 0
                        .is_updated = Date.Now

                    End With

                    'stick the new row in the table
                    item_sourceTable.Rows.Add(item_sourceRow)

                    ' The guard keeps Value from going past Maximum when more rows come back than
                    ' the earlier COUNT reported; if that happens, the bar simply stays full.
                    If ProgressData.Value < ProgressData.Maximum Then
                        ProgressData.Value += 1
                    End If
                Loop

                'kill the old table
                item_sourceAdapter.DeleteAll()

                'save the data to the db
                LabelStatusData.Text = "Saving Item Source..."
                ' Update runs once, after every row has been read. An exception partway through
                ' skips it, which leaves the local table as it was and saves none of the new rows.
                item_sourceAdapter.Update(item_sourceTable)

            Else
                'kill the old table
                item_sourceAdapter.DeleteAll()
            End If

            ' Close runs only on the success path. On an exception, the reader is released only
            ' when the command and connection are disposed in Finally.
            reader.Close()


        Catch ex As Exception
            ' ShowEx receives the exception, so a failure in one download is reported rather than
            ' thrown on to the caller.
            Helpers.ShowEx(ex, False, Nothing)

        Finally
            ' The locals are released here on both paths. Disposing the connection also ends any
            ' reader that is still open.
            item_sourceRow = Nothing
            item_sourceTable.Dispose()
            item_sourceAdapter.Dispose()
            reader = Nothing
            dlgCMD.Dispose()
            dlgConn.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the local machines table with the U4MACH rows whose MADEL is not 'I', keeping only
    ''' the number, location, description and capacity columns.
    ''' </summary>
    Private Sub DownloadMachines()
        Dim machinesAdapter As New BelmeNia.dataTableAdapters.machinesTableAdapter
        Dim machinesTable As New data.machinesDataTable
        Dim machinesRow As data.machinesRow

        'form up the odbc components needed to extract the data
        Dim dlgConn As New OleDbConnection
        Dim dlgCMD As New OleDbCommand
        Dim reader As OleDbDataReader

        Try
            'setup all the underlying db stuff
            LabelStatusData.Text = "Connecting..."
            Dim theCount As Integer = 0
            Dim sql As String

            dlgConn.ConnectionString = conn
            dlgConn.Open()
            dlgCMD.Connection = dlgConn
            LabelStatusData.Text = "Connection Established!"

            'setup the progress bar
            ProgressData.Value = 0

            'find out how many records we are dealing with
            sql = "SELECT COUNT(MANUMB) FROM U4MACH WHERE MADEL <> 'I'"
            ' The COUNT uses the same MADEL <> 'I' filter as the SELECT, so the progress total
            ' matches the rows that are actually read.
            dlgCMD.CommandText = sql
            theCount = CInt(dlgCMD.ExecuteScalar())
            LabelStatusData.Text = "Downloading " & theCount & " Machine Record(s)..."
            sql = "SELECT MANUMB, MALC, MADESC, MAQU FROM U4MACH WHERE MADEL <> 'I'" & fetch
            dlgCMD.CommandText = sql
            reader = dlgCMD.ExecuteReader()

            If reader.HasRows Then

                ProgressData.Maximum = theCount - 1

                Do While reader.Read

                    'read in the results and build the dataset row and add it to the table
                    machinesRow = machinesTable.NewmachinesRow

                    With machinesRow
                        .ma_machine = CStr(reader("MANUMB"))
                        ' The location is stored as an Integer, so a non-numeric MALC value makes
                        ' CInt throw and the whole download is abandoned.
                        .ma_loc = CInt(reader("MALC"))
                        .ma_desc = CStr(reader("MADESC"))
                        .ma_capacity = CDbl(reader("MAQU"))
                    End With

                    'stick the new row in the table
                    machinesTable.Rows.Add(machinesRow)

                    If ProgressData.Value < ProgressData.Maximum Then
                        ProgressData.Value += 1
                    End If
                Loop

                'save the data to the db
                LabelStatusData.Text = "Saving Machines..."
                ' DeleteAll runs only after every row has been read into memory. If Update then
                ' fails, the local machines table has already been emptied.
                machinesAdapter.DeleteAll()
                machinesAdapter.Update(machinesTable)

            Else
                ' An empty source still clears the local table.
                machinesAdapter.DeleteAll()
            End If

            reader.Close()


        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)

        Finally
            machinesRow = Nothing
            machinesTable.Dispose()
            machinesAdapter.Dispose()
            reader = Nothing
            dlgCMD.Dispose()
            dlgConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Downloads two tables in sequence over one connection and command: first U4PLEVL price-level
    ''' items for the configured locations, then the U4PDLVL price-level master. An exception in the
    ''' first part skips the second.
    ''' </summary>
    Private Sub DownloadPriceLevels()
        Dim plevel_itemAdapter As New plevel_itemTableAdapter
        Dim plevel_itemTable As New data.plevel_itemDataTable
        Dim plevel_itemRow As data.plevel_itemRow

        Dim plevel_masterAdapter As New plevel_masterTableAdapter
        Dim plevel_masterTable As New data.plevel_masterDataTable
        Dim plevel_masterRow As data.plevel_masterRow

        'form up the odbc components needed to extract the data
        Dim dlgConn As New OleDbConnection
        Dim dlgCMD As New OleDbCommand
        Dim reader As OleDbDataReader

        Try
            'setup all the underlying db stuff
            LabelStatusData.Text = "Connecting..."
            ' theCount and sql are reused by both phases below.
            Dim theCount As Integer = 0
            Dim sql As String

            dlgConn.ConnectionString = conn
            dlgConn.Open()
            dlgCMD.Connection = dlgConn
            LabelStatusData.Text = "Connection Established!"

            'setup the progress bar
            ProgressData.Value = 0

            'find out how many records we are dealing with
            sql = "SELECT COUNT(PLITEM) FROM U4PLEVL WHERE (PLLC = " & My.Settings.LocSales & " OR PLLC BETWEEN " & My.Settings.LocInv & " AND " & My.Settings.LocInv & " OR PLLC = 0) AND PLDEL = ''"
            ' The filter keeps rows not marked deleted (PLDEL empty) whose location is LocSales,
            ' LocInv (BETWEEN with the same value at both ends is a single-value test) or 0. For
            ' example, LocSales 5 and LocInv 7 keep locations 5, 7 and 0.
            dlgCMD.CommandText = sql
            theCount = CInt(dlgCMD.ExecuteScalar())
            LabelStatusData.Text = "Downloading " & theCount & " Price Level Item Records(s)..."
            ' The column list and WHERE clause must stay the same as in the COUNT query above for
            ' the progress bar to match.
            sql = "SELECT PLITEM,PLLC,PLPTYP,PLUPR,PLMARP,PLMAR$,PLDESC,PLMKPC,PLMKBS FROM U4PLEVL WHERE (PLLC = " & My.Settings.LocSales & " OR PLLC BETWEEN " & My.Settings.LocInv & " AND " & My.Settings.LocInv & " OR PLLC = 0) AND PLDEL = ''" & fetch
            dlgCMD.CommandText = sql
            reader = dlgCMD.ExecuteReader()

            If reader.HasRows Then

                ProgressData.Maximum = theCount - 1

                Do While reader.Read

                    'read in the results and build the dataset row and add it to the table
                    plevel_itemRow = plevel_itemTable.Newplevel_itemRow

                    With plevel_itemRow
                        .pi_item = CStr(reader("PLITEM"))
                        ' CInt on PLLC throws for a non-numeric location, which ends this phase
                        ' and skips the price-level master download.
                        .pi_loc = CInt(reader("PLLC"))
                        .pi_pricetype = CStr(reader("PLPTYP"))
                        .pi_upr = CDbl(reader("PLUPR"))
                        .pi_margin_percent = CDbl(reader("PLMARP"))
                        .pi_margin_dollar = CDbl(reader("PLMAR$"))
                        .pi_desc = CStr(reader("PLDESC"))
                        .pi_percent = CDbl(reader("PLMKPC"))

                        ' pi_basis is set to 1 only when PLMKBS is non-empty; otherwise it is left
                        ' as the new row has it.
                        If reader("PLMKBS") <> "" Then .pi_basis = 1

                        'fix the display values
                        Dim priceType As String = "Price Level"
                        ' pi_desc keeps the raw PLDESC value, while the display text uses a
                        ' trimmed copy and falls back to "Price Level" when the description is
                        ' blank.
                        If Trim$(CStr(reader("PLDESC"))) <> "" Then
                            priceType = Trim$(CStr(reader("PLDESC")))
                        End If
                        Dim myDisplay As String
                        ' PLUPR 12.5 with PLDESC " Retail " gives "12.5 - Retail", and with a
                        ' blank PLDESC gives "12.5 - Price Level". The raw reader value is
                        ' formatted, not the converted pi_upr.
                        myDisplay = String.Format("{0} - {1}", reader("PLUPR"), priceType)

                        .pi_display = myDisplay

                        .pi_modified = 0
                        .pi_updated = Date.Now
                    End With

                    'stick the new row in the table
                    plevel_itemTable.Rows.Add(plevel_itemRow)

                    If ProgressData.Value < ProgressData.Maximum Then
                        ProgressData.Value += 1
                    End If
                Loop

                'save the data to the db
                LabelStatusData.Text = "Saving Price Level Items..."
                plevel_itemAdapter.DeleteAll()
                plevel_itemAdapter.Update(plevel_itemTable)

            Else
                plevel_itemAdapter.DeleteAll()
            End If

            ' The reader must be closed before the shared command runs the next query, because an
            ' OleDb command cannot execute while a reader it opened is still open.
            reader.Close()

            '=================================================

            'setup the progress bar
            ProgressData.Value = 0

            'find out how many records we are dealing with
            sql = "SELECT COUNT(PDPTYP) FROM U4PDLVL"
            ' The second phase resets the progress bar and reuses the same command and connection
            ' for the price-level master.
            dlgCMD.CommandText = sql
            theCount = CInt(dlgCMD.ExecuteScalar())
            LabelStatusData.Text = "Downloading " & theCount & " Price Level Records(s)..."
            sql = "SELECT PDPTYP,PDDESC,PDMKPC,PDMKBS,PDMKAM FROM U4PDLVL" & fetch
            dlgCMD.CommandText = sql
            reader = dlgCMD.ExecuteReader()

            If reader.HasRows Then

                ProgressData.Maximum = theCount - 1

                Do While reader.Read

                    'read in the results and build the dataset row and add it to the table
                    plevel_masterRow = plevel_masterTable.Newplevel_masterRow

                    With plevel_masterRow
                        .pm_pricetype = CStr(reader("PDPTYP"))
                        .pm_description = CStr(reader("PDDESC"))
                        .pm_percent = CDbl(reader("PDMKPC"))

                        ' As with the items, pm_basis is set to 1 only when the PDMKBS flag text
                        ' is non-empty.
                        If reader("PDMKBS") <> "" Then .pm_basis = 1

                        .pm_amount = CDbl(reader("PDMKAM"))

                        .pm_modified = 0
                        .pm_updated = Date.Now
                    End With

                    'stick the new row in the table
                    plevel_masterTable.Rows.Add(plevel_masterRow)

                    If ProgressData.Value < ProgressData.Maximum Then
                        ProgressData.Value += 1
                    End If
                Loop

                'save the data to the db
                LabelStatusData.Text = "Saving Price Levels..."
                ' The master table is cleared and rewritten on its own, so a failure here leaves
                ' the already-saved price-level items in place.
                plevel_masterAdapter.DeleteAll()
                plevel_masterAdapter.Update(plevel_masterTable)

            Else
                plevel_masterAdapter.DeleteAll()
            End If

            reader.Close()


        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)

        Finally
            ' Both tables and both adapters are disposed, whichever phase was reached before any
            ' exception.
            plevel_itemRow = Nothing
            plevel_itemTable.Dispose()
            plevel_itemAdapter.Dispose()

            plevel_masterRow = Nothing
            plevel_masterTable.Dispose()
            plevel_masterAdapter.Dispose()

            reader = Nothing
            dlgCMD.Dispose()
            dlgConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the local item_hazard table with every U4ITHZD row, mapping the hazard
    ''' descriptions, six PPE codes, re-entry value and class fields onto the ih_ columns.
    ''' </summary>
    Private Sub DownloadHazard()
        Dim item_hazardAdapter As New BelmeNia.dataTableAdapters.item_hazardTableAdapter
        Dim item_hazardTable As New data.item_hazardDataTable
        Dim item_hazardRow As data.item_hazardRow

        'form up the odbc components needed to extract the data
        Dim dlgConn As New OleDbConnection
        Dim dlgCMD As New OleDbCommand
        Dim reader As OleDbDataReader

        Try
            'setup all the underlying db stuff
            LabelStatusData.Text = "Connecting..."
            Dim theCount As Integer = 0
            Dim sql As String

            dlgConn.ConnectionString = conn
            dlgConn.Open()
            dlgCMD.Connection = dlgConn
            LabelStatusData.Text = "Connection Established!"

            'setup the progress bar
            ProgressData.Value = 0

            'find out how many records we are dealing with
            sql = "SELECT COUNT(HZPROD) FROM U4ITHZD"
            dlgCMD.CommandText = sql
            theCount = CInt(dlgCMD.ExecuteScalar())
            LabelStatusData.Text = "Downloading " & theCount & " Hazardous Item Record(s)..."
            ' The columns are named explicitly, so the reader lookups below must use exactly these
            ' names.
            sql = "SELECT HZPROD,HZDS1,HZDS2,HZDS3,HZPPE1,HZPPE2,HZPPE3,HZPPE4,HZPPE5,HZPPE6,HZREI,HZCLAS,HZBK1,HZBK2,HZBK3,HZBK4,HZBK5 FROM U4ITHZD" & fetch
            dlgCMD.CommandText = sql
            reader = dlgCMD.ExecuteReader()

            If reader.HasRows Then

                ProgressData.Maximum = theCount - 1

                Do While reader.Read

                    'read in the results and build the dataset row and add it to the table
                    item_hazardRow = item_hazardTable.Newitem_hazardRow

                    With item_hazardRow
                        .ih_item = CStr(reader("HZPROD"))
                        .ih_hazard1 = CStr(reader("HZDS1"))
                        .ih_hazard2 = CStr(reader("HZDS2"))
                        .ih_hazard3 = CStr(reader("HZDS3"))
                        .ih_ppe1 = CStr(reader("HZPPE1"))
                        .ih_ppe2 = CStr(reader("HZPPE2"))
                        .ih_ppe3 = CStr(reader("HZPPE3"))
                        .ih_ppe4 = CStr(reader("HZPPE4"))
                        .ih_ppe5 = CStr(reader("HZPPE5"))
                        .ih_ppe6 = CStr(reader("HZPPE6"))
                        ' ih_rei is converted with CInt, so any non-numeric HZREI aborts the whole
                        ' hazard download.
                        .ih_rei = CInt(reader("HZREI"))
                        .ih_class = CStr(reader("HZCLAS"))
                        ' HZBK1 fills ih_classdesc and HZBK2 to HZBK5 fill ih_class2 to ih_class5,
                        ' which shifts the numbering by one slot.
                        .ih_classdesc = CStr(reader("HZBK1"))
                        ' ih_class1 is not read from the source; it is always set to an empty
                        ' string.
                        .ih_class1 = ""
                        .ih_class2 = CStr(reader("HZBK2"))
                        .ih_class3 = CStr(reader("HZBK3"))
                        .ih_class4 = CStr(reader("HZBK4"))
                        .ih_class5 = CStr(reader("HZBK5"))

                    End With

                    'stick the new row in the table
                    item_hazardTable.Rows.Add(item_hazardRow)

                    If ProgressData.Value < ProgressData.Maximum Then
                        ProgressData.Value += 1
                    End If
                Loop

                'save the data to the db
                LabelStatusData.Text = "Saving Hazardous Item Data..."
                ' The old hazard rows are removed only after every source row has been read into
                ' memory.
                item_hazardAdapter.DeleteAll()
                item_hazardAdapter.Update(item_hazardTable)

            Else
                item_hazardAdapter.DeleteAll()
            End If

            reader.Close()


        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)

        Finally
            item_hazardRow = Nothing
            item_hazardTable.Dispose()
            item_hazardAdapter.Dispose()
            reader = Nothing
            dlgCMD.Dispose()
            dlgConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the local ppe_master table with the U6MSGTB messages whose MSACT is empty, storing
    ''' each message number as the PPE id and its text as the description.
    ''' </summary>
    Private Sub DownloadPPE()
        Dim ppe_masterAdapter As New BelmeNia.dataTableAdapters.ppe_masterTableAdapter
        Dim ppe_masterTable As New data.ppe_masterDataTable
        Dim ppe_masterRow As data.ppe_masterRow

        'form up the odbc components needed to extract the data
        Dim dlgConn As New OleDbConnection
        Dim dlgCMD As New OleDbCommand
        Dim reader As OleDbDataReader

        Try
            'setup all the underlying db stuff
            LabelStatusData.Text = "Connecting..."
            Dim theCount As Integer = 0
            Dim sql As String

            dlgConn.ConnectionString = conn
            dlgConn.Open()
            dlgCMD.Connection = dlgConn
            LabelStatusData.Text = "Connection Established!"

            'setup the progress bar
            ProgressData.Value = 0

            'find out how many records we are dealing with
            sql = "SELECT COUNT(MSMSG#) FROM U6MSGTB WHERE MSACT = ''"
            ' Both the COUNT and the SELECT use the MSACT = '' filter, so the progress total
            ' matches the rows that are read.
            dlgCMD.CommandText = sql
            theCount = CInt(dlgCMD.ExecuteScalar())
            LabelStatusData.Text = "Downloading " & theCount & " PPE Description(s)..."
            sql = "SELECT MSMSG#, MSTEXT FROM U6MSGTB WHERE MSACT = ''" & fetch
            dlgCMD.CommandText = sql
            reader = dlgCMD.ExecuteReader()

            If reader.HasRows Then

                ProgressData.Maximum = theCount - 1

                Do While reader.Read

                    'read in the results and build the dataset row and add it to the table
                    ppe_masterRow = ppe_masterTable.Newppe_masterRow

                    With ppe_masterRow
                        ' The message number is stored as a string with CStr, whatever its source
                        ' type.
                        .pm_ppeid = CStr(reader("MSMSG#"))
                        .pm_desc = CStr(reader("MSTEXT"))
                    End With

                    'stick the new row in the table
                    ppe_masterTable.Rows.Add(ppe_masterRow)

                    If ProgressData.Value < ProgressData.Maximum Then
                        ProgressData.Value += 1
                    End If
                Loop

                'save the data to the db
                LabelStatusData.Text = "Saving PPE Data..."
                ' An empty source takes the else branch, which also leaves ppe_master empty.
                ppe_masterAdapter.DeleteAll()
                ppe_masterAdapter.Update(ppe_masterTable)

            Else
                ppe_masterAdapter.DeleteAll()
            End If

            reader.Close()


        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)

        Finally
            ppe_masterRow = Nothing
            ppe_masterTable.Dispose()
            ppe_masterAdapter.Dispose()
            reader = Nothing
            dlgCMD.Dispose()
            dlgConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the local operators table with the U6OPTR rows whose OPACT is not 'I', including
    ''' each operator's expiry date, which is converted through Helpers.DecodeDate.
    ''' </summary>
    Private Sub DownloadOperators()
        Dim operatorsAdapter As New dataTableAdapters.operatorsTableAdapter
        Dim operatorsTable As New data.operatorsDataTable
        Dim operatorsRow As data.operatorsRow

        'form up the odbc components needed to extract the data
        Dim dlgConn As New OleDbConnection
        Dim dlgCMD As New OleDbCommand
        Dim reader As OleDbDataReader

        Try
            'setup all the underlying db stuff
            LabelStatusData.Text = "Connecting..."
            Dim theCount As Integer = 0
            Dim sql As String

            dlgConn.ConnectionString = conn
            dlgConn.Open()
            dlgCMD.Connection = dlgConn
            LabelStatusData.Text = "Connection Established!"

            'setup the progress bar
            ProgressData.Value = 0

            'find out how many records we are dealing with
            sql = "SELECT COUNT(OPOPR) FROM U6OPTR WHERE OPACT <> 'I'"
            dlgCMD.CommandText = sql
            theCount = CInt(dlgCMD.ExecuteScalar())
            LabelStatusData.Text = "Downloading " & theCount & " Operator Record(s)..."
            ' Only these five columns are fetched, and the row fill below reads each of them by
            ' name.
            sql = "SELECT OPOPR, OPNAME, OPPEST, OPEXDT, OPMACH FROM U6OPTR WHERE OPACT <> 'I'" & fetch
            dlgCMD.CommandText = sql
            reader = dlgCMD.ExecuteReader()

            If reader.HasRows Then

                ProgressData.Maximum = theCount - 1

                Do While reader.Read

                    'read in the results and build the dataset row and add it to the table
                    operatorsRow = operatorsTable.NewoperatorsRow

                    With operatorsRow
                        ' op_operator is an Integer, so CInt throws on a non-numeric operator
                        ' number and no operators are saved.
                        .op_operator = CInt(reader("OPOPR"))
                        .op_epa = CStr(reader("OPPEST"))
                        ' The OleDb reader falls back to a case-insensitive name lookup, so the
                        ' lowercase "opexdt" still resolves to OPEXDT. The raw text is passed to
                        ' DecodeDate.
                        .op_expdate = Helpers.DecodeDate(CStr(reader("opexdt")))
                        .op_machine = CStr(reader("OPMACH"))
                        .op_name = CStr(reader("OPNAME"))
                    End With

                    'stick the new row in the table
                    operatorsTable.Rows.Add(operatorsRow)

                    If ProgressData.Value < ProgressData.Maximum Then
                        ProgressData.Value += 1
                    End If
                Loop

                'save the data to the db
                LabelStatusData.Text = "Saving Operators..."
                ' The local operators table is cleared only after all rows are built, just before
                ' the new set is written.
                operatorsAdapter.DeleteAll()
                operatorsAdapter.Update(operatorsTable)

            Else
                operatorsAdapter.DeleteAll()
            End If

            reader.Close()


        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)

        Finally
            operatorsRow = Nothing
            operatorsTable.Dispose()
            operatorsAdapter.Dispose()
            reader = Nothing
            dlgCMD.Dispose()
            dlgConn.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Replaces the local route_master table with the u7route rows, keeping a single row per route
    ''' code even when the source returns the same code more than once.
    ''' </summary>
    Private Sub DownloadRoutes()
        Dim route_masterAdapter As New BelmeNia.dataTableAdapters.route_masterTableAdapter
        Dim route_masterTable As New data.route_masterDataTable
        Dim route_masterRow As data.route_masterRow

        'form up the odbc components needed to extract the data
        Dim dlgConn As New OleDbConnection
        Dim dlgCMD As New OleDbCommand
        Dim reader As OleDbDataReader

        Try
            'setup all the underlying db stuff
            LabelStatusData.Text = "Connecting..."
            Dim theCount As Integer = 0
            Dim sql As String

            dlgConn.ConnectionString = conn
            dlgConn.Open()
            dlgCMD.Connection = dlgConn
            LabelStatusData.Text = "Connection Established!"

            'setup the progress bar
            ProgressData.Value = 0

            ' COUNT counts duplicate route codes too, so it can exceed the number of rows that are
            ' finally saved; the progress guard keeps Value within range.
            sql = "SELECT COUNT(rorout) FROM u7route "
            dlgCMD.CommandText = sql
            theCount = CInt(dlgCMD.ExecuteScalar())
            LabelStatusData.Text = "Downloading " & theCount & " Route Record(s)..."
            sql = "SELECT * from u7route " & fetch
            dlgCMD.CommandText = sql
            reader = dlgCMD.ExecuteReader()

            If reader.HasRows Then

                ProgressData.Maximum = theCount - 1

                Do While reader.Read

                    ' addFlag records whether this record created a new row or is updating one
                    ' that is already in the table.
                    Dim addFlag As Boolean = False

                    'read in the results and build the dataset row and add it to the table
                    route_masterRow = CType(route_masterTable.Rows.Find(New Object() {reader("ROROUT")}), data.route_masterRow)
                    If route_masterRow Is Nothing Then
                        addFlag = True
                        route_masterRow = route_masterTable.Newroute_masterRow
                    End If

                    ' For a duplicate code, the later record overwrites the earlier one's fields.
                    ' For example, two R1 rows give one R1 row holding the second row's
                    ' description and flags.
                    route_masterRow.rm_route = CStr(reader("ROROUT"))
                    route_masterRow.rm_desc = CStr(reader("RODESC"))
                    route_masterRow.rm_active = CStr(reader("ROACT"))
                    route_masterRow.rm_Blank = CStr(reader("ROBK20"))

                    'stick the new row in the table
                    If addFlag = True Then
                        ' Only newly created rows are added; a found row is already in the table
                        ' and is updated in place.
                        route_masterTable.Rows.Add(route_masterRow)
                    End If

                    If ProgressData.Value < ProgressData.Maximum Then
                        ProgressData.Value += 1
                    End If
                Loop

                'save the data to the db
                LabelStatusData.Text = "Saving Routes..."
                ' DeleteAll followed by Update writes the deduplicated route set as the whole
                ' local table.
                route_masterAdapter.DeleteAll()
                route_masterAdapter.Update(route_masterTable)

            Else
                route_masterAdapter.DeleteAll()
            End If

            reader.Close()


        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)

        Finally
            route_masterRow = Nothing
            route_masterTable.Dispose()
            route_masterAdapter.Dispose()
            reader = Nothing
            dlgCMD.Dispose()
            dlgConn.Dispose()
        End Try
    End Sub

End Class
