' Sends locally modified delivery tickets and fuel calls from the local dataset to the iSeries,
' using one OleDb connection per run. UploadTickets picks invoice headers by the chosen radio
' option and deletes each ticket's earlier MIDCOM rows. It then inserts one MIDCOM row per invoice
' detail and saves the header's cleared modified flag locally. UploadCalls can first queue open
' calls with status 6, then updates U7LPCALLS for each modified fuel call, flags the tank in
' U7CSTNK and may email the customer. The My.MySettings flags pick each statement's column set,
' and every OleDb parameter must be added in the order of its ? placeholder, since OleDb binds by
' position.
Imports System.Data.OleDb

Partial Public Class iSeriesSynch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in two stages: opening conn400, then the upload itself. The controls disabled at the
    ''' start are re-enabled only by the connect failure handler or by the upload's Finally block.
    ''' </summary>
    Private Sub UploadTickets()
        Dim thTableAdapter As New dataTableAdapters.invoice_headerTableAdapter
        Dim tdTableAdapter As New dataTableAdapters.invoice_detailTableAdapter
        Dim tsdTableAdapter As New dataTableAdapters.invoice_detail2TableAdapter
        Dim th As New data.invoice_headerDataTable
        Dim td As New data.invoice_detailDataTable
        Dim tsd As New data.invoice_detail2DataTable
        Dim dr As data.invoice_headerRow
        Dim tdr As data.invoice_detailRow
        Dim tsdr As data.invoice_detail2Row
        Dim conn400 As New OleDbConnection
        Dim comm400 As New OleDbCommand
        Dim cmdString As String
        Dim rows As Integer
        Dim tickSent, tickupd As Integer
        ' tickSaved rises only after a ticket's header is written back, so it is the count
        ' reported if the upload stops partway.
        Dim tickSaved As Integer = 0
        Dim uploadFailed As Boolean = False
        ' seq is reset once before the header loop, not per ticket, so it runs across all tickets
        ' in one upload; it is the fallback XXSEQ value for details whose own sequence is 1000 or
        ' more.
        Dim seq As Long

        Try
            Me.ComboiSeries.Enabled = False
            Me.ButtonDone.Enabled = False
            Me.ButtonUpload.Enabled = False
            Me.LabelStatusUp.Text = "Connecting..."
            Me.ProgressUp.Value = 0
            tickSent = 0
            tickupd = 0
            rows = 0

            conn400.ConnectionString = conn

            ' A failure here is handled by the Catch below, which restores the three controls and
            ' returns without reaching the upload stage's Finally block, so no completion message
            ' is shown.
            conn400.Open()

            Me.LabelStatusUp.Text = "Connection Established!"
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
            Me.ButtonUpload.Enabled = True
            Me.ButtonDone.Enabled = True
            Me.ComboiSeries.Enabled = True
            Return
        End Try

        Try

            If Me.RadioUploadAll.Checked = True Then
                thTableAdapter.Fill_Modified(th)

            End If

            ' Selection radio buttons are mutually exclusive
            If Me.RadioUploadDate.Checked = True Then

                ' ToShortDateString followed by CDate drops the time of day, so a picker value of
                ' 15:45 is passed as midnight of that same day.
                thTableAdapter.Fill_Modified_Date(th, CDate(Me.DateTimeUpload.Value.ToShortDateString))

            End If

            ' Selection radio buttons are mutually exclusive
            If Me.RadioUploadSince.Checked = True Then

                thTableAdapter.Fill_Modified_DateSince(th, CDate(Me.DateTimeUpload.Value.ToShortDateString))

            End If

            ' With no headers the loop is skipped and the connection is closed; tickupd stays 0,
            ' so the Finally block reports zero tickets saved.
            If Not th.Rows.Count = 0 Then

                'begin upload header/details to iSeries Energy database
                Me.LabelStatusUp.Text = "Sending Tickets..."
                ' Maximum is one less than the count because the bar is bumped after each ticket
                ' but capped at Maximum; with 3 tickets it goes 1, 2, then stays at 2 before being
                ' reset to 0.
                Me.ProgressUp.Maximum = th.Rows.Count - 1
                tickSent = th.Rows.Count
                tickupd = 0
                seq = 0
                For Each dr In th.Rows
                    ' A new command is created per ticket because the previous ticket's command
                    ' was disposed after its last detail insert.
                    comm400 = New OleDbCommand
                    comm400.Connection = conn400

                    tickupd = tickupd + 1
                    Me.LabelStatusUp.Text = "Sending ticket " & tickupd & " of " & tickSent & "..."

                    ' The header row is changed here but saved only by Update after every detail
                    ' of this ticket has been inserted, so an exception mid-ticket leaves the
                    ' header still modified locally.
                    dr.ih_modified = 0
                    dr.ih_updated = DateTime.Now

                    ' Removes rows already sent for this account, invoice and date that carry
                    ' XXPAT 'Y', the same marker the inserts below write, so re-sending a ticket
                    ' replaces its lines instead of duplicating them. The date uses the same
                    ' yyyyMMdd form as the XXIVDT parameter.
                    cmdString = "DELETE FROM MIDCOM " &
                                        "WHERE XXCNO = " & dr.ih_account & " AND " &
                                        "XXINV = " & dr.ih_invoice & " AND " &
                                        "XXIVDT = " & dr.ih_invdate.ToString("yyyyMMdd") & " AND " &
                                        "XXPAT = 'Y'"
                    comm400.CommandText = cmdString
                    comm400.ExecuteNonQuery()

                    ' Upload invoice detail by invoice, account, and invdate
                    td = New data.invoice_detailDataTable
                    ' Details are loaded per ticket by invoice, account and invoice date into a
                    ' fresh table, so rows from the previous ticket are not carried over.
                    tdTableAdapter.Fill_Invoice_Account_Date_Seq(td, dr.ih_invoice, dr.ih_account, dr.ih_invdate)

                    For Each tdr In td.Rows
                        seq = seq + 1
                        ' A null sales GL is replaced with an empty string so the XXSAGL parameter
                        ' below never reads a null column.
                        If tdr.Isid_salesglNull = True Then
                            tdr.id_salesgl = ""
                        End If
                        Dim billto As Integer
                        billto = 0
                        ' With on-the-fly bill-thru on, billto takes the header's ih_billthru when
                        ' it differs from ih_account; otherwise a tank-level BillThru lookup is
                        ' tried. A lookup that returns the account itself, or throws, leaves
                        ' billto at 0, which later means the detail's own id_billto is sent in
                        ' XXMS1.
                        If My.MySettings.Default.EnergyAllowBillToOnFly Then ' on the fly bill thru translation
                            Dim tmTableAdapter As New dataTableAdapters.tank_masterTableAdapter
                            If dr.ih_account = dr.ih_billthru = False Then
                                billto = dr.ih_billthru
                            Else : billto = 0
                            End If

                            If tdr.id_tank <> 0 And billto = 0 Then
                                Try

                                    ' Example: for account 1234 and tank 2, a result of 1234 keeps
                                    ' billto at 0, while 5678 makes billto 5678.
                                    Dim di As Int64 = tmTableAdapter.BillThru(dr.ih_account, tdr.id_tank)
                                    If di = dr.ih_account Then
                                        billto = 0
                                    Else
                                        billto = CInt(di)
                                    End If
                                Catch ex As Exception

                                End Try
                            End If
                        End If
                        ' When a driver-entered customer number matches the bill-to, the bill-to
                        ' falls back to the detail's account. Example: id_ddcno 5678, billto 5678
                        ' and id_account 1234 give billto 1234.
                        If tdr.Isid_ddcnoNull = False Then 'allow drivers to set billto if they entered it @ customer and not dispatched via d-tail
                            If billto = tdr.id_ddcno Then
                                If billto <> tdr.id_account Then
                                    billto = tdr.id_account
                                End If
                            End If
                        End If

                        ' Base statement with 27 columns. The settings checks below replace it
                        ' with 30 columns for version 7, or with 42 or 43 for AgVV8/agvv81, where
                        ' the 43-column form adds XXMS7 when a beginning percent is required. The
                        ' parameters added later must follow the chosen column list exactly.
                        cmdString = "INSERT INTO MIDCOM " &
                                      "(XXBTCH,XXCNO,XXINV,XXTRAN,XXTYPE,XXSEQ,XXLC," &
                                      "XXITEM,XXU7SQ,XXU7PC,XXU7DR,XXDESC,XXIVDT,XXPAT," &
                                      "XXQTY,XXUPR,XXAMT,XXDUDT,XXPYTP,XXBKCD,XXCTNO," &
                                      "XXDSCD,XXLAT,XXLONG,XXTXCD,XXTMCD,XXSAGL)" &
                                      " Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

                        ''  Change to AldeRia version 7
                        If My.MySettings.Default.AldeRiaVersion7 Then
                            cmdString = "INSERT INTO MIDCOM " &
                                      "(XXBTCH,XXCNO,XXINV,XXTRAN,XXTYPE,XXSEQ,XXLC," &
                                      "XXITEM,XXU7SQ,XXU7PC,XXU7DR,XXDESC,XXIVDT,XXPAT," &
                                      "XXQTY,XXUPR,XXAMT,XXDUDT,XXPYTP,XXBKCD,XXCTNO," &
                                      "XXDSCD,XXLAT,XXLONG,XXTXCD,XXTMCD,XXSAGL," &
                                      "XXDSC1,XXMS1,XXMS2)" &
                                      " Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                        End If

                        ' This check runs after the version 7 one, so when both flags are on the
                        ' AgVV8 column set wins. It still includes the three version 7 columns,
                        ' which the parameter block further down adds for either flag.
                        If My.MySettings.Default.AgVV8 Or My.MySettings.Default.agvv81 Then
                            If My.MySettings.Default.requireBeginPercent = False Then
                                cmdString = "INSERT INTO MIDCOM " &
                                          "(XXBTCH,XXCNO,XXINV,XXTRAN,XXTYPE,XXSEQ,XXLC," &
                                          "XXITEM,XXU7SQ,XXU7PC,XXU7DR,XXDESC,XXIVDT,XXPAT," &
                                          "XXQTY,XXUPR,XXAMT,XXDUDT,XXPYTP,XXBKCD,XXCTNO," &
                                          "XXDSCD,XXLAT,XXLONG,XXTXCD,XXTMCD,XXSAGL," &
                                          "XXDSC1,XXMS1,XXMS2," &
                                          "XXTRM,XXEYN1,XXDSC2,XXDSC3," &
                                          "XXMS3,XXMS4,XXMS6," &
                                          "XXEYN2,XXEYN5,XXMS5,XXPO#," &
                                          "XXEYN3)" &
                                          " Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                            Else
                                cmdString = "INSERT INTO MIDCOM " &
                                          "(XXBTCH,XXCNO,XXINV,XXTRAN,XXTYPE,XXSEQ,XXLC," &
                                          "XXITEM,XXU7SQ,XXU7PC,XXU7DR,XXDESC,XXIVDT,XXPAT," &
                                          "XXQTY,XXUPR,XXAMT,XXDUDT,XXPYTP,XXBKCD,XXCTNO," &
                                          "XXDSCD,XXLAT,XXLONG,XXTXCD,XXTMCD,XXSAGL," &
                                          "XXDSC1,XXMS1,XXMS2," &
                                          "XXTRM,XXEYN1,XXDSC2,XXDSC3," &
                                          "XXMS3,XXMS4,XXMS6," &
                                          "XXEYN2,XXEYN5,XXMS7,XXMS5,XXPO#," &
                                          "XXEYN3)" &
                                          " Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                            End If
                        End If

                        ' The same command object is reused for every detail of the ticket, so the
                        ' previous detail's parameters must be cleared or positional binding would
                        ' pick up stale values.
                        comm400.Parameters.Clear()
                        comm400.Parameters.Add("XXBTCH", OleDbType.Char, 5).Value = "00000"

                        comm400.Parameters.Add("XXCNO", OleDbType.Char, 7).Value = tdr.id_account
                        comm400.Parameters.Add("XXINV", OleDbType.Char, 7).Value = tdr.id_invoice

                        comm400.Parameters.Add("XXTRAN", OleDbType.Char, 1).Value = tdr.id_trancode
                        comm400.Parameters.Add("XXTYPE", OleDbType.Char, 1).Value = tdr.id_trantype
                        ' Example: a detail with id_seq 5 sends 5, while one with id_seq 1200
                        ' sends the running upload counter instead, such as 17 for the seventeenth
                        ' detail sent so far.
                        If tdr.id_seq < 1000 Then
                            comm400.Parameters.Add("XXSEQ", OleDbType.Char, 5).Value = tdr.id_seq
                        Else
                            comm400.Parameters.Add("XXSEQ", OleDbType.Char, 5).Value = seq
                        End If

                        ' With agvv81 the location comes from the invoice header rather than from
                        ' the detail line.
                        If My.MySettings.Default.agvv81 Then
                            comm400.Parameters.Add("XXLC", OleDbType.Char, 5).Value = dr.ih_loc
                        Else
                            comm400.Parameters.Add("XXLC", OleDbType.Char, 5).Value = tdr.id_loc
                        End If
                        comm400.Parameters.Add("XXITEM", OleDbType.Char, 14).Value = tdr.id_item

                        comm400.Parameters.Add("XXU7SQ", OleDbType.Integer).Value = tdr.id_tank

                        ' The percent-full value is scaled down and rounded to two decimals by
                        ' FormatNumber, so id_full 75 is sent as 0.75.
                        Dim pc As Double = FormatNumber((tdr.id_full / 100), 2)

                        comm400.Parameters.Add("XXU7PC", OleDbType.Double).Value = pc
                        comm400.Parameters.Add("XXU7DR", OleDbType.Char, 5).Value = tdr.id_driver

                        ' A null description is sent as a single space.
                        Dim desc As String = " "
                        If tdr.Isid_descNull = False Then desc = tdr.id_desc
                        comm400.Parameters.Add("XXDESC", OleDbType.Char, 45).Value = desc
                        comm400.Parameters.Add("XXIVDT", OleDbType.Char, 8).Value = tdr.id_invdate.ToString("yyyyMMdd") ' convert to yyyymmdd
                        comm400.Parameters.Add("XXPAT", OleDbType.Char, 1).Value = "Y"
                        ' FormatNumber rounds to the given number of decimals and the result is
                        ' converted back to Double: four places for quantity, five for unit price,
                        ' two for amount.
                        comm400.Parameters.Add("XXQTY", OleDbType.Double).Value = FormatNumber(tdr.id_qty, 4)
                        comm400.Parameters.Add("XXUPR", OleDbType.Double).Value = FormatNumber(tdr.id_upr, 5)
                        ' Example: a local amount of 12.50 is sent as -12.50.
                        comm400.Parameters.Add("XXAMT", OleDbType.Double).Value = FormatNumber(tdr.id_amt * -1, 2) ' reversed to handle AldeRia debits as positive
                        comm400.Parameters.Add("XXDUDT", OleDbType.Char, 8).Value = tdr.id_duedate.ToString("yyyyMMdd") ' convert to yyyymmdd
                        comm400.Parameters.Add("XXPYTP", OleDbType.Char, 1).Value = tdr.id_paytype
                        Dim book As String = ""
                        book = Helpers.BookCode(tdr.id_ctype)
                        ' When Helpers.BookCode returns Nothing for the contract type, an empty
                        ' book code is sent.
                        If IsNothing(book) = False Then
                            comm400.Parameters.Add("XXBKCD", OleDbType.Char, 1).Value = book
                        Else
                            comm400.Parameters.Add("XXBKCD", OleDbType.Char, 1).Value = "" 'leave insert blank
                        End If
                        comm400.Parameters.Add("XXCTNO", OleDbType.Char, 7).Value = tdr.id_contract
                        comm400.Parameters.Add("XXDSCD", OleDbType.Char, 2).Value = tdr.id_discount
                        comm400.Parameters.Add("XXLAT", OleDbType.Double).Value = tdr.id_lat
                        comm400.Parameters.Add("XXLONG", OleDbType.Double).Value = tdr.id_long
                        ' Without tax code sync the tax column is still bound, with an empty
                        ' value, so the parameter count stays matched to the column list.
                        If My.MySettings.Default.EnergySyncTaxCodes Then 'sync tax codes..
                            comm400.Parameters.Add("XXTXCD", OleDbType.Char, 2).Value = tdr.id_taxcode
                        Else
                            comm400.Parameters.Add("XXTXCD", OleDbType.Char, 1).Value = ""
                        End If
                        comm400.Parameters.Add("XXTMCD", OleDbType.Char, 2).Value = tdr.id_term
                        comm400.Parameters.Add("XXSAGL", OleDbType.Char, 15).Value = tdr.id_salesgl

                        ''  Change to AldeRia version 7
                        If My.MySettings.Default.AldeRiaVersion7 Or My.MySettings.Default.AgVV8 Or My.MySettings.Default.agvv81 Then
                            If dr.Isih_poNull = False Then
                                comm400.Parameters.Add("XXDSC1", OleDbType.Char, 14).Value = dr.ih_po
                            Else
                                comm400.Parameters.Add("XXDSC1", OleDbType.Char, 14).Value = ""
                            End If
                            ' A nonzero billto from the steps above takes precedence over the
                            ' detail's stored id_billto.
                            If billto <> 0 Then
                                comm400.Parameters.Add("XXMS1", OleDbType.Integer).Value = billto
                            Else
                                comm400.Parameters.Add("XXMS1", OleDbType.Integer).Value = tdr.id_billto
                            End If

                            comm400.Parameters.Add("XXMS2", OleDbType.Integer).Value = tdr.id_ddcno

                        End If

                        If My.MySettings.Default.AgVV8 Or My.MySettings.Default.agvv81 Then

                            ' Comparing to Nothing in VB treats it as an empty string, so a blank
                            ' or space-only timestamp sends "000000".
                            If Trim(tdr.id_timestamp) <> Nothing Then
                                comm400.Parameters.Add("XXTRM", OleDbType.Char, 8).Value = tdr.id_timestamp
                            Else
                                comm400.Parameters.Add("XXTRM", OleDbType.Char, 8).Value = "000000"
                            End If
                            ' XXEYN1 is "Y" only when money down is nonzero and the detail
                            ' sequence is 900 or more. Example: money down of 40 on seq 901 gives
                            ' "Y", and on seq 3 gives "N".
                            If tdr.id_moneydown = 0 Then
                                comm400.Parameters.Add("XXEYN1", OleDbType.Char, 1).Value = "N"
                            Else
                                If tdr.id_seq < 900 Then
                                    comm400.Parameters.Add("XXEYN1", OleDbType.Char, 1).Value = "N"
                                Else
                                    comm400.Parameters.Add("XXEYN1", OleDbType.Char, 1).Value = "Y"
                                End If
                            End If

                            comm400.Parameters.Add("XXDSC2", OleDbType.Char, 10).Value = My.MySettings.Default.EnergyTruck

                            'insert pricelevel
                            Dim pl As String = ""
                            ' A failed price level lookup is ignored and leaves the level empty.
                            Try : pl = tsdTableAdapter.Pricelevel_Invoice_Account_Date_Seq(tdr.id_invoice, tdr.id_account, tdr.id_invdate, tdr.id_seq)
                            Catch ex As Exception

                            End Try
                            comm400.Parameters.Add("XXDSC3", OleDbType.Char, 10).Value = pl

                            comm400.Parameters.Add("XXMS3", OleDbType.Integer).Value = tdr.id_tdlodn
                            comm400.Parameters.Add("XXMS4", OleDbType.Integer).Value = dr.ih_check
                            comm400.Parameters.Add("XXMS6", OleDbType.Integer).Value = tdr.id_glloc

                            comm400.Parameters.Add("XXEYN2", OleDbType.Integer).Value = dr.ih_pulled
                            comm400.Parameters.Add("XXEYN5", OleDbType.Char, 1).Value = dr.ih_runout

                            ' XXMS5 holds the call date (yyyyMMdd) and XXPO# the call time (HHmmss)
                            ' XXEYN3 holds the fee cancelled flag.

                            tsdTableAdapter.Fill_invoice_cust_invDate_seq(tsd, dr.ih_invoice, dr.ih_account, dr.ih_invdate, tdr.id_seq)
                            ' Call date and time default to 0, and the cancelled flag to empty,
                            ' when no invoice_detail2 row exists for this detail.
                            Dim callDate, callTime As Int64
                            callDate = 0
                            callTime = 0
                            Dim callCancelled As String = ""
                            If tsd.Rows.Count <> 0 Then
                                tsdr = tsd.Rows(0)
                                callDate = tsdr.id_callDate
                                callTime = tsdr.id_callTime
                                callCancelled = tsdr.id_feecancelled
                                ' XXMS7 is added here, between XXEYN5 and XXMS5, because that is
                                ' its place in the 43-column list. The Contains checks add a 0
                                ' only when the chosen statement actually has that column.
                                If My.MySettings.Default.requireBeginPercent Then
                                    comm400.Parameters.Add("XXMS7", OleDbType.Integer).Value = tsdr.id_beginningPercent
                                Else
                                    If cmdString.Contains("XXMS7") Then
                                        comm400.Parameters.Add("XXMS7", OleDbType.Integer).Value = 0
                                    End If
                                End If
                            Else
                                If cmdString.Contains("XXMS7") Then
                                    comm400.Parameters.Add("XXMS7", OleDbType.Integer).Value = 0
                                End If

                            End If
                            comm400.Parameters.Add("XXMS5", OleDbType.Integer).Value = callDate
                            comm400.Parameters.Add("XXPO#", OleDbType.Integer).Value = callTime
                            comm400.Parameters.Add("XXEYN3", OleDbType.Char, 1).Value = callCancelled
                        End If

                        comm400.CommandText = cmdString
                        comm400.Connection = conn400
                        comm400.Prepare()
                        ' Each detail is inserted as soon as it is bound. If a later detail fails,
                        ' the rows already inserted remain until the ticket is sent again, when
                        ' the DELETE above clears them.
                        comm400.ExecuteNonQuery()
                        comm400.Dispose()
                    Next
                    ' Update changes in invoice header
                    thTableAdapter.Update(th)
                    ' Update saves every changed header row, which at this point is the current
                    ' ticket's cleared flag and timestamp.
                    tickSaved = tickSaved + 1

                    If Me.ProgressUp.Value <> Me.ProgressUp.Maximum Then Me.ProgressUp.Value = Me.ProgressUp.Value + 1
                    ' The text box content is treated as a number and incremented, so this relies
                    ' on it holding numeric text.
                    Me.TextTickStat.Text = Me.TextTickStat.Text + 1

                Next

                Me.ProgressUp.Value = 0
            End If


            conn400.Close()

        Catch ex As Exception
            uploadFailed = True
            Helpers.ShowEx(ex, False, Nothing)

        Finally
            ' tickupd counts tickets that were started; tickSaved counts those whose header was
            ' written back after their details were sent.
            If uploadFailed Then
                ' Example: a failure on the fourth of ten tickets reports 3 saved.
                Me.LabelStatusUp.Text = "Upload Stopped - " & tickSaved & " ticket(s) were saved to the iSeries"
            ElseIf tickupd = 1 Then
                Me.LabelStatusUp.Text = "Upload Complete - 1 ticket was saved to the iSeries"
            Else
                Me.LabelStatusUp.Text = "Upload Complete - " & tickupd & " tickets were saved to the iSeries"
            End If

            ' This disposes the last command that was created.
            comm400.Dispose()
            conn400.Dispose()
            dr = Nothing
            tdr = Nothing
            th.Dispose()
            td.Dispose()
            thTableAdapter.Dispose()
            tdTableAdapter.Dispose()

            Me.ButtonUpload.Enabled = True
            Me.ButtonDone.Enabled = True
            Me.ComboiSeries.Enabled = True

        End Try
    End Sub

    ''' <summary>
    ''' Uploads the modified fuel calls to the iSeries, optionally queueing the open calls to Vertrax first.
    ''' </summary>
    ''' <param name="updateVertraxCalls"></param>
    Public Sub UploadCalls(Optional updateVertraxCalls As Boolean = False)
        ' As in UploadTickets, opening the connection has its own Try, so a failure only reports
        ' the error and returns; no controls are disabled or restored here.
        Dim taTableAdapter As New dataTableAdapters.fuel_callsTableAdapter
        Dim td As New data.fuel_callsDataTable
        Dim dr As data.fuel_callsRow
        Dim conn400 As New OleDbConnection
        Dim comm400 As New OleDbCommand
        Dim status As String

        Try
            conn400.ConnectionString = conn
            conn400.Open()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
            Return
        End Try

        Try

            ' Every call with fc_status below 7 is set to 6 and flagged modified, with its invoice
            ' number and the current time written into fc_closingInfo. These changes are saved
            ' before the modified calls are read.
            If updateVertraxCalls Then
                taTableAdapter.Fill(td)
                For Each dr In td.Rows
                    If dr.fc_status < 7 Then
                        dr.fc_status = 6 'Vertrax
                        dr.fc_modified = 1
                        dr.fc_closingInfo = String.Format("Queued to Vertrax with invoice {0} on {1}", dr.fc_invoiceNumber, Now())
                        dr.fc_updated = DateTime.Now
                    End If
                Next
                taTableAdapter.Update(td)
            End If

            ' td is refilled only after the status 6 pass has been saved, so that pass's changes
            ' are already in the local database when this query runs.
            taTableAdapter.Fill_Modified(td)

            If td.Rows.Count <> 0 Then
                ' loop thru all records in the table
                For Each dr In td.Rows
                    comm400 = New OleDbCommand
                    comm400.Connection = conn400

                    ' clear the modify flag
                    dr.fc_modified = 0

                    dr.fc_updated = DateTime.Now

                    Dim call2open As Boolean = False
                    ' A call is treated as reopened when its status is -2 or it carries a
                    ' non-blank comment back; such calls get the -2 statement with both comment
                    ' columns instead of the status 7 completion.
                    If dr.fc_status = -2 Or dr.fc_commentBack.Trim() <> "" Then call2open = True ' call was declined or tmp comment was saved and needs to get back to the initiator

                    If call2open = False Then ' this section is to update the call data for a completed pa or automation
                        If My.MySettings.Default.AgVV8 Or My.MySettings.Default.agvv81 Then
                            ' Under AgVV8/agvv81, closing info longer than 50 characters goes to
                            ' the 512-character LPCMMN2 column instead of the 50-character
                            ' LPCCMT3.
                            If dr.fc_closingInfo.Trim.Length > 50 Then
                                comm400.CommandText = "UPDATE U7LPCALLS SET LPSTATUS = 7, " +
                                "LPCMMN2 = ?, LPCUSR = ?, LPCLSDT = ?, LPINV = ? " +
                                "WHERE LPCNO = ? AND LPSEQ = ? AND LPDATE = ? AND LPTIME = ?"
                            Else
                                comm400.CommandText = "UPDATE U7LPCALLS SET LPSTATUS = 7, " +
                                "LPCCMT3 = ?, LPCUSR = ?, LPCLSDT = ?, LPINV = ? " +
                                "WHERE LPCNO = ? AND LPSEQ = ? AND LPDATE = ? AND LPTIME = ?"
                            End If
                        Else
                            comm400.CommandText = "UPDATE U7LPCALLS SET LPSTATUS = 7, " +
                            "LPCCMT3 = ?, LPCUSR = ?, LPCLSDT = ?, LPINV = ? " +
                            "WHERE LPCNO = ? AND LPSEQ = ? AND LPDATE = ? AND LPTIME = ?"
                        End If
                    Else
                        'Set decline status on 400
                        comm400.CommandText = "UPDATE U7LPCALLS SET LPSTATUS = -2, LPCCMT3 = ?, LPCMMN2 =?, LPCUSR = ?, LPCLSDT = ?, LPINV = ? " +
                        "WHERE LPCNO = ? AND LPSEQ = ? AND LPDATE = ? AND LPTIME = ? "
                    End If

                    ' handlingDeclined is set by the same long closing info test used above and
                    ' decides which comment parameters are bound below, so it must stay in step
                    ' with those statement choices.
                    Dim handlingDeclined As Boolean = False
                    If My.MySettings.Default.AgVV8 Or My.MySettings.Default.agvv81 Then
                        If dr.fc_closingInfo.Trim.Length > 50 Then
                            handlingDeclined = True
                        End If
                    End If
                    ' Update 400 status if needed
                    If updateVertraxCalls = True Then
                        If handlingDeclined Then
                            comm400.CommandText = "UPDATE U7LPCALLS SET LPSTATUS = 6, " +
                            "LPCMMN2 = ?, LPCUSR = ?, LPCLSDT = ?, LPINV = ? " +
                            "WHERE LPCNO = ? AND LPSEQ = ? AND LPDATE = ? AND LPTIME = ?"
                        Else
                            comm400.CommandText = "UPDATE U7LPCALLS SET LPSTATUS = 6, " +
                            "LPCCMT3 = ?, LPCUSR = ?, LPCLSDT = ?, LPINV = ? " +
                            "WHERE LPCNO = ? AND LPSEQ = ? AND LPDATE = ? AND LPTIME = ?"
                        End If
                    End If

                    ' Parameters follow placeholder order: comment columns first, then user,
                    ' closing date and invoice, then the four key columns used in WHERE.
                    With comm400.Parameters
                        If handlingDeclined Then
                            ' LPCCMT3 is bound here only for the decline statement, which has both
                            ' comment columns; the long-info completion and status 6 statements
                            ' list only LPCMMN2.
                            If comm400.CommandText.Contains("LPCCMT3") Then .Add("?LPCCMT3", OleDbType.Char, 50).Value = ""
                            If call2open Then
                                ' PadRight followed by Substring caps the text at 512 characters,
                                ' and the final Trim strips the padding. A 600-character comment
                                ' keeps its first 512 characters, and a 20-character one stays 20.
                                .Add("?LPCMMN2", OleDbType.Char, 512).Value = dr.fc_commentBack.PadRight(512, " ").Substring(0, 512).Trim
                            Else
                                .Add("?LPCMMN2", OleDbType.Char, 512).Value = dr.fc_closingInfo.Trim.PadRight(512, " ").Substring(0, 512).Trim
                            End If
                        Else
                            .Add("?LPCCMT3", OleDbType.Char, 50).Value = dr.fc_closingInfo.Trim
                            ' LPCMMN2 is bound only when the statement text contains it; for
                            ' reopened calls the comment back is sent.
                            If call2open AndAlso comm400.CommandText.Contains("LPCMMN2") Then
                                .Add("?LPCMMN2", OleDbType.Char, 512).Value = dr.fc_commentBack.Trim.PadRight(512, " ").Substring(0, 512).Trim
                            ElseIf comm400.CommandText.Contains("LPCMMN2") Then
                                .Add("?LPCMMN2", OleDbType.Char, 512).Value = ""
                            End If
                        End If

                        ' The user name is padded or cut to exactly 25 characters; for example, a
                        ' 30-character name keeps its first 25.
                        .Add("?LPCUSR", OleDbType.Char, 25).Value = dr.fc_cuser.PadRight(25, " ").Substring(0, 25)
                        .Add("?LPCLSDT", OleDbType.BigInt).Value = dr.fc_closingDate
                        .Add("?LPINV", OleDbType.BigInt).Value = dr.fc_invoiceNumber
                        .Add("?LPCNO", OleDbType.BigInt).Value = dr.fc_account
                        .Add("?LPSEQ", OleDbType.Integer).Value = dr.fc_tank
                        .Add("?LPDATE", OleDbType.BigInt).Value = dr.fc_date
                        .Add("?LPTIME", OleDbType.BigInt).Value = dr.fc_time
                    End With
                    comm400.Prepare()
                    ' status holds the call's status as text before the command runs; the -2 check
                    ' below uses it to skip the tank update for declined calls.
                    status = dr.fc_status

                    comm400.ExecuteNonQuery()
                    ' The local save runs after each remote update, so if a later call fails,
                    ' calls already sent keep their cleared modified flag and the rest stay
                    ' modified for the next run.
                    taTableAdapter.Update(td)
                    ' For any status above -2, the customer tank row for this account and tank is
                    ' marked with CTTICK 'Y' through a new command.
                    If status > -2 Then
                        comm400 = New OleDbCommand
                        comm400.Connection = conn400
                        comm400.CommandText = "UPDATE U7CSTNK " +
                        "SET CTTICK= 'Y' WHERE CTCNO = ? AND CTSEQ = ?"
                        With comm400.Parameters
                            .Add("?CTCNO", OleDbType.BigInt).Value = dr.fc_account
                            .Add("?CTSEQ", OleDbType.Integer).Value = dr.fc_tank
                        End With
                        comm400.Prepare()
                        comm400.ExecuteNonQuery()
                    End If
                    If My.MySettings.Default.emailCustomerCall Then
                        ' Email errors are swallowed so that a failed email does not stop the
                        ' remaining calls.
                        Try : Helpers.EmailCustomer(dr.fc_account, dr.fc_tank, dr.fc_invoiceNumber, conn400, Nothing) : Catch : End Try
                    End If
                    ' This uses the same numeric-text increment as the ticket counter.
                    Me.TextCallStat.Text = Me.TextCallStat.Text + 1
                Next
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' Clean up state
            comm400.Dispose()
            conn400.Dispose()
            taTableAdapter.Dispose()
            td.Dispose()
        End Try
    End Sub
End Class
