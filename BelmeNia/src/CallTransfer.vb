' Keeps a local fuel call table and a remote U7LPCALLS table in step, in both directions, over an
' OLE DB connection handed in through the Connection property. On load, the local table is filled
' and pending counts are shown. The download button runs SyncFiles and then GetCounts. SyncFiles
' first sends locally modified LP rows to the remote table as UPDATE statements. It then reads
' remote rows changed since the OfficeLastUpdate setting, merges them into the local table, saves
' through the table adapter and moves the setting forward.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Public Class CallTransfer

    ''' <summary>
    ''' Set by the caller through the write-only property and never created or disposed here; both
    ''' GetCounts and SyncFiles read conn.Connection, so it must be assigned before the form loads.
    ''' </summary>
    Dim conn As oConn

    Public WriteOnly Property Connection() As oConn
        Set(ByVal Value As oConn)
            conn = Value
        End Set
    End Property

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDownload.Click
        Try

            ' Syncing first means the counts shown afterwards use the advanced stamp and the
            ' cleared modified flags.
            SyncFiles()
            GetCounts()


        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub CallTransfer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' The local table must be filled before GetCounts, because the upload count walks its
            ' rows.
            Fuel_callsTableAdapter.Fill(data.fuel_calls)
            GetCounts()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Shows two numbers: remote rows whose LPUPDATED is newer than the last sync stamp, and local
    ''' rows still flagged fc_modified = 1. If anything fails, the labels show whatever was counted
    ''' before the failure, starting from zero.
    ''' </summary>
    Private Sub GetCounts()
        Dim iCountDown As Long
        Dim iCountUp As Long
        Dim iStamp As Long
        Dim oComm As OleDbCommand

        oComm = New OleDbCommand

        Try

            LabelLastSync.Text = CDate(My.Settings.OfficeLastUpdate).ToString("MM/dd/yyyy HH:mm:ss")
            ' Turning the date into a yyyyMMddHHmmss number lets it be compared numerically with
            ' LPUPDATED, since a later time always gives a larger 14-digit value.
            iStamp = CLng(CDate(My.Settings.OfficeLastUpdate).ToString("yyyyMMddHHmmss"))
            iCountDown = 0
            iCountUp = 0

            oComm.Connection = conn.Connection
            ' OLE DB binds ? placeholders by position, so the parameter name is only a label.
            oComm.CommandText = "SELECT COUNT(*) FROM U7LPCALLS WHERE LPUPDATED > ?"
            oComm.Parameters.Add("LPUPDATED", OleDbType.BigInt).Value = iStamp
            oComm.Prepare()
            iCountDown = oComm.ExecuteScalar

            For Each oRow As data.fuel_callsRow In data.fuel_calls.Rows
                If oRow.fc_modified = 1 Then iCountUp += 1
            Next

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            oComm.Dispose()

        End Try

        LabelCountDown.Text = iCountDown
        LabelCountUp.Text = iCountUp

    End Sub

    Private Sub SyncFiles()
        Dim oComm As OleDbCommand
        Dim oRead As OleDbDataReader = Nothing
        Dim iStamp As Long
        Dim bNew As Boolean
        Dim oDR As data.fuel_callsRow
        Dim dNow As DateTime

        oComm = New OleDbCommand

        Try
            ' Get UPDATE Filter
            iStamp = CLng(CDate(My.Settings.OfficeLastUpdate).ToString("yyyyMMddHHmmss"))
            dNow = DateTime.Now
            ' Cuts the time down to whole seconds to match the second resolution of the stamp. It
            ' is taken before the upload and download, so rows changed while the sync runs fall
            ' after the new stamp and are fetched next time.
            dNow = dNow.AddTicks(-(dNow.Ticks Mod TimeSpan.TicksPerSecond))

            For Each oRow As data.fuel_callsRow In data.fuel_calls.Rows
                ' A fresh command for each row stops parameters from the previous row from piling
                ' up, and leaves CommandText empty unless the row matches a handled type.
                oComm.Dispose()
                oComm = New OleDbCommand
                oComm.Connection = conn.Connection
                If oRow.fc_modified = 1 Then
                    ' Update Existing Record
                    Select Case oRow.fc_type
                        Case "LP"
                            ' Parameters below must be added in exactly this ? order: the five SET
                            ' values first, then the four key columns.
                            oComm.CommandText = "UPDATE U7LPCALLS SET LPSCHD = ?, LPSDATE = ?, LPSSEQ = ?, LPSTRUCK = ?, LPSTATUS = ? WHERE LPCNO = ? AND LPSEQ = ? AND LPDATE = ? AND LPTIME = ?"
                            With oComm.Parameters

                                .Add("LPSCHD", OleDbType.Char, 1).Value = oRow.fc_scheduled

                                ' A scheduled call sends its schedule date as a yyyyMMdd number,
                                ' with status 2.
                                If oRow.fc_scheduled = "Y" Then
                                    .Add("LPSDATE", OleDbType.BigInt).Value = oRow.fc_sdate.ToString("yyyyMMdd")
                                    .Add("LPSSEQ", OleDbType.Integer).Value = oRow.fc_sseq
                                    .Add("LPSTRUCK", OleDbType.Integer).Value = oRow.fc_struck
                                    .Add("LPSTATUS", OleDbType.Integer).Value = 2
                                End If

                                ' An unscheduled call sends zeros for the schedule fields. Its
                                ' status is 1 when fc_dnot is "Y" and 0 when it is "N".
                                If oRow.fc_scheduled = "N" Then
                                    ' No NULLS for these fields
                                    .Add("LPSDATE", OleDbType.BigInt).Value = 0
                                    .Add("LPSSEQ", OleDbType.Integer).Value = 0
                                    .Add("LPSTRUCK", OleDbType.Integer).Value = 0
                                    If oRow.fc_dnot = "Y" Then .Add("LPSTATUS", OleDbType.Integer).Value = 1
                                    If oRow.fc_dnot = "N" Then .Add("LPSTATUS", OleDbType.Integer).Value = 0
                                End If

                                .Add("LPCNO", OleDbType.Integer).Value = oRow.fc_account
                                .Add("LPSEQ", OleDbType.Integer).Value = oRow.fc_tank
                                .Add("LPDATE", OleDbType.BigInt).Value = oRow.fc_date
                                .Add("LPTIME", OleDbType.BigInt).Value = oRow.fc_time

                            End With
                        ' RF rows build no statement, so the empty CommandText below skips
                        ' execution and their modified flag stays set.
                        Case "RF"

                    End Select

                    If oComm.CommandText <> "" Then
                        oComm.Prepare()
                        oComm.ExecuteNonQuery()

                        ' Clearing the flag only after a successful update keeps the row from
                        ' being sent again; the cleared flag is saved by the adapter Update
                        ' further down.
                        oRow.fc_modified = 0
                    End If
                End If
            Next

            oComm.Dispose()
            oComm = New OleDbCommand
            oComm.Connection = conn.Connection
            ' Pulls every remote row changed since the previous successful sync.
            oComm.CommandText = "SELECT * FROM U7LPCALLS WHERE LPUPDATED > ?"
            oComm.Parameters.Add("LPUPDATED", OleDbType.BigInt).Value = iStamp
            oComm.Prepare()

            oRead = oComm.ExecuteReader

            While oRead.Read
                bNew = False
                ' Looks up the local row by its four-part primary key; the array order must match
                ' the key columns of the local table.
                oDR = data.fuel_calls.Rows.Find(New Object() {oRead.Item("LPCNO"), oRead.Item("LPSEQ"), oRead.Item("LPDATE"), oRead.Item("LPTIME")})

                ' Iseries 'STATUS may be incomplete or 2(waiting for scheduling)
                If oRead.Item("LPSTATUS") <= 2 Then

                    ' Rows with status 2 or less are inserted or refreshed locally; a row not
                    ' found becomes a new row, added to the table only after its fields are
                    ' filled.
                    If oDR Is Nothing Then
                        oDR = data.fuel_calls.Newfuel_callsRow
                        bNew = True
                    End If

                    With oDR
                        'PK Field
                        .fc_account = oRead.Item("LPCNO")
                        .fc_tank = oRead.Item("LPSEQ")
                        .fc_date = oRead.Item("LPDATE")
                        .fc_time = oRead.Item("LPTIME")
                        ' Any local edit to this row was already uploaded earlier in this call, so
                        ' the incoming copy is marked unmodified.
                        .fc_modified = 0

                        'Iseries or Custom Fields

                        If oDateTime(oRead.Item("LPUPDATED")) <> Nothing Then .fc_updated = oDateTime(oRead.Item("LPUPDATED"))
                        ' Date fields are assigned only when the helper returns something other
                        ' than Nothing; otherwise the existing local value is kept.
                        If oDate(oRead.Item("LPCDATE")) <> Nothing Then .fc_cdate = oDate(oRead.Item("LPCDATE"))
                        .fc_nxdd = oRead.Item("LPNXDD")
                        .fc_name = oRead.Item("LPNAME")
                        .fc_fuel = oRead.Item("LPFUEL")
                        .fc_use = oRead.Item("LPUSE")

                        .fc_delivery = oRead.Item("LPDELV")
                        .fc_driver = oRead.Item("LPDRVR")
                        .fc_route = oRead.Item("LPROUTE")

                        .fc_address1 = oRead.Item("LPDAD1")
                        .fc_address2 = oRead.Item("LPDAD2")
                        .fc_city = oRead.Item("LPDCITY")
                        .fc_state = oRead.Item("LPDSTATE")

                        If oDate(oRead.Item("LPRDATE")) <> Nothing Then .fc_rdate = oDate(oRead.Item("LPRDATE"))

                        .fc_pfull = oRead.Item("LPPFULL")

                        .fc_fill = oRead.Item("LPFILL")
                        .fc_quantity = oRead.Item("LPQTY")
                        .fc_dnot = oRead.Item("LPDNOT")

                        .fc_scheduled = oRead.Item("LPSCHD")
                        If oDate(oRead.Item("LPSDATE")) <> Nothing Then .fc_sdate = oDate(oRead.Item("LPSDATE"))
                        .fc_sseq = oRead.Item("LPSSEQ")
                        .fc_struck = oRead.Item("LPSTRUCK")

                        ' LPITEM is the only column checked for DBNull before it is assigned.
                        If Not IsDBNull(oRead.Item("LPITEM")) Then .fc_item1 = oRead.Item("LPITEM")
                        .fc_status = oRead.Item("LPSTATUS")
                        .fc_lat = oRead.Item("LPLAT")
                        .fc_long = oRead.Item("LPLONG")
                        .fc_overrideCOD = oRead.Item("LPCGCOD")
                        .fc_upr = oRead.Item("LPUPR")
                        .fc_paytype = oRead.Item("LPEYN1")
                        .fc_poNumber = oRead.Item("LPDSC1")
                        .fc_discount = oRead.Item("LPMS2")
                        .fc_billToOnFly = oRead.Item("LPDT1")
                        .fc_homephone = oRead.Item("LPPHON")
                        .fc_cellphone = oRead.Item("LPMPHN")
                        .fc_ouser = oRead.Item("LPOUSR")
                        .fc_ocomment1 = oRead.Item("LPOCMT1")
                        .fc_ocomment2 = oRead.Item("LPOCMT2")
                        .fc_ccomment1 = oRead.Item("LPCCMT1")
                        .fc_ccomment2 = oRead.Item("LPCCMT2")
                        .fc_armemo = oRead.Item("LPARMEMO")
                        .fc_contact = oRead.Item("LPCONTACT")
                        .fc_bigComment = oRead.Item("LPCMMNT")
                        .fc_leak = oRead.Item("LPLKTST")
                        .fc_runout = oRead.Item("LPRNOUT")

                        .fc_type = "LP"

                    End With

                    If bNew Then data.fuel_calls.Rows.Add(oDR)

                Else
                    ' A status above 2 marks any local copy for deletion; the adapter Update
                    ' applies the delete.
                    If Not oDR Is Nothing Then
                        oDR.Delete()
                    End If
                End If

            End While

            oRead.Close()

            ' Writes inserts, refreshed rows, deletions and cleared modified flags back through
            ' the adapter in one call.
            Fuel_callsTableAdapter.Update(data.fuel_calls)

            ' The stamp is advanced only after everything above has succeeded. After an exception
            ' it stays unchanged, so the next sync fetches the same remote changes again.
            My.Settings.OfficeLastUpdate = dNow
            My.Settings.Save()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' Closes the reader if an exception was thrown while it was still open.
            If oRead IsNot Nothing AndAlso Not oRead.IsClosed Then oRead.Close()
            oRead = Nothing
            oComm.Dispose()

        End Try
    End Sub

End Class
