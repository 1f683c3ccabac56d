Partial Public Class iSeriesSynch
    Inherits System.Windows.Forms.Form

    Private Sub DownloadItems()

        'Download items 
        Dim da As New dataTableAdapters.item_masterTableAdapter
        Dim dt As New data.item_masterDataTable
        Dim dr As data.item_masterRow

        'Download item data
        Dim dat As New dataTableAdapters.item_balanceTableAdapter
        Dim dtt As New data.item_balanceDataTable
        Dim drr As data.item_balanceRow


        'Connect to iSeries
        Dim dbconn As New OleDb.OleDbConnection
        Dim dbcmd As New OleDb.OleDbCommand
        Dim dbreader As OleDb.OleDbDataReader
        Dim dbcom As String
        Dim start As Integer
        Dim item As Boolean
        Dim dbFLC As New DataTable
        Dim drF As DataRow
        Dim lastRecord As String = Nothing
        Dim stage As String = Nothing
        Dim UseFav As Boolean
        Dim logicTable As Boolean = False
        Dim LogicTableName As String
        Dim tempLoc() As String = My.Settings.vertraxLocs.Split(",")
        ' Index into tempLoc. Zero is the first listed location.
        Dim loc As Long = 0
        ' Used as-is when not running a Vertrax or SkyBitz sync.
        Dim locinv As Long = My.Settings.LocInv
        Dim vertrax As Boolean = False
        Dim trackedItems() As String
        Dim i As Integer
        Dim locs() As String
        Dim iloc As String
        Dim ItemList As String
        Dim useChemWare As Boolean
        Dim chemWareSQL As String
        Dim chemCmd As OleDb.OleDbCommand
        Dim chemTransfer As Double

        Try
            'Set the column schema for the favorites datatable
            dbFLC.Columns.Add(0)
            dbFLC.Columns.Add(1)

            'Reset the label and start the process
            LabelStatusData.Text = "Connecting..."
            ' start holds the host record count, used for the status text and the progress
            ' maximum.
            start = 0


            'Start the dataset
            'Open the connection
            dbconn.ConnectionString = conn
            dbconn.Open()
            'Add the connection to the command
            dbcmd.Connection = dbconn
            LabelStatusData.Text = "Connection Established!"


            'Regardless of import method, we are creating a new dynamic list of the items.
            'Load the datatable
            Try
                ' If this load fails, dt stays empty and the sync continues as if there were no
                ' tracked items.
                da.Fill(dt)
            Catch ex As Exception

            End Try

            'Run the sync for tracked items, which includes favorites, QC items and automatic items.
            If dt.Rows.Count <> 0 Then
                ' UseFav is set only when both the full item list and the tracked list return
                ' rows.
                da.Fill_TrackedItems(dt)

                If dt.Rows.Count <> 0 Then
                    'Switch this from false because we have tracked items in place
                    UseFav = True

                End If

            End If

            'Create a list of current items in the database
            ReDim trackedItems(dt.Rows.Count - 1)
            ' This snapshot of item codes is taken before the purge and reload, and it later
            ' drives im_track.
            For Each trackedRow As data.item_masterRow In dt
                trackedItems(i) = trackedRow.im_item
                i += 1
            Next

            'If there are no tracked items, we are truncating the existing table
            'if the settings are set to clear all files
            If Not UseFav Then
                ' Clears only the in-memory rows. Local database rows are deleted only when
                ' SynchClearFiles is on.
                dt.Rows.Clear()

                If My.Settings.SynchClearFiles Then
                    da.DeleteAll()
                End If
            Else
                'Need to purge all items not on list
                da.DeleteNonTrackedItems()
            End If

            'Reset the progress bar
            ProgressData.Value = 0

            'Reload the dt
            da.Fill(dt)

            'Begin the main loop
            Do

                ' For Vertrax or SkyBitz sync the loop runs once per entry in vertraxLocs.
                ' Otherwise it runs once for LocInv and exits at the bottom.
                If _autoSynchVertrax Or _skyBitz Then
                    vertrax = True
                    If loc <> 0 Then
                        If loc > tempLoc.Length Then
                            'Exit the loop
                            Exit Do
                        Else
                            ' Each entry is converted to a number here, so a non-numeric entry in
                            ' vertraxLocs throws and ends the sync.
                            locinv = tempLoc(loc)
                        End If
                    Else
                        'If it's the first item in the loop
                        locinv = tempLoc(0)
                    End If
                End If


                'Extract the data from the database
                ItemList = Nothing
                locs = My.Settings.EnergyItems.Split(",")
                For Each iloc In locs
                    ' Doubling single quotes keeps an item code with an apostrophe from ending the
                    ' SQL literal. For example, "A,B'C" becomes 'A','B''C'.
                    iloc = iloc.Replace("'", "''")
                    If ItemList = Nothing Then
                        ItemList = $"'{iloc}'"
                    Else
                        ItemList &= $",'{iloc}'"
                    End If
                Next
                If My.Settings.DownloadAllItems Then
                    dbcom = "SELECT COUNT(IMPROD) FROM U4ITMMB2 WHERE IMDEL = ''"
                Else
                    ' BETWEEN with the same bound on both sides selects exactly one location.
                    dbcom = "SELECT COUNT(IMPROD) FROM U4ITMMB2 WHERE IMPROD = IBPROD AND IMDEL = '' AND IBDEL = '' AND IBLC BETWEEN " & locinv & " AND " & locinv & ""
                End If

                ' EnergyItemsOnly overrides the query chosen just above, including
                ' DownloadAllItems.
                If My.Settings.EnergyItemsOnly Then
                    dbcom = "SELECT COUNT(IMPROD) FROM U4ITMMB2 WHERE IMPROD = IBPROD AND IMDEL = '' AND IBDEL = '' AND IBLC BETWEEN " & locinv & " AND " & locinv & " AND IBEYN3 in(" & ItemList & ")"
                End If


                'Count the number of records
                'Select command
                dbcmd.CommandText = dbcom

                'Execute Scalar statement
                Try
                    ' The first attempt reads from U4ITMMB2. If that query throws, the fallback
                    ' joins U4ITMMR and U4ITMBL, and logicTable records which source answered so
                    ' every later query uses the same one.
                    start = CInt(dbcmd.ExecuteScalar)
                    'Use the logic tables
                    logicTable = True
                Catch ex As Exception
                    If My.Settings.DownloadAllItems Then
                        dbcom = "SELECT COUNT(IMPROD) FROM U4ITMMR, U4ITMBL WHERE IMDEL = ''"
                    Else
                        dbcom = "SELECT COUNT(IMPROD) FROM U4ITMMR, U4ITMBL WHERE IMPROD = IBPROD AND IMDEL = '' AND IBDEL = '' AND IBLC BETWEEN " & locinv & " AND " & locinv & ""
                    End If

                    If My.Settings.EnergyItemsOnly Then
                        dbcom = "SELECT COUNT(IMPROD) FROM U4ITMMR, U4ITMBL WHERE IMPROD = IBPROD AND IMDEL = '' AND IBDEL = '' AND IBLC BETWEEN " & locinv & " AND " & locinv & " AND IBEYN3 in(" & ItemList & ")"
                    End If

                    dbcmd.CommandText = dbcom
                    ' If the fallback also fails, the exception reaches the outer Catch and the
                    ' whole sync stops.
                    start = CInt(dbcmd.ExecuteScalar)
                    logicTable = False

                End Try


                If logicTable Then
                    ' This name is pasted into later FROM clauses, so it must stay a valid table
                    ' list.
                    LogicTableName = "U4ITMMB2"
                Else
                    LogicTableName = "U4ITMMR, U4ITMBL"
                End If

                'Change the status label to Downloading
                LabelStatusData.Text = "Downloading " & start & " Item Record(s)..."


                If My.Settings.EnergyItemsOnly Then
                    ' EnergyItemsOnly takes precedence over DownloadAllItems for the row query
                    ' too.
                    dbcom = "SELECT * FROM " & LogicTableName & " WHERE IMPROD = IBPROD AND IMDEL = '' AND IBDEL = '' AND IBLC BETWEEN " & locinv & " AND " & locinv & " AND IBEYN3 in(" & ItemList & ")" & fetch

                Else
                    If My.Settings.DownloadAllItems Then
                        If My.Settings.AldeRiaVersion7 Or My.Settings.AgVV8 Or My.Settings.agvv81 Then
                            ' The version flags do not change this query. DownloadAllItems reads
                            ' U4ITMMR without the balance join.
                            dbcom = "SELECT * FROM U4ITMMR WHERE IMDEL = ''" & fetch
                        Else
                            dbcom = "SELECT * FROM U4ITMMR WHERE IMDEL = ''" & fetch
                        End If
                    Else
                        If My.Settings.AldeRiaVersion7 Or My.Settings.AgVV8 Or My.Settings.agvv81 Then
                            dbcom = "SELECT * FROM " & LogicTableName & " WHERE IMPROD = IBPROD AND IMDEL = '' AND IBDEL = '' AND IBLC BETWEEN " & locinv & " AND " & locinv & fetch
                        Else
                            dbcom = "SELECT * FROM " & LogicTableName & " WHERE IMPROD = IBPROD AND IMDEL = '' AND IBDEL = '' AND IBLC BETWEEN " & locinv & " AND " & locinv & fetch
                        End If
                    End If

                End If


                'Set the Oledb command
                dbcmd.CommandText = dbcom
                'Set the data reader
                dbreader = dbcmd.ExecuteReader

                'Check for records
                If dbreader.HasRows Then 'Table isn't empty

                    'Set the progress bar maximum value
                    ProgressData.Maximum = start - 1

                    'Loop through the retrieved records
                    Do While dbreader.Read

                        'Set item switch to false
                        item = False

                        'Find the row
                        dr = CType(dt.Rows.Find(New Object() {dbreader.Item("IMPROD")}), data.item_masterRow)
                        ' Rows are matched on item code alone. A new row is added only after all
                        ' fields are set.
                        If dr Is Nothing Then
                            'Set item switch to true
                            item = True

                            'Create a new row
                            dr = dt.Newitem_masterRow

                        End If

                        'Populate the fields
                        With dr
                            .im_item = dbreader.Item("IMPROD")
                            .im_desc = dbreader.Item("IMDESC")
                            ' Description is right-trimmed and item code fully trimmed. For
                            ' example, "WIDGET  " and " 123 " give "WIDGET (123)".
                            .im_display = String.Format("{0} ({1})", RTrim(dbreader.Item("IMDESC")), Trim(dbreader.Item("IMPROD")))
                            ' lastRecord and stage record the last record and stage read, and are shown
                            ' only by the error message box.
                            lastRecord = String.Format("{0} ({1})", Trim(dbreader.Item("IMDESC")), Trim(dbreader.Item("IMPROD")))
                            stage = "Item Master"
                            .im_discount = dbreader.Item("IMDSCD")
                            .im_epa = dbreader.Item("IMASUB")

                            'Replace items with value 
                            If Not .Isim_energyNull Then .im_energy = 0
                            Select Case dbreader.Item("IMIMCD")
                                ' Codes other than 8 and 9 leave im_service as it was on an
                                ' existing row.
                                Case 8
                                    .im_energy = 1
                                Case 9
                                    .im_service = 1
                            End Select

                            ' Under these version flags IMEYN4 = "Y" also marks the item as
                            ' energy, and the FLC comes from the host. Otherwise im_flc is 0.
                            If My.Settings.AgVV8 Or My.Settings.AldeRiaVersion7 Or My.Settings.agvv81 Then
                                If dbreader.Item("IMEYN4") = "Y" Then .im_energy = 1
                                If dbreader.Item("IMTXYN1") = "Y" Then
                                    .im_metered = 1
                                Else
                                    .im_metered = 0
                                End If

                                .im_flc = dbreader.Item("IMFLCD")
                            Else
                                .im_flc = 0
                                If dbreader.Item("IMTXYN1") = "Y" Then
                                    .im_metered = 1
                                Else
                                    .im_metered = 0
                                End If
                            End If

                            'This next part is only temprary until we docode out this IMFLCD name and put it into the settings options
                            If My.Settings.ChemRefType = 0 Then .im_dept = dbreader.Item("IMDEPT")
                            ' ChemRefType values other than 0 and 1 leave im_dept unchanged.
                            If My.Settings.ChemRefType = 1 Then .im_dept = dbreader.Item("IMFLCD")

                            .im_restricted = dbreader.Item("IMRSCD")
                            .im_salesgl = dbreader.Item("IMSAGL")
                            ' i is reused from the snapshot loop. An empty snapshot gives UBound
                            ' -1, so this loop does not run. im_track is only ever set to 1 here,
                            ' never cleared.
                            For i = 0 To UBound(trackedItems)
                                If trackedItems(i) = .im_item Then .im_track = 1
                            Next
                            .im_weight = dbreader.Item("IMWGT")

                            'Replace with AldeRia Version 7 data
                            If My.Settings.AldeRiaVersion7 Then
                                .im_packsize = dbreader.Item("IMDSC1")
                                ' A zero pack factor from the host is stored as 1.
                                If dbreader.Item("IMMS11") = 0 Then
                                    .im_packfactor = 1
                                Else
                                    .im_packfactor = dbreader.Item("IMMS11")
                                End If
                            End If

                            .im_transfer = Trim(dbreader.Item("IMTRF#"))

                            If My.Settings.agvv81 Then
                                .im_manualitem = Trim(dbreader.Item("IMTXYN3"))
                            End If

                            ' Zero marks the row as matching the host.
                            .im_modified = 0
                            .im_updated = DateTime.Now
                        End With

                        'Add a new row if needed
                        If item = True Then
                            dt.Rows.Add(dr)
                        End If

                        'Increment the progress bar
                        If ProgressData.Value < ProgressData.Maximum Then ProgressData.Value += 1

                    Loop

                    'Save the items
                    LabelStatusData.Text = "Saving Items..."
                    da.Update(dt)

                    'Check to see if we're using favorites
                    'Start the dataset
                    Dim lDt As New data.item_favoritesDataTable
                    Dim lDa As New dataTableAdapters.item_favoritesTableAdapter
                    Dim lDr As data.item_favoritesRow
                    lDa.Fill(lDt)

                    ' Any non-zero count counts as True. All flags are cleared first so that items
                    ' dropped from favorites lose the flag.
                    If lDt.Rows.Count Then
                        'Favorites are being used

                        'Unmark all items as favorites in the item master file
                        da.UnfavoriteAll()

                        'Loop through the favorite data and set the items
                        For Each lDr In lDt.Rows
                            da.SetFavorite(lDr.if_item)
                        Next
                    End If
                End If

                'Close the data reader
                dbreader.Close()

                'Reset the progress bar
                ProgressData.Value = 0



                'Reset the datatables and adapters
                If Not _autoSynchVertrax AndAlso loc = 0 Then
                    ' The balance table is wiped only outside Vertrax sync and only when
                    ' SynchClearFiles is on.
                    If My.Settings.SynchClearFiles Then
                        dat.DeleteAll()
                    End If
                End If
                dat.Fill(dtt)

                'Get the total number of records in the file
                If My.Settings.EnergyItemsOnly Then
                    dbcom = "SELECT COUNT(IBPROD) FROM " & LogicTableName & " WHERE IMPROD = IBPROD AND IBLC BETWEEN " & locinv & " AND " & locinv & " AND IBDEL = '' AND IBEYN3 in(" & ItemList & ")"
                Else
                    dbcom = "SELECT COUNT(IBPROD) FROM " & LogicTableName & " WHERE IMPROD = IBPROD AND IBLC BETWEEN " & locinv & " AND " & locinv & " AND IBDEL = ''"

                End If

                'Select command
                dbcmd.CommandText = dbcom

                'Execute Scalar statement
                start = CInt(dbcmd.ExecuteScalar)

                'Change the status label to Downloading
                LabelStatusData.Text = "Downloading " & start & " Item Balance Record(s)..."

                'We don't need a specific location for Item Balance data... Just need the flc connection.
                dbcom = "SELECT DISTINCT FLFLC, FLIMDS FROM U4FLC" & fetch

                'Set the Oledb command
                dbcmd.CommandText = dbcom
                'Set the data reader
                dbreader = dbcmd.ExecuteReader

                'Loop through the retrieved records
                Do While dbreader.Read
                    ' stage names the stage for the error message if reading FLC codes fails.
                    stage = "FLC"

                    'Create the row
                    drF = dbFLC.NewRow

                    'Populate the rows
                    drF(0) = dbreader.Item(0)
                    drF(1) = dbreader.Item(1)

                    'Add the row
                    dbFLC.Rows.Add(drF)

                Loop

                'Close the data reader
                dbreader.Close()


                useChemWare = False

                ' The ChemWare switch is read from the location 1 constants record. Any value
                ' other than "Y" leaves it off.
                chemWareSQL = "Select C8YN4 from u8const where c8lc = 1"

                chemCmd = New OleDb.OleDbCommand
                chemCmd.CommandText = chemWareSQL
                chemCmd.Connection = dbconn
                If chemCmd.ExecuteScalar = "Y" Then
                    useChemWare = True
                Else
                    useChemWare = False
                End If



                If useChemWare Then
                    If My.Settings.EnergyItemsOnly Then
                        ' The outer join to u8icost brings in ICCOST for each item and location
                        ' when one exists.
                        dbcom = "SELECT IBPROD,IBLC,IBTXCD,IBRETL,IBUM,IBCOST,IMFLCD,IBEYN4,IBMS6,ICCOST FROM " & LogicTableName & " full outer join u8icost on ibprod = icprod and iblc = iclc where IMPROD = IBPROD AND IBLC BETWEEN " & locinv & " AND " & locinv & " AND IBDEL = '' AND IBEYN3 in(" & ItemList & ")" & fetch
                    Else
                        dbcom = "Select IBPROD,IBLC,IBTXCD,IBRETL,IBUM,IBCOST,IMFLCD,IBEYN4,IBMS6,ICCOST FROM " & LogicTableName & " full outer join u8icost on ibprod = icprod and iblc = iclc where IMPROD = IBPROD And IBLC BETWEEN " & locinv & " And " & locinv & " And IBDEL = ''" & fetch
                    End If

                Else
                    If My.Settings.EnergyItemsOnly Then
                        dbcom = "SELECT IBPROD,IBLC,IBTXCD,IBRETL,IBUM,IBCOST,IMFLCD,IBEYN4,IBMS6 FROM " & LogicTableName & " WHERE IMPROD = IBPROD AND IBLC BETWEEN " & locinv & " AND " & locinv & " AND IBDEL = '' AND IBEYN3 in(" & ItemList & ")" & fetch
                    Else
                        dbcom = "SELECT IBPROD,IBLC,IBTXCD,IBRETL,IBUM,IBCOST,IMFLCD,IBEYN4,IBMS6 FROM " & LogicTableName & " WHERE IMPROD = IBPROD AND IBLC BETWEEN " & locinv & " AND " & locinv & " AND IBDEL = ''" & fetch
                    End If
                End If

                dbcmd.CommandText = dbcom
                dbreader = dbcmd.ExecuteReader

                'Check for records
                If dbreader.HasRows Then 'Table isn't empty

                    'Set the progress bar maximum value
                    ProgressData.Maximum = start - 1

                    'Loop through the retrieved records
                    Do While dbreader.Read
                        'Show which table we are using
                        stage = "Item Balance"

                        If useChemWare Then
                            ' ICCOST wins when present. Otherwise the transfer cost falls back to
                            ' IBCOST, for example ICCOST null and IBCOST 4.25 gives 4.25.
                            If Not IsDBNull(dbreader("ICCOST")) Then
                                chemTransfer = CDbl(dbreader("ICCOST"))
                            Else
                                chemTransfer = CDbl(dbreader("IBCOST"))
                            End If
                        Else
                            chemTransfer = CDbl(dbreader("IBCOST"))
                        End If


                        'Set item switch to false
                        item = False

                        'Find the row
                        drr = CType(dtt.Rows.Find(New Object() {dbreader.Item("IBPROD"), dbreader.Item("IBLC")}), data.item_balanceRow)
                        ' Balance rows are keyed on item and location together.
                        If drr Is Nothing Then
                            'Set item switch to true
                            item = True

                            'Create a new row
                            drr = dtt.Newitem_balanceRow

                        End If


                        'Populate the fields
                        With drr
                            .ib_item = dbreader.Item("IBPROD")
                            .ib_loc = dbreader.Item("IBLC")
                            .ib_aunit = dbreader.Item("IBUM")
                            ' Both units start as IBUM. DownloadItemDefault replaces them with the
                            ' default selling and inventory units.
                            .ib_sunit = dbreader.Item("IBUM")
                            .ib_cost = dbreader.Item("IBCOST")
                            .ib_upr = dbreader.Item("IBRETL")
                            .ib_taxcode = dbreader.Item("IBTXCD")

                            'The iSeries doesn't contain flcs in AldeRia.  So we need to look at the flc codes
                            'and make sure we are comparing them to the IMFLCD number.
                            For Each drF In dbFLC.Rows
                                ' When several FLC rows match, the last one wins. With no match,
                                ' ib_discitem keeps its previous value.
                                If drF(0) = dbreader.Item("IMFLCD") Then .ib_discitem = drF(1)
                            Next

                            .ib_exemptOver = dbreader.Item("IBMS6")
                            .ib_qtyExempt = dbreader.Item("IBEYN4")
                            .ib_modified = 0
                            .ib_updated = DateTime.Now
                            ' ib_cost stays the host cost. Only the transfer cost uses the
                            ' ChemWare figure.
                            .ib_transferCost = chemTransfer
                        End With

                        'Add a new row if needed
                        If item = True Then
                            dtt.Rows.Add(drr)
                        End If

                        'Increment the progress bar
                        If ProgressData.Value < ProgressData.Maximum Then ProgressData.Value += 1

                    Loop

                    'Save the items
                    LabelStatusData.Text = "Saving Item Balances..."
                    dat.Update(dtt)

                End If

                'Close the data reader
                dbreader.Close()

                If vertrax Then
                    'Increment the location loop value
                    loc += 1

                    ' Stops after the last listed location. For example, vertraxLocs "3,7" syncs
                    ' location 3, then 7, then exits.
                    If loc > tempLoc.Length - 1 Then
                        Exit Do
                    End If
                Else
                    Exit Do
                End If

            Loop

        Catch ex As Exception

            'Display the error message
            Helpers.ShowEx(ex, False, Nothing)

            ' Shows the last item description and stage reached, to locate the failing record.
            MessageBox.Show(lastRecord & vbNewLine & stage)

        Finally

            'Dispose of the data rows
            dr = Nothing

            'Dispose of the data tables
            dt.Dispose()

            'Dispose of the data adapters
            da.Dispose()

            'Dispose of the data rows
            drr = Nothing

            'Dispose of the data tables
            dtt.Dispose()

            'Dispose of the data adapters
            dat.Dispose()

            'Dispose of the iSeries stuff
            dbreader = Nothing
            dbFLC.Dispose()
            drF = Nothing
            dbcmd.Dispose()
            dbconn.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' Only updates item balance rows that already exist locally and never adds any, so it has no
    ''' effect until DownloadItems has saved balances for LocInv. It overrides the units that
    ''' DownloadItems set from IBUM.
    ''' </summary>
    Private Sub DownloadItemDefault()

        'Download item data
        Dim da As New dataTableAdapters.item_balanceTableAdapter
        Dim dt As New data.item_balanceDataTable
        Dim dr As data.item_balanceRow


        'Download item source data
        Dim dat As New dataTableAdapters.item_sourceTableAdapter
        Dim dtt As New data.item_sourceDataTable
        Dim drr As data.item_sourceRow

        'Connect to iSeries
        Dim dbconn As New OleDb.OleDbConnection
        Dim dbcmd As New OleDb.OleDbCommand
        Dim dbreader As OleDb.OleDbDataReader
        Dim dbcom As String
        Dim start As Integer

        Try
            'Reset the label and start the process
            LabelStatusData.Text = "Connecting..."
            start = 0

            'Start the dataset
            'Open the connection
            dbconn.ConnectionString = conn
            dbconn.Open()
            'Add the connection to the command
            dbcmd.Connection = dbconn
            LabelStatusData.Text = "Connection Established!"

            'Reset the progress bar
            ProgressData.Value = 0

            'Load the datatables
            da.Fill(dt)
            dat.Fill(dtt)

            'Extract the data from the database
            'Changed this here on 4/17/2019
            dbcom = "SELECT COUNT(IDITM) FROM U6IMDFT WHERE IDLC = 0 OR IDLC BETWEEN " & My.Settings.LocInv & " AND " & My.Settings.LocInv & ""

            'Count the number of records
            'Select command
            dbcmd.CommandText = dbcom

            'Execute Scalar statement
            start = CInt(dbcmd.ExecuteScalar)

            'Change the status label to Downloading
            LabelStatusData.Text = "Downloading " & start & " Item Default Record(s)..."

            ' The ORDER BY puts an item's location-0 default ahead of its location-specific row,
            ' so the specific row is applied last and its units and quantity win.
            dbcom = "SELECT * FROM U6IMDFT WHERE IDLC = 0 OR IDLC BETWEEN " & My.Settings.LocInv & " AND " & My.Settings.LocInv & " ORDER BY IDITM, IDLC ASC" & fetch
            'Set the Oledb command
            dbcmd.CommandText = dbcom
            'Set the data reader
            dbreader = dbcmd.ExecuteReader

            'Check for records
            If dbreader.HasRows Then 'Table isn't empty

                'Set the progress bar maximum value
                ProgressData.Maximum = start - 1

                'Create List that holds location(s) for this import.
                Dim locSplit As String = My.Settings.LocInv & "," & My.Settings.LocInv
                ' Both entries are LocInv, so each location-0 default is applied to the same
                ' balance row twice with the same values.
                Dim locList As String() = locSplit.Split(",")

                'Loop through the retrieved records
                Do While dbreader.Read

                    'Replace this with looking to the iseries default files
                    If dbreader.Item("IDLC") = 0 Then
                        ' A location-0 row is an all-locations default, so it is copied onto this
                        ' location's balance row.
                        For Each loc As Integer In locList
                            'Find the row in the item balance table
                            dr = CType(dt.Rows.Find(New Object() {dbreader.Item("IDITM"), loc}), data.item_balanceRow)


                            'Populate the fields
                            If Not dr Is Nothing Then
                                With dr
                                    .ib_aunit = dbreader.Item("IDSLUN")
                                    .ib_sunit = dbreader.Item("IDIVUN")
                                    .ib_quantity = dbreader.Item("IDQTY")
                                End With
                            End If
                        Next
                    End If

                    'Find the row in the item balance table
                    dr = CType(dt.Rows.Find(New Object() {dbreader.Item("IDITM"), dbreader.Item("IDLC")}), data.item_balanceRow)

                    'Populate the fields
                    If Not dr Is Nothing Then
                        With dr
                            .ib_aunit = dbreader.Item("IDSLUN")
                            .ib_sunit = dbreader.Item("IDIVUN")
                            .ib_quantity = dbreader.Item("IDQTY")
                        End With
                    End If

                    'Increment the progress bar
                    If ProgressData.Value < ProgressData.Maximum Then ProgressData.Value += 1

                Loop

                'Save the items
                LabelStatusData.Text = "Saving Item Defaults..."
                ' Writes back only the balance rows changed above.
                da.Update(dt)

            End If

            'Close the data reader
            dbreader.Close()

        Catch ex As Exception

            'Display the error message
            Helpers.ShowEx(ex, False, Nothing)

        Finally

            'Dispose of data rows, tables and adapters
            dr = Nothing
            dt.Dispose()
            da.Dispose()
            drr = Nothing
            dtt.Dispose()
            dat.Dispose()

            'Dispose of the iSeries stuff
            dbreader = Nothing
            dbcmd.Dispose()
            dbconn.Dispose()

        End Try

    End Sub

End Class
