' Handles the blend dispatch form's scheduling menu items and agronomy timers for the rows
' selected in DataGridBlends. The acknowledge and unschedule items write straight to U6BLDSP over
' one shared connection, one command per selected row, and then reload the grid through
' LoadBlends. The two schedule items only edit grid cells and enable ButtonSave, so those edits
' stay pending until saved. The print variant also runs DownloadBlendComments and DownloadBlends
' on the selection before it opens BlendPrinter.
Partial Public Class BlendingDispatch
    Inherits System.Windows.Forms.Form


#Region "Scheduling"

    ''' <summary>
    ''' For each selected account and order, any status-2 row is deleted and then a new status-2 row
    ''' is inserted, so running this twice leaves one status-2 row. Rows with other statuses are
    ''' left alone.
    ''' </summary>
    Private Sub MarkAsMappedAckToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkAsMappedAckToolStripMenuItem.Click
        Dim oConn As New oConn
        Dim todoCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand

        oConn.Open()

        For Each row As DataGridViewRow In DataGridBlends.SelectedRows
            ' A failure on one row is shown without rethrowing, so the loop still processes the
            ' remaining selected rows.
            Try
                ' A fresh command per statement means each parameter list starts empty.
                todoCmd = New OleDb.OleDbCommand
                todoCmd.Connection = oConn.Connection
                todoCmd.CommandText = "DELETE FROM U6BLDSP WHERE BDCNO = ? AND BDORDR = ? AND BDSTAT = 2"
                todoCmd.Parameters.Add("BDCNO", OleDb.OleDbType.BigInt).Value = row.Cells("bd_account").Value
                todoCmd.Parameters.Add("BDORDR", OleDb.OleDbType.BigInt).Value = row.Cells("bd_order").Value
                todoCmd.Prepare()
                todoCmd.ExecuteNonQuery()

                todoCmd = New OleDb.OleDbCommand
                todoCmd.Connection = oConn.Connection
                todoCmd.CommandText = "INSERT INTO U6BLDSP (BDCNO,BDORDR,BDSTAT) VALUES(?,?,2)"
                todoCmd.Parameters.Add("BDCNO", OleDb.OleDbType.BigInt).Value = row.Cells("bd_account").Value
                todoCmd.Parameters.Add("BDORDR", OleDb.OleDbType.BigInt).Value = row.Cells("bd_order").Value
                todoCmd.Prepare()
                todoCmd.ExecuteNonQuery()
            Catch ex As Exception
                Helpers.ShowEx(ex, False, Nothing)
            Finally
                todoCmd.Dispose()
            End Try

        Next


        oConn.Close()
        oConn.Dispose()


        ' Reloads using the current filter combos so the grid shows the new database state.
        LoadBlends(ComboCreated.SelectedIndex, ComboStatus.SelectedIndex, ComboBlendType.SelectedIndex)
        LabelUpdated.Text = $"Last Updated: {Date.Now.ToString("HH:mm:ss")}"
    End Sub

    Private Sub ScheduleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScheduleToolStripMenuItem.Click
        Dim sched As New BlendScheduler
        sched.Locations = dtLC
        sched.ShowDialog()

        If sched.DialogResult = DialogResult.OK Then
            'Find our next sequence number
            Dim iSeq As Integer = 1
            For Each row As DataRow In Me.blends.Tables("blend_dispatch").Rows
                ' Dates are compared as short date strings, so time of day is ignored. Every row
                ' needs a convertible bd_date, because the non-short-circuiting And also evaluates
                ' CDate when the location differs.
                If row("bd_loc") = sched.ScheduledLoc And CDate(row("bd_date")).ToShortDateString = sched.ScheduleDate.ToShortDateString Then
                    If iSeq <= row("bd_seq") Then iSeq = row("bd_seq") + 1
                End If
            Next

            For Each row As DataGridViewRow In DataGridBlends.SelectedRows
                row.Cells("bd_scheduled").Value = sched.ScheduleDate.ToShortDateString
                row.Cells("bd_loc").Value = sched.ScheduledLoc
                row.Cells("bd_seq").Value = iSeq
                ' bd_changed marks the row for the later save. ButtonSave is enabled even when the
                ' dialog was cancelled.
                row.Cells("bd_changed").Value = True

                iSeq += 1
            Next
        End If

        ButtonSave.Enabled = True
    End Sub

    Private Sub SchedulePrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchedulePrintToolStripMenuItem.Click
        Dim sched As New BlendScheduler
        sched.Locations = dtLC
        sched.ShowDialog()

        If sched.DialogResult = DialogResult.OK Then
            'Find our next sequence number
            Dim iSeq As Integer = 1
            ' Uses the same sequence numbering as the plain schedule item.
            For Each row As DataRow In Me.blends.Tables("blend_dispatch").Rows
                If row("bd_loc") = sched.ScheduledLoc And CDate(row("bd_date")).ToShortDateString = sched.ScheduleDate.ToShortDateString Then
                    If iSeq <= row("bd_seq") Then iSeq = row("bd_seq") + 1
                End If
            Next

            For Each row As DataGridViewRow In DataGridBlends.SelectedRows
                row.Cells("bd_scheduled").Value = sched.ScheduleDate.ToShortDateString
                row.Cells("bd_loc").Value = sched.ScheduledLoc
                row.Cells("bd_seq").Value = iSeq
                row.Cells("bd_changed").Value = True

                iSeq += 1
            Next

            ' These parallel arrays are sized to the selection and filled through one shared index
            ' so positions line up. An empty selection gives zero-length arrays.
            Dim iAcct(DataGridBlends.SelectedRows.Count - 1) As Long
            Dim iBlend(DataGridBlends.SelectedRows.Count - 1) As Long
            Dim iSize(DataGridBlends.SelectedRows.Count - 1) As Integer
            Dim i As Integer = 0

            For Each row As DataGridViewRow In DataGridBlends.SelectedRows
                iAcct(i) = row.Cells("bd_account").Value
                iBlend(i) = row.Cells("bd_order").Value
                ' Batch size is pounds divided by batches, stored as an Integer. For example,
                ' 6000/3 gives 2000, and 5000/3 gives 1666.67, which rounds to 1667.
                iSize(i) = row.Cells("bd_lbs").Value / row.Cells("bd_batches").Value
                i += 1
            Next

            ' Both download steps finish before the printer dialog opens, and they use the same
            ' account and order arrays.
            DownloadBlendComments(iAcct, iBlend)
            DownloadBlends(iAcct, iBlend)


            Dim bl As New BlendPrinter
            bl.boolMultiple = True
            bl.arryAccounts = iAcct
            bl.arryBatchSize = iSize
            bl.arryBlends = iBlend
            bl.boolFromServer = True

            bl.ShowDialog()
        End If

        ButtonSave.Enabled = True
    End Sub

#End Region

#Region "Blend Menu"

    ''' <summary>
    ''' Each tick imports the Kahler data first and then uploads agronomy.
    ''' </summary>
    Private Sub TimerKahler_Tick(sender As Object, e As EventArgs) Handles TimerKahler.Tick
        AgronomyHelpers.ImportKahler()
        AgronomyHelpers.UploadAgronomy()
    End Sub

    ''' <summary>
    ''' Each tick imports the Murray data first and then uploads agronomy.
    ''' </summary>
    Private Sub TimerMurray_Tick(sender As Object, e As EventArgs) Handles TimerMurray.Tick
        AgronomyHelpers.ImportMurray()
        AgronomyHelpers.UploadAgronomy()
    End Sub

    ''' <summary>
    ''' Unlike the acknowledge item, this deletes every U6BLDSP row for the account and order,
    ''' whatever its status.
    ''' </summary>
    Private Sub UnscheduleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnscheduleToolStripMenuItem.Click
        Dim oConn As New oConn
        Dim todoCmd As OleDb.OleDbCommand = New OleDb.OleDbCommand

        oConn.Open()

        For Each row As DataGridViewRow In DataGridBlends.SelectedRows
            Try
                todoCmd = New OleDb.OleDbCommand
                todoCmd.Connection = oConn.Connection
                todoCmd.CommandText = "DELETE FROM U6BLDSP WHERE BDCNO = ? AND BDORDR = ?"
                todoCmd.Parameters.Add("BDCNO", OleDb.OleDbType.BigInt).Value = row.Cells("bd_account").Value
                todoCmd.Parameters.Add("BDORDR", OleDb.OleDbType.BigInt).Value = row.Cells("bd_order").Value
                todoCmd.Prepare()
                todoCmd.ExecuteNonQuery()
            Catch ex As Exception
                Helpers.ShowEx(ex, False, Nothing)
            Finally
                todoCmd.Dispose()
            End Try

        Next


        oConn.Close()
        oConn.Dispose()


        LoadBlends(ComboCreated.SelectedIndex, ComboStatus.SelectedIndex, ComboBlendType.SelectedIndex)
    End Sub
#End Region


    ''' <summary>
    ''' Loads all of blend_master locally, then copies comment fields from U6FRMXCMT into matching
    ''' rows for each account and order pair. The loop runs to the upper bound of blend, so acct
    ''' must be at least as long. Any exception stops the remaining pairs and is only shown.
    ''' </summary>
    Private Sub DownloadBlendComments(acct() As Long, blend() As Long)
        Dim tad As New dataTableAdapters.blend_masterTableAdapter
        Dim dt As New data.blend_masterDataTable
        Dim row As data.blend_masterRow


        Dim c_Conn As New oConn
        Dim cmd As New OleDb.OleDbCommand
        Dim reader As OleDb.OleDbDataReader

        Try

            c_Conn.Open()
            cmd.Connection = c_Conn.Connection

            tad.Fill(dt)

            Dim sSQL As String

            For i = 0 To UBound(blend)
                sSQL = "SELECT CMCNO, CMORDR, CMGCMT, CMBCMT, CMACMT, CMSCMT FROM U6FRMXCMT WHERE CMCNO = ? AND CMORDR = ?"

                cmd.CommandText = sSQL
                ' The command is reused across pairs, so old parameters must be cleared first.
                cmd.Parameters.Clear()
                cmd.Parameters.Add("CMCNO", OleDb.OleDbType.BigInt).Value = acct(i)
                cmd.Parameters.Add("CMORDR", OleDb.OleDbType.BigInt).Value = blend(i)
                reader = cmd.ExecuteReader

                If reader.HasRows Then
                    Do While reader.Read
                        ' The key is given as order then account, so it must match the column
                        ' order of the table's primary key. Pairs with no local row are skipped.
                        row = dt.Rows.Find(New Object() {reader("CMORDR"), reader("CMCNO")})
                        If Not row Is Nothing Then
                            With row
                                ' Source columns map out of order: CMBCMT to 1, CMACMT to 2,
                                ' CMSCMT to 3, CMGCMT to 4.
                                .bm_comment1 = reader("CMBCMT")
                                .bm_comment2 = reader("CMACMT")
                                .bm_comment3 = reader("CMSCMT")
                                .bm_comment4 = reader("CMGCMT")
                            End With
                        End If
                    Loop

                    ' Changes are saved after each pair that returned rows, not once at the end.
                    tad.Update(dt)
                End If

                ' The reader must be closed before the next ExecuteReader on the same connection.
                reader.Close()
            Next

            c_Conn.Close()
        Catch ex As Exception

            Helpers.ShowEx(ex, False, Nothing)
        Finally
            row = Nothing
            dt.Dispose()
            tad.Dispose()

            reader = Nothing
            cmd.Dispose()
            c_Conn.Dispose()
        End Try
    End Sub

End Class
