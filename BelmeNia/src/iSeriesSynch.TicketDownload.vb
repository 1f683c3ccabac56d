' Copies delivery tickets and truck inspections from the host tables MIDCOM and U7DIRPT into local
' typed tables over a single OleDb connection, then saves them through table adapters. Detail
' lines are loaded and saved first, then one header per invoice is built from a grouped query, and
' each header's due date is read from the detail rows just loaded, so the detail pass must come
' before the header pass. Each row is matched by primary key with Rows.Find and updated in place,
' or created when no match exists. Local tickets can be cleared first, but the user is warned when
' any header is still flagged as modified.
Imports System.Data.OleDb

Partial Public Class iSeriesSynch
    Inherits System.Windows.Forms.Form

    Private Sub DownloadTickets()
        Dim TAHeader As New dataTableAdapters.invoice_headerTableAdapter
        Dim TADetail As New dataTableAdapters.invoice_detailTableAdapter
        Dim DTHeader As New data.invoice_headerDataTable
        Dim DTDetail As New data.invoice_detailDataTable
        Dim HeaderRow As data.invoice_headerRow
        Dim DetailRow As data.invoice_detailRow

        Dim TAInspection As New dataTableAdapters.truck_inspectionTableAdapter
        Dim DTInspection As New data.truck_inspectionDataTable
        Dim InspectionRow As data.truck_inspectionRow

        Dim oc As New OleDbConnection
        Dim ocs As New OleDbCommand
        Dim ds As OleDbDataReader
        Dim order As String
        Dim cnt As String
        Dim remaining As String
        Dim head As String
        Dim newrow As Boolean
        Dim MergedTickets As Boolean
        Dim Rows As Integer

        Try
            ' These controls stay disabled for the whole run, and the Finally block turns them
            ' back on for every exit path, including a cancel.
            ComboiSeries.Enabled = False
            ButtonDone.Enabled = False
            ButtonDownloadDeliveries.Enabled = False
            LabelDeliveries.Text = "Connecting..."
            Rows = 0


            oc.ConnectionString = conn
            oc.Open()
            ocs.Connection = oc
            LabelDeliveries.Text = "Connection Established!"

            If CheckClearDeliveries.Checked Then
                LabelDeliveries.Text = "Clearing Tickets..."
                ' This fill exists only for the unmerged check below, and the table is filled
                ' again after the optional clear.
                TAHeader.Fill_Modified(DTHeader)

                ' *** Check for Local Tickets not Merged ***
                For Each r As DataRow In DTHeader.Rows
                    ' A single header with ih_modified = 1 is enough to raise the warning.
                    If r.Item("ih_modified") = 1 Then
                        MergedTickets = True
                    End If
                Next
                If MergedTickets Then
                    ' Answering No closes the connection and leaves before anything is deleted,
                    ' and Finally still re-enables the buttons.
                    If MessageBox.Show("The local database has unmerged tickets.  If you continue with this synchronization, data will be lost." & vbNewLine & _
                       "Are you sure you wish to continue?", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                        oc.Close()
                        LabelDeliveries.Text = "Synchronization Cancelled"
                        Exit Sub
                    End If
                End If


                ' Both local tables are emptied before the fill below, so this download rebuilds
                ' them from the host alone.
                TAHeader.DeleteAll()
                TADetail.DeleteAll()
            End If

            ' Existing local rows are loaded so that Rows.Find can match them and the loops update
            ' them rather than adding duplicate keys, which relies on the typed tables having
            ' primary keys in the order of the arrays passed to Find.
            TAHeader.Fill(DTHeader)
            TADetail.Fill(DTDetail)
            ' This writes to the host table, turning null contract numbers into 0 so the later
            ' XXCTNO <> 0 tests and the id_contract assignment always receive a number.
            ocs.CommandText = "UPDATE MIDCOM SET XXCTNO = 0 WHERE XXCTNO IS NULL"
            ocs.ExecuteNonQuery()

            If CheckAllDrivers.Checked = False Then
                ' OleDb binds positional ? markers in order, so each query in this branch carries
                ' exactly one ?, and the one parameter stays on ocs for all four of them.
                ocs.Parameters.AddWithValue("@driver", TextDriver.Text)
                ' head returns the detail rows and cnt counts them for the progress bar, while
                ' order returns one row per invoice, account, date, location and driver with XXAMT
                ' summed, and remaining counts distinct invoices for the header progress bar.
                head = "SELECT * FROM MIDCOM WHERE XXU7DR = ?" & fetch
                cnt = "SELECT COUNT(XXCNO) AS RECS FROM MIDCOM WHERE XXU7DR = ?"
                order = "SELECT XXINV,XXCNO,XXIVDT,XXLC,XXU7DR, SUM(XXAMT) AS AMOUNT FROM MIDCOM WHERE XXU7DR = ? GROUP BY XXINV,XXCNO,XXIVDT,XXLC,XXU7DR" & fetch
                remaining = "SELECT COUNT(DISTINCT XXINV) AS RECS FROM MIDCOM WHERE XXU7DR = ?"

                If RadioDeliverySince.Checked Then
                    ' The cutoff date is concatenated into the SQL as an unquoted eight-digit
                    ' yyyyMMdd value and compared with XXIVDT, and only the driver is passed as a
                    ' parameter.
                    head = "SELECT * FROM MIDCOM WHERE XXU7DR = ? AND XXIVDT >= " & DateTimeDelivery.Value.ToString("yyyyMMdd") & fetch
                    cnt = "SELECT COUNT(XXCNO) AS RECS FROM MIDCOM WHERE XXU7DR = ? AND XXIVDT >= " & DateTimeDelivery.Value.ToString("yyyyMMdd")
                    order = "SELECT XXINV,XXCNO,XXIVDT,XXLC,XXU7DR, SUM(XXAMT) AS AMOUNT FROM MIDCOM WHERE XXU7DR = ? AND XXIVDT >= " & DateTimeDelivery.Value.ToString("yyyyMMdd") & " GROUP BY XXINV,XXCNO,XXIVDT,XXLC,XXU7DR" & fetch
                    remaining = "SELECT COUNT(DISTINCT XXINV) AS RECS FROM MIDCOM WHERE XXU7DR = ? AND XXIVDT >= " & DateTimeDelivery.Value.ToString("yyyyMMdd") & fetch
                End If
            Else
                ' No parameter is added in this branch, so none of these queries may contain a ?
                ' marker.
                head = "SELECT * FROM MIDCOM " & fetch
                cnt = "SELECT COUNT(XXCNO) AS RECS FROM MIDCOM" & fetch
                order = "SELECT XXINV,XXCNO,XXIVDT,XXLC,XXU7DR, SUM(XXAMT) AS AMOUNT FROM MIDCOM GROUP BY XXINV,XXCNO,XXIVDT,XXLC,XXU7DR" & fetch
                remaining = "SELECT COUNT(DISTINCT XXINV) AS RECS FROM MIDCOM"
                If RadioDeliverySince.Checked Then
                    head = "SELECT * FROM MIDCOM WHERE XXIVDT >= " & DateTimeDelivery.Value.ToString("yyyyMMdd") & fetch
                    cnt = "SELECT COUNT(XXCNO) AS RECS FROM MIDCOM WHERE XXIVDT >= " & DateTimeDelivery.Value.ToString("yyyyMMdd")
                    order = "SELECT XXINV,XXCNO,XXIVDT,XXLC,XXU7DR, SUM(XXAMT) AS AMOUNT FROM MIDCOM WHERE XXIVDT >= " & DateTimeDelivery.Value.ToString("yyyyMMdd") & " GROUP BY XXINV,XXCNO,XXIVDT,XXLC,XXU7DR" & fetch
                    remaining = "SELECT COUNT(DISTINCT XXINV) AS RECS FROM MIDCOM WHERE XXIVDT >= " & DateTimeDelivery.Value.ToString("yyyyMMdd") & fetch
                End If
            End If


            ' The count only sizes the progress bar, and a result with no rows leaves it at 0.
            ocs.CommandText = cnt
            ds = ocs.ExecuteReader
            If ds.HasRows Then
                ds.Read()
                Rows = ds.Item("RECS")
            Else
                Rows = 0
            End If
            ds.Close()

            ProgressDeliveries.Value = 0
            LabelDeliveries.Text = "Downloading " & Rows & " Invoice Detail Record(s)..."
            ProgressDeliveries.Maximum = Rows
            ocs.CommandText = head

            ds = ocs.ExecuteReader
            Do While ds.Read
                ' Invoice date and sequence are both part of the detail key, so a row missing
                ' either one cannot be matched and is skipped.
                If IsDBNull(ds.Item("XXIVDT")) Or IsDBNull(ds.Item("XXSEQ")) Then
                    Continue Do
                End If
                'Find Existing Record
                DetailRow = CType(DTDetail.Rows.Find(New Object() {ds.Item("XXINV"), ds.Item("XXCNO"), DecodeDate(ds.Item("XXIVDT")).ToShortDateString, ds.Item("XXSEQ")}), data.invoice_detailRow)

                ' The lookup key is invoice, account, the decoded invoice date as short-date text
                ' and sequence, so it matches only local rows stored with that same text form.
                If DetailRow Is Nothing Then
                    DetailRow = DTDetail.Newinvoice_detailRow
                    newrow = True
                Else
                    newrow = False
                End If

                DetailRow.id_account = ds.Item("XXCNO")
                ' The host sign is flipped, so an XXAMT of -25.50 is stored as 25.50.
                DetailRow.id_amt = ds.Item("XXAMT") * -1
                DetailRow.id_contract = ds.Item("XXCTNO")


                ' Together with the next test, this gives a row with a nonzero contract and
                ' transaction code 9 the type PP, and any other nonzero contract the type BK. A
                ' zero contract leaves id_ctype untouched, so an existing row keeps its earlier
                ' value.
                If ds.Item("XXCTNO") <> 0 And ds.Item("XXTRAN") = 9 Then
                    DetailRow.id_ctype = "PP"
                End If

                If ds.Item("XXCTNO") <> 0 And ds.Item("XXTRAN") <> 9 Then
                    DetailRow.id_ctype = "BK"
                End If


                ' When XXDESC compares equal to Nothing, which in VB includes an empty string, the
                ' description comes from ItemDescription for the item code instead.
                If ds.Item("XXDESC") = Nothing Then
                    DetailRow.id_desc = ItemDescription(ds.Item("XXITEM"), 0)
                Else
                    DetailRow.id_desc = ds.Item("XXDESC")
                End If


                DetailRow.id_discount = ds.Item("XXDSCD")
                DetailRow.id_driver = ds.Item("XXU7DR")

                ' A due date of 0 means the host gave none, so one is computed from the invoice
                ' date and term code using the FirstDay setting.
                If ds.Item("XXDUDT") = 0 Then
                    DetailRow.id_duedate = New DueDate(DecodeDate(ds.Item("XXIVDT")), ds.Item("XXTMCD"), 0, My.Settings.FirstDay).Value
                Else
                    DetailRow.id_duedate = DecodeDate(ds.Item("XXDUDT"))
                End If

                ' The XXU7PC value is scaled by 100, so 0.85 is stored as 85.
                DetailRow.id_full = ds.Item("XXU7PC") * 100

                DetailRow.id_invdate = DecodeDate(ds.Item("XXIVDT"))
                DetailRow.id_invoice = ds.Item("XXINV")


                DetailRow.id_item = ds.Item("XXITEM")
                DetailRow.id_lat = ds.Item("XXLAT")
                DetailRow.id_long = ds.Item("XXLONG")
                DetailRow.id_paytype = ds.Item("XXPYTP")
                DetailRow.id_qty = ds.Item("XXQTY")

                DetailRow.id_seq = ds.Item("XXSEQ")
                DetailRow.id_tank = ds.Item("XXU7SQ")
                DetailRow.id_term = ds.Item("XXTMCD")
                DetailRow.id_trancode = ds.Item("XXTRAN")

                DetailRow.id_trantype = ds.Item("XXTYPE")
                DetailRow.id_upr = ds.Item("XXUPR")
                DetailRow.id_ddcno = ds.Item("XXMS2")
                ' New rows are added only after every field is set, whereas matched rows were
                ' edited in place. Update therefore inserts the former and updates the latter.
                If newrow Then DTDetail.Rows.Add(DetailRow)
                ' This guard keeps the bar within its maximum if more rows arrive than the count
                ' reported, and skipped rows simply leave it short of full.
                If ProgressDeliveries.Value < ProgressDeliveries.Maximum Then ProgressDeliveries.Value += 1


            Loop
            ds.Close()


            LabelDeliveries.Text = "Saving Invoice Detail..."
            ' The detail rows are saved at this point, so they stay saved even if the header pass
            ' fails later.
            TADetail.Update(DTDetail)


            ocs.CommandText = remaining
            ds = ocs.ExecuteReader
            If ds.HasRows Then
                ds.Read()
                Rows = ds.Item("RECS")
            Else
                Rows = 0
            End If
            ds.Close()

            ProgressDeliveries.Value = 0
            LabelDeliveries.Text = "Downloading " & Rows & " Invoice Header Record(s)..."
            ProgressDeliveries.Maximum = Rows
            ' Each grouped row becomes one header, and its key is invoice, account and the decoded
            ' date as a Date, not as text like the detail key.
            ocs.CommandText = order
            ds = ocs.ExecuteReader
            Do While ds.Read
                If IsDBNull(ds.Item("XXIVDT")) Then
                    Continue Do
                End If

                ' If the grouped query yields two rows with the same invoice, account and date but
                ' a different location or driver, the second one overwrites the first header.
                HeaderRow = CType(DTHeader.Rows.Find(New Object() {ds.Item("XXINV"), ds.Item("XXCNO"), DecodeDate(ds.Item("XXIVDT"))}), data.invoice_headerRow)

                If HeaderRow Is Nothing Then
                    HeaderRow = DTHeader.Newinvoice_headerRow
                    newrow = True
                Else
                    newrow = False
                End If

                With HeaderRow
                    .ih_account = ds.Item("XXCNO")
                    ' The amount is stored negated while the balance keeps the host sign, so a sum
                    ' of -100 gives ih_amount 100 and ih_balance -100.
                    .ih_amount = ds.Item("AMOUNT") * -1
                    .ih_balance = ds.Item("AMOUNT")
                    .ih_check = 0
                    .ih_invdate = DecodeDate(ds.Item("XXIVDT"))
                    .ih_invoice = ds.Item("XXINV")
                    .ih_loc = ds.Item("XXLC")
                    ' Resetting the flag to 0 marks the header as matching the host, and this is
                    ' the flag the clear step checks before deleting.
                    .ih_modified = 0
                    .ih_driver = ds.Item("XXU7DR")
                    .ih_updated = Date.Now
                    'Set Due Date from Detail Row
                    DetailRow = CType(DTDetail.Rows.Find(New Object() {ds.Item("XXINV"), ds.Item("XXCNO"), DecodeDate(ds.Item("XXIVDT")).ToShortDateString, 0}), data.invoice_detailRow)
                    ' The detail line with sequence 0 is tried first and then the one with
                    ' sequence 1. If neither exists, ih_duedate keeps whatever value it already
                    ' had.
                    If DetailRow Is Nothing Then DetailRow = CType(DTDetail.Rows.Find(New Object() {ds.Item("XXINV"), ds.Item("XXCNO"), DecodeDate(ds.Item("XXIVDT")).ToShortDateString, 1}), data.invoice_detailRow)

                    If DetailRow IsNot Nothing Then
                        .ih_duedate = New DueDate(DetailRow.id_invdate, DetailRow.id_term, 0, My.Settings.FirstDay).Value
                    End If
                    ' Clearing the variable stops a later invoice from reusing this invoice's
                    ' detail row.
                    DetailRow = Nothing
                End With
                If newrow Then DTHeader.Rows.Add(HeaderRow)

                If ProgressDeliveries.Value < ProgressDeliveries.Maximum Then ProgressDeliveries.Value += 1


            Loop
            ds.Close()
            LabelDeliveries.Text = "Saving Invoice Headers..."
            ' The headers are saved before the inspection step, so a failure there cannot undo
            ' them.
            TAHeader.Update(DTHeader)
            ' *** Download Truck Insepctions
            Try
                ' Local inspections are always deleted, whatever the checkbox says, so the Find
                ' below matches only rows added earlier in this same loop.
                TAInspection.DeleteAll()
                TAInspection.Fill(DTInspection)

                ' The parameter list is cleared and the driver added again, so inspections are
                ' always filtered by the driver text, even when all drivers are selected for
                ' tickets.
                ocs.Parameters.Clear()
                ocs.Parameters.AddWithValue("@driver", TextDriver.Text)
                head = "SELECT * FROM U7DIRPT WHERE DRIVER = ?" & fetch
                ocs.CommandText = head

                ds = ocs.ExecuteReader
                Do While ds.Read
                    ' Inspections are keyed on the decoded TIMESTAMP together with the truck, so
                    ' repeated host rows for one truck at one moment collapse into a single local
                    ' row.
                    InspectionRow = CType(DTInspection.Rows.Find(New Object() {DecodeDate(ds.Item("TIMESTAMP")), ds.Item("TRUCK")}), data.truck_inspectionRow)
                    If InspectionRow Is Nothing Then
                        newrow = True
                        InspectionRow = CType(DTInspection.NewRow, data.truck_inspectionRow)
                    Else
                        newrow = False
                    End If
                    With InspectionRow


                        .ti_driver = ds.Item("DRIVER")
                        .ti_truck = ds.Item("TRUCK")
                        .ti_date = DecodeDate(ds.Item("TIMESTAMP"))

                        .ti_odometer = ds.Item("ODOMETER")
                        ' Each flag is True only when its column equals Y, and any other value
                        ' gives False.
                        .ti_defects = ds.Item("DEFECTS") = "Y"
                        .ti_item01 = ds.Item("COMPRESS") = "Y"
                        .ti_item02 = ds.Item("BATTERY") = "Y"

                        .ti_item03 = ds.Item("BODY") = "Y"
                        .ti_item04 = ds.Item("BRAKEACESS") = "Y"
                        .ti_item05 = ds.Item("BRAKES") = "Y"
                        .ti_item06 = ds.Item("CLUTCH") = "Y"
                        .ti_item07 = ds.Item("DRIVELINE") = "Y"
                        .ti_item08 = ds.Item("ENGINE") = "Y"
                        .ti_item09 = ds.Item("EXHAUST") = "Y"
                        .ti_item10 = ds.Item("FUELLEAK") = "Y"
                        .ti_item11 = ds.Item("OILLEAK") = "Y"
                        .ti_item12 = ds.Item("COOLANT") = "Y"
                        .ti_item13 = ds.Item("FIREEXTING") = "Y"
                        .ti_item14 = ds.Item("FRONTAXEL") = "Y"
                        .ti_item16 = ds.Item("HEATER") = "Y"
                        .ti_item17 = ds.Item("HORN") = "Y"
                        .ti_item18 = ds.Item("LIGHTS") = "Y"

                        .ti_item19 = ds.Item("GAUGES") = "Y"
                        .ti_item20 = ds.Item("MIRRORS") = "Y"
                        .ti_item21 = ds.Item("MUDFLAPS") = "Y"
                        .ti_item22 = ds.Item("OILPRESS") = "Y"
                        .ti_item23 = ds.Item("PLACARDS") = "Y"
                        .ti_item24 = ds.Item("RADIATOR") = "Y"
                        .ti_item25 = ds.Item("REARAXEL") = "Y"
                        .ti_item26 = ds.Item("SAFETY") = "Y"
                        .ti_item27 = ds.Item("SPRINGS") = "Y"
                        .ti_item28 = ds.Item("STEERING") = "Y"
                        .ti_item29 = ds.Item("TACH") = "Y"
                        .ti_item30 = ds.Item("TANKS") = "Y"
                        .ti_item31 = ds.Item("TIRES") = "Y"
                        .ti_item32 = ds.Item("TRANSM") = "Y"
                        .ti_item33 = ds.Item("UNLOAD") = "Y"
                        .ti_item34 = ds.Item("WHEELS") = "Y"

                        .ti_item35 = ds.Item("WINDOWS") = "Y"
                        .ti_item36 = ds.Item("WIPERS") = "Y"
                        .ti_item37 = ds.Item("HOSE") = "Y"
                        .ti_repairs = ds.Item("REPAIRS") = "Y"
                        .ti_item15 = ds.Item("FUELTANKS") = "Y"


                        ' Items 38 to 50 have no host column and are always stored as False.
                        .ti_item38 = False
                        .ti_item39 = False
                        .ti_item40 = False
                        .ti_item41 = False
                        .ti_item42 = False
                        .ti_item43 = False
                        .ti_item44 = False
                        .ti_item45 = False
                        .ti_item46 = False
                        .ti_item47 = False
                        .ti_item48 = False
                        .ti_item49 = False
                        .ti_item50 = False

                        ' Time and remarks are read only when either setting is on. The time joins
                        ' the date part of TIMESTAMP with the hour, minute and second of TIME, or
                        ' falls back to TIMESTAMP alone. With both settings off, remarks are empty
                        ' and ti_time is not set.
                        If My.Settings.AgVV8 Or My.Settings.agvv81 Then
                            If ds.Item("TIME") <> Nothing Then
                                .ti_time = New Date(DecodeDate(ds.Item("TIMESTAMP")).Year, DecodeDate(ds.Item("TIMESTAMP")).Month, DecodeDate(ds.Item("TIMESTAMP")).Day, DecodeTime(ds.Item("TIME")).Hour, DecodeTime(ds.Item("TIME")).Minute, DecodeTime(ds.Item("TIME")).Second)
                            Else
                                .ti_time = DecodeDate(ds.Item("TIMESTAMP"))
                            End If
                            .ti_remarks = ds.Item("COMMENT")
                        Else
                            .ti_remarks = String.Empty
                        End If


                        .ti_modified = 0
                    End With
                    If newrow Then DTInspection.Rows.Add(InspectionRow)
                Loop

                ' This inner handler shows any inspection error in a message box and lets the
                ' method carry on to finish normally.
                TAInspection.Update(DTInspection)
                ds.Close()

            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try

            LabelDeliveries.Text = "Saving Vehicle Inspection..."

            LabelDeliveries.Text = "Download Complete"
            ProgressDeliveries.Value = 0

            ' The close happens only on success, and the Dispose calls in Finally cover the error
            ' paths.
            oc.Close()
        Catch ex As Exception
            ' Any failure outside the inspection step arrives here, and tables already saved by
            ' then keep their data.
            ShowEx(ex, False, Nothing)
        Finally
            ocs.Dispose()
            oc.Dispose()
            HeaderRow = Nothing
            DetailRow = Nothing

            DTHeader.Dispose()
            DTDetail.Dispose()
            TAHeader.Dispose()
            TADetail.Dispose()

            ' The controls disabled at the start are restored here on every path, including cancel
            ' and error.
            ButtonDownloadDeliveries.Enabled = True
            ButtonDone.Enabled = True
            ComboiSeries.Enabled = True

        End Try


    End Sub


End Class
