Imports System.Data.OleDb

Partial Public Class BlendingDispatch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the lists the dispatch picks from, from the iSeries: the locations an order is
    ''' scheduled to (dtLC, for the scheduler), and the operators and machines of the grid's
    ''' columns. Each list starts with an empty entry for orders that have none yet.
    ''' </summary>
    Private Sub GetMiscData()
        Dim oLocalConn As New oConn
        Try
            oLocalConn.Open()
            dtLC.Rows.Clear()
            blends.Tables("operators").Rows.Clear()
            blends.Tables("operators").Rows.Add(0, "")
            blends.Tables("machines").Rows.Clear()
            blends.Tables("machines").Rows.Add("", "")
            For Each list In {New Object() {dtLC, "SELECT LNLC, LNDESC FROM U4LOCN ORDER BY LNLC"},
                              New Object() {blends.Tables("operators"), "SELECT OPOPR, OPNAME FROM U6OPTR WHERE OPACT <> 'I' ORDER BY OPNAME"},
                              New Object() {blends.Tables("machines"), "SELECT MANUMB, MADESC FROM U4MACH WHERE MADEL <> 'I' ORDER BY MANUMB"}}
                Using command As New OleDbCommand(list(1), oLocalConn.Connection), reader As OleDbDataReader = command.ExecuteReader
                    While reader.Read
                        CType(list(0), DataTable).Rows.Add(Trim(CStr(reader.Item(0))), Trim(CStr(reader.Item(1))))
                    End While
                End Using
            Next
            oLocalConn.Close()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            oLocalConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Brings the iSeries orders into the local blend_master and blend_detail, which the blend
    ''' printer prints from. A local copy of an order keeps what the iSeries does not hold (its
    ''' comments, applicator and blend settings); its lines are those of the iSeries.
    ''' </summary>
    Private Sub DownloadBlends(acct() As Long, blend() As Long)
        Dim c_Conn As New oConn
        Dim ba As New dataTableAdapters.blend_masterTableAdapter
        Dim bd As New dataTableAdapters.blend_detailTableAdapter
        Dim m As New data.blend_masterDataTable
        Dim d As New data.blend_detailDataTable
        Dim formadapter As New dataTableAdapters.formula_masterTableAdapter
        Dim uc As New UnitConversion
        Dim created As Boolean

        Try
            c_Conn.Open()
            For i = 0 To UBound(blend)
                ba.Fill_Blend_Account(m, blend(i), acct(i))
                Dim mr As data.blend_masterRow
                Using command As New OleDbCommand("SELECT * FROM U6FRMXH WHERE MHCNO = ? AND MHORDR = ?", c_Conn.Connection)
                    command.Parameters.Add("MHCNO", OleDbType.BigInt).Value = acct(i)
                    command.Parameters.Add("MHORDR", OleDbType.BigInt).Value = blend(i)
                    Using reader As OleDbDataReader = command.ExecuteReader
                        If Not reader.Read Then Continue For
                        If m.Rows.Count = 0 Then
                            mr = m.Newblend_masterRow
                            mr.bm_bid = blend(i)
                            mr.bm_account = acct(i)
                            mr.bm_blendtype = "U"
                            mr.bm_item = ""
                            mr.bm_comment1 = "" : mr.bm_comment2 = "" : mr.bm_comment3 = "" : mr.bm_comment4 = ""
                            mr.bm_salesman = ""
                            mr.bm_split = 0 : mr.bm_operator = 0 : mr.bm_machine = 0 : mr.bm_vrt = False
                            mr.bm_weight = 0 : mr.bm_S = 0
                            m.Rows.Add(mr)
                            created = True
                        Else
                            mr = m.Rows(0)
                        End If
                        mr.bm_orderdate = DecodeDate(reader.Item("MHORDT"))
                        mr.bm_loc = reader.Item("MHLC")
                        mr.bm_formula = Val(reader.Item("MHFORM"))
                        mr.bm_liquid = If(formadapter.LiquidOrDry(mr.bm_formula) <> 0, 1, 0)
                        mr.bm_comments = Trim(reader.Item("MHCOMM"))
                        mr.bm_farm = Trim(reader.Item("MHFMCD"))
                        mr.bm_field = Trim(reader.Item("MHFDNO"))
                        mr.bm_crop = Trim(reader.Item("MHCROP"))
                        mr.bm_acres = reader.Item("MHACRE")
                        mr.bm_N = reader.Item("MHN")
                        mr.bm_P = reader.Item("MHP")
                        mr.bm_K = reader.Item("MHK")
                        mr.bm_qty = reader.Item("MHLBS")
                        mr.bm_batches = If(IsDBNull(reader.Item("MH#BTCH")), 1, reader.Item("MH#BTCH"))
                        mr.bm_pickno = Trim(reader.Item("MHWIND"))
                        mr.bm_grid = Trim(CStr(reader.Item("MHBLNK")).PadRight(50).Substring(39, 10))
                        mr.bm_pulled = If(CStr(reader.Item("MHCONC")).Contains("PULLED"), 1, 0)
                        mr.bm_filled = mr.bm_pulled
                        mr.bm_modified = 0
                        mr.bm_updated = Date.Now
                    End Using
                End Using
                ba.Update(m)

                bd.Delete_Blend_Account(blend(i), acct(i))
                d.Clear()
                Using command As New OleDbCommand("SELECT MDSEQ, MDITM, MDQTY, MDUNIT, MDAMT, MDRCDE FROM U6FRMXD WHERE MDCNO = ? AND MDORDR = ? ORDER BY MDSEQ", c_Conn.Connection)
                    command.Parameters.Add("MDCNO", OleDbType.BigInt).Value = acct(i)
                    command.Parameters.Add("MDORDR", OleDbType.BigInt).Value = blend(i)
                    Using reader As OleDbDataReader = command.ExecuteReader
                        While reader.Read
                            Dim rd As data.blend_detailRow = d.Newblend_detailRow
                            rd.bd_bid = blend(i)
                            rd.bd_account = acct(i)
                            rd.bd_seq = reader.Item("MDSEQ")
                            rd.bd_printseq = reader.Item("MDSEQ")
                            rd.bd_item = Trim(reader.Item("MDITM"))
                            rd.bd_code = Trim(reader.Item("MDRCDE"))
                            rd.bd_type = ""
                            rd.bd_us = Trim(reader.Item("MDUNIT"))
                            ' Fertilizer lines are kept in pounds, the others in the unit sold.
                            rd.bd_ua = If(rd.bd_code = "F" Or rd.bd_code = "R", "LBS", rd.bd_us)
                            rd.bd_qty = reader.Item("MDQTY")
                            rd.bd_amount = reader.Item("MDAMT")
                            Dim sold As Double = If(rd.bd_ua = "LBS", uc.Convert("LBS", rd.bd_us, rd.bd_qty), rd.bd_qty)
                            rd.bd_price = If(sold = 0, 0, rd.bd_amount / sold)
                            rd.bd_cost = 0
                            rd.bd_rate = If(m(0).bm_acres = 0, rd.bd_qty, rd.bd_qty / m(0).bm_acres)
                            rd.bd_requested = 0
                            rd.bd_analysis = 0
                            rd.bd_used = 1
                            d.Rows.Add(rd)
                        End While
                    End Using
                End Using
                bd.Update(d)
            Next
            c_Conn.Close()
            ' Comments were read before the orders new to this computer were here to take them.
            If created Then DownloadBlendComments(acct, blend)
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ba.Dispose()
            bd.Dispose()
            m.Dispose()
            d.Dispose()
            formadapter.Dispose()
            c_Conn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the statuses the dispatch gives the selected orders, as the mapped acknowledgement
    ''' does: one U6BLDSP row of that status for each order.
    ''' </summary>
    Private Sub MarkAsBlendedToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarkAsBlendedToolStripMenuItem.Click
        ForEachSelectedOrder("DELETE FROM U6BLDSP WHERE BDCNO = ? AND BDORDR = ? AND BDSTAT = 1", "INSERT INTO U6BLDSP (BDCNO,BDORDR,BDSTAT) VALUES(?,?,1)")
    End Sub

    ''' <summary>
    ''' Removes the selected orders from the iSeries, with their lines, comments and dispatch rows,
    ''' once the user agrees.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteToolStripMenuItem.Click
        If DataGridBlends.SelectedRows.Count = 0 Then Exit Sub
        If MessageBox.Show(String.Format("Delete the {0} selected order(s)?", DataGridBlends.SelectedRows.Count), My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        ForEachSelectedOrder("DELETE FROM U6BLDSP WHERE BDCNO = ? AND BDORDR = ?", "DELETE FROM U6FRMXCMT WHERE CMCNO = ? AND CMORDR = ?",
                             "DELETE FROM U6FRMXD WHERE MDCNO = ? AND MDORDR = ?", "DELETE FROM U6FRMXH WHERE MHCNO = ? AND MHORDR = ?")
    End Sub

    ''' <summary>
    ''' Runs the statements in turn with the account and order of each selected row, a failure
    ''' shown and the next row taken, then reloads the list.
    ''' </summary>
    Private Sub ForEachSelectedOrder(ParamArray statements() As String)
        Dim oConn As New oConn
        oConn.Open()
        For Each row As DataGridViewRow In DataGridBlends.SelectedRows
            Try
                For Each statement In statements
                    Using todoCmd As New OleDbCommand(statement, oConn.Connection)
                        todoCmd.Parameters.Add("CNO", OleDbType.BigInt).Value = row.Cells("bd_account").Value
                        todoCmd.Parameters.Add("ORDR", OleDbType.BigInt).Value = row.Cells("bd_order").Value
                        todoCmd.ExecuteNonQuery()
                    End Using
                Next
            Catch ex As Exception
                Helpers.ShowEx(ex, False, Nothing)
            End Try
        Next
        oConn.Close()
        oConn.Dispose()
        LoadBlends(ComboCreated.SelectedIndex, ComboStatus.SelectedIndex, ComboBlendType.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Writes the schedule of every changed row to U6BLDSP, in place of the row of its status, and
    ''' reloads the list.
    ''' </summary>
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        Dim oConn As New oConn
        DataGridBlends.EndEdit()
        oConn.Open()
        For Each r As DataRow In blends.Tables("blend_dispatch").Rows
            If r("bd_changed") = True Then
                Try
                    Using todoCmd As New OleDbCommand("DELETE FROM U6BLDSP WHERE BDCNO = ? AND BDORDR = ? AND BDSTAT = ?", oConn.Connection)
                        todoCmd.Parameters.Add("BDCNO", OleDbType.BigInt).Value = r("bd_account")
                        todoCmd.Parameters.Add("BDORDR", OleDbType.BigInt).Value = r("bd_order")
                        todoCmd.Parameters.Add("BDSTAT", OleDbType.BigInt).Value = r("bd_status")
                        todoCmd.ExecuteNonQuery()
                    End Using
                    Using todoCmd As New OleDbCommand("INSERT INTO U6BLDSP (BDCNO,BDORDR,BDSCHD,BDSLOC,BDSEQ,BDSTAT,BDOPR,BDMACH,BDBLNK) VALUES(?,?,?,?,?,?,?,?,?)", oConn.Connection)
                        todoCmd.Parameters.Add("BDCNO", OleDbType.BigInt).Value = r("bd_account")
                        todoCmd.Parameters.Add("BDORDR", OleDbType.BigInt).Value = r("bd_order")
                        todoCmd.Parameters.Add("BDSCHD", OleDbType.BigInt).Value = If(IsDBNull(r("bd_scheduled")), 0, CLng(CDate(r("bd_scheduled")).ToString("yyyyMMdd")))
                        todoCmd.Parameters.Add("BDSLOC", OleDbType.BigInt).Value = r("bd_loc")
                        todoCmd.Parameters.Add("BDSEQ", OleDbType.BigInt).Value = r("bd_seq")
                        todoCmd.Parameters.Add("BDSTAT", OleDbType.BigInt).Value = r("bd_status")
                        todoCmd.Parameters.Add("BDOPR", OleDbType.BigInt).Value = r("bd_operator")
                        todoCmd.Parameters.Add("BDMACH", OleDbType.VarChar).Value = r("bd_machine")
                        todoCmd.Parameters.Add("BDBLNK", OleDbType.VarChar).Value = r("bd_tender")
                        todoCmd.ExecuteNonQuery()
                    End Using
                Catch ex As Exception
                    Helpers.ShowEx(ex, False, Nothing)
                End Try
            End If
        Next
        oConn.Close()
        oConn.Dispose()
        ButtonSave.Enabled = False
        LoadBlends(ComboCreated.SelectedIndex, ComboStatus.SelectedIndex, ComboBlendType.SelectedIndex)
    End Sub

    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
        LoadBlends(ComboCreated.SelectedIndex, ComboStatus.SelectedIndex, ComboBlendType.SelectedIndex)
    End Sub

    ''' <summary>
    ''' A filter change reloads the list, once Load has set every filter.
    ''' </summary>
    Private Sub ComboFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboCreated.SelectedIndexChanged, ComboStatus.SelectedIndexChanged, ComboBlendType.SelectedIndexChanged
        If loaded Then LoadBlends(ComboCreated.SelectedIndex, ComboStatus.SelectedIndex, ComboBlendType.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Prints the orders listed, in the order shown.
    ''' </summary>
    Private Sub ButtonPrintBlends_Click(sender As Object, e As EventArgs) Handles ButtonPrintBlends.Click
        Dim doc As New Document
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far
        doc.Add("BLEND DISPATCH - " & ComboStatus.Text.ToUpper, fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
        doc.Add(10)
        For Each row As DataGridViewRow In DataGridBlends.Rows
            doc.Add(String.Format("{0:d}", row.Cells("bd_scheduled").Value), fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
            doc.Add(CStr(row.Cells("bd_loc").Value) & "/" & CStr(row.Cells("bd_seq").Value), fCN8, Brushes.Black, 100, fCN8.GetHeight, jL, False)
            doc.Add(CStr(row.Cells("bd_order").Value), fCN8, Brushes.Black, 150, fCN8.GetHeight, jL, False)
            doc.Add(CStr(row.Cells("bd_name").Value), fCN8, Brushes.Black, 210, fCN8.GetHeight, jL, False)
            doc.Add(CStr(row.Cells("bd_farm").Value) & " " & CStr(row.Cells("bd_field").Value), fCN8, Brushes.Black, 420, fCN8.GetHeight, jL, False)
            doc.Add(CStr(row.Cells("bd_desc").Value), fCN8, Brushes.Black, 530, fCN8.GetHeight, jL, False)
            doc.Add(FormatNumber(row.Cells("bd_lbs").Value, 2), fCN8, Brushes.Black, 775, fCN8.GetHeight, jR, True)
        Next
        doc.Print(1, True, Nothing, False, False)
    End Sub

    ''' <summary>
    ''' The menu opens on selected orders only. The field images of the first one are looked up, so
    ''' that only the images it has can be asked for.
    ''' </summary>
    Private Sub ContextMenu_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenu.Opening
        If DataGridBlends.SelectedRows.Count = 0 Then
            e.Cancel = True
            Exit Sub
        End If
        Dim row As DataGridViewRow = DataGridBlends.SelectedRows(0)
        tnImage = Field_imagesTableAdapter.FieldImage(row.Cells("bd_account").Value, row.Cells("bd_farm").Value, row.Cells("bd_field").Value, 0)
        fsImage = Field_imagesTableAdapter.FieldImage(row.Cells("bd_account").Value, row.Cells("bd_farm").Value, row.Cells("bd_field").Value, 1)
        If Not String.IsNullOrEmpty(tnImage) Then tnImage = IO.Path.Combine(My.Settings.AgronomyFileShare, CStr(row.Cells("bd_account").Value), tnImage)
        If Not String.IsNullOrEmpty(fsImage) Then fsImage = IO.Path.Combine(My.Settings.AgronomyFileShare, CStr(row.Cells("bd_account").Value), fsImage)
        FieldThumbnailToolStripMenuItem.Enabled = Not String.IsNullOrEmpty(tnImage)
        FullSizeMapToolStripMenuItem.Enabled = Not String.IsNullOrEmpty(fsImage)
    End Sub

    Private Sub FieldThumbnailToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FieldThumbnailToolStripMenuItem.Click
        ShowImage(tnImage, FieldThumbnailToolStripMenuItem.Text)
    End Sub

    Private Sub FullSizeMapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FullSizeMapToolStripMenuItem.Click
        ShowImage(fsImage, FullSizeMapToolStripMenuItem.Text)
    End Sub

    Private Sub ShowImage(file As String, title As String)
        Try
            Using viewer As New Form, picture As New PictureBox
                viewer.Text = title.TrimEnd("."c)
                viewer.ClientSize = New Size(640, 640)
                picture.Dock = DockStyle.Fill
                picture.SizeMode = PictureBoxSizeMode.Zoom
                picture.Image = Image.FromFile(file)
                viewer.Controls.Add(picture)
                viewer.ShowDialog(Me)
                picture.Image.Dispose()
            End Using
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' In chooser mode a double click picks the order: its account, number, operator, machine and
    ''' tender are returned, and the order is brought to this computer for loading.
    ''' </summary>
    Private Sub DataGridBlends_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridBlends.CellDoubleClick
        If Not choose Or e.RowIndex < 0 Then Exit Sub
        Dim row As DataGridViewRow = DataGridBlends.Rows(e.RowIndex)
        lAcct = row.Cells("bd_account").Value
        lBlend = row.Cells("bd_order").Value
        lOperator = row.Cells("bd_operator").Value
        lMachine = row.Cells("bd_machine").Value
        sTender = row.Cells("bd_tender").Value
        DownloadBlendComments({lAcct}, {lBlend})
        DownloadBlends({lAcct}, {lBlend})
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' An operator, machine or tender typed into a row marks it for saving.
    ''' </summary>
    Private Sub DataGridBlends_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridBlends.CellEndEdit
        DataGridBlends.Rows(e.RowIndex).Cells("bd_changed").Value = True
        ButtonSave.Enabled = True
    End Sub

    ''' <summary>
    ''' After a reload no order is selected, so that a menu choice acts only on orders picked again.
    ''' </summary>
    Private Sub DataGridBlends_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridBlends.DataBindingComplete
        DataGridBlends.ClearSelection()
    End Sub

    ''' <summary>
    ''' A value a combo column does not list is left as it is, without the grid's error dialog.
    ''' </summary>
    Private Sub DataGridBlends_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridBlends.DataError
    End Sub

    ''' <summary>
    ''' Shows the lines and the account figures of the order selected first.
    ''' </summary>
    Private Sub DataGridBlends_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridBlends.SelectionChanged
        blends.Tables("blend_detail").Rows.Clear()
        If DataGridBlends.SelectedRows.Count = 0 Then Exit Sub
        LoadDetail(DataGridBlends.SelectedRows(0).Cells("bd_account").Value, DataGridBlends.SelectedRows(0).Cells("bd_order").Value)
    End Sub

End Class
