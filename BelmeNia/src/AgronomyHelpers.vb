Imports System.Data.OleDb
Imports System.IO
Imports System.Net

''' <summary>
''' The agronomy transfers: saved blends go up to the iSeries, the blenders' reports of what they
''' blended come in, and a blend order can be sent to AgLogic. Also keeps the next blend number.
''' </summary>
Public Module AgronomyHelpers

    Private ReadOnly uploading As New Object

    ''' <summary>
    ''' Sends every blend saved or changed on this computer (bm_modified = 1) to the iSeries orders
    ''' U6FRMXH, U6FRMXD and U6FRMXCMT, in place of the order there, and marks it sent. Runs on its
    ''' own thread, one upload at a time; a failure is logged and the blend stays to send again.
    ''' </summary>
    Public Sub UploadAgronomy()
        SyncLock uploading
            Dim ba As New dataTableAdapters.blend_masterTableAdapter
            Dim bd As New dataTableAdapters.blend_detailTableAdapter
            Dim m As New data.blend_masterDataTable
            Dim d As New data.blend_detailDataTable
            Dim c_Conn As New oConn
            Dim uc As New UnitConversion
            Try
                ba.Fill(m)
                Dim modified() As DataRow = m.Select("bm_modified = 1")
                If modified.Length = 0 Then Exit Sub
                c_Conn.Open()
                For Each mr As data.blend_masterRow In modified
                    bd.Fill_Blend_Account(d, mr.bm_bid, mr.bm_account)
                    For Each statement In {"DELETE FROM U6FRMXD WHERE MDCNO = ? AND MDORDR = ?", "DELETE FROM U6FRMXCMT WHERE CMCNO = ? AND CMORDR = ?",
                                     "DELETE FROM U6FRMXH WHERE MHCNO = ? AND MHORDR = ?"}
                        Execute(c_Conn, statement, mr.bm_account, mr.bm_bid)
                    Next
                    Execute(c_Conn, "INSERT INTO U6FRMXH (MHCNO, MHORDR, MHORDT, MHLC, MHFORM, MHCOMM, MHCONC, MHFMCD, MHFDNO, MHCROP, MHACRE, MHN, MHP, MHK, MHLBS, MH#BTCH, MHWIND, MHBLNK) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                            mr.bm_account, mr.bm_bid, CLng(mr.bm_orderdate.ToString("yyyyMMdd")), mr.bm_loc, CStr(mr.bm_formula), mr.bm_comments,
                            If(mr.bm_pulled = 1, "PULLED", ""), mr.bm_farm, mr.bm_field, mr.bm_crop, mr.bm_acres, mr.bm_N, mr.bm_P, mr.bm_K,
                            mr.bm_qty, mr.bm_batches, mr.bm_pickno, Space(39) & mr.bm_grid)
                    Execute(c_Conn, "INSERT INTO U6FRMXCMT (CMCNO, CMORDR, CMBCMT, CMACMT, CMSCMT, CMGCMT) VALUES (?, ?, ?, ?, ?, ?)",
                            mr.bm_account, mr.bm_bid, mr.bm_comment1, mr.bm_comment2, mr.bm_comment3, mr.bm_comment4)
                    For Each rd As data.blend_detailRow In d.Rows
                        ' Fertilizer goes in pounds, everything else in the unit it is sold in.
                        Dim qty As Double = If(rd.bd_code = "F" Or rd.bd_code = "R", rd.bd_qty, uc.Convert(rd.bd_ua, rd.bd_us, rd.bd_qty))
                        Execute(c_Conn, "INSERT INTO U6FRMXD (MDCNO, MDORDR, MDSEQ, MDITM, MDQTY, MDUNIT, MDAMT, MDRCDE) VALUES (?, ?, ?, ?, ?, ?, ?, ?)",
                                mr.bm_account, mr.bm_bid, rd.bd_seq, rd.bd_item, qty, rd.bd_us, rd.bd_amount, rd.bd_code)
                    Next
                    mr.bm_modified = 0
                    ba.Update(m)
                Next
                c_Conn.Close()
            Catch ex As Exception
                ShowEx(ex, True, "UploadAgronomy")
            Finally
                ba.Dispose()
                bd.Dispose()
                m.Dispose()
                d.Dispose()
                c_Conn.Dispose()
            End Try
        End SyncLock
    End Sub

    Private Sub Execute(ByVal c_Conn As oConn, ByVal statement As String, ByVal ParamArray values() As Object)
        Using cmd As New OleDbCommand(statement, c_Conn.Connection)
            For Each v In values
                cmd.Parameters.AddWithValue("?", If(v, ""))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Reads what the Kahler blender reports it blended, from the import file in its interface
    ''' folder.
    ''' </summary>
    Public Sub ImportKahler()
        If My.Settings.KahlerFolder <> Nothing And My.Settings.KahlerICF <> Nothing Then
            ImportBlended(Path.Combine(My.Settings.KahlerFolder, My.Settings.KahlerICF))
        End If
    End Sub

    ''' <summary>
    ''' Reads what the Murray blenders report they blended, from every file in the dry and liquid
    ''' interface folders.
    ''' </summary>
    Public Sub ImportMurray()
        For Each folder In {My.Settings.MurrayFolder, My.Settings.MurrayFolderLiquid}
            If folder <> Nothing AndAlso Directory.Exists(folder) Then
                For Each f In Directory.GetFiles(folder)
                    ImportBlended(f)
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' A blender's report holds one line per product blended: order, account, item and the
    ''' pounds blended, separated by commas. Each blend it names that is on this computer takes
    ''' those amounts, is marked filled, and goes up with the next upload. The report is then
    ''' removed, so it is read once.
    ''' </summary>
    Private Sub ImportBlended(ByVal file As String)
        If Not IO.File.Exists(file) Then Exit Sub
        Dim ba As New dataTableAdapters.blend_masterTableAdapter
        Dim bd As New dataTableAdapters.blend_detailTableAdapter
        Dim m As New data.blend_masterDataTable
        Dim d As New data.blend_detailDataTable
        Try
            For Each line In IO.File.ReadAllLines(file)
                Dim f() As String = line.Split(","c)
                If f.Length < 4 OrElse Not IsNumeric(f(0)) OrElse Not IsNumeric(f(1)) OrElse Not IsNumeric(f(3)) Then Continue For
                ba.Fill_Blend_Account(m, CInt(f(0)), CInt(f(1)))
                If m.Rows.Count = 0 Then Continue For
                bd.Fill_Blend_Account(d, CInt(f(0)), CInt(f(1)))
                For Each rd As data.blend_detailRow In d.Rows
                    If rd.bd_item.Trim = f(2).Trim Then rd.bd_qty = CDbl(f(3))
                Next
                bd.Update(d)
                m(0).bm_filled = 1
                m(0).bm_modified = 1
                m(0).bm_updated = Date.Now
                ba.Update(m)
            Next
            IO.File.Delete(file)
        Catch ex As Exception
            ShowEx(ex, True, "ImportBlended")
        Finally
            ba.Dispose()
            bd.Dispose()
            m.Dispose()
            d.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Moves the next blend number past bid. Past BlendMax it starts again at BlendMin.
    ''' </summary>
    Public Sub UpdateNextBlend(ByVal bid As Long)
        Dim nxt As Long = bid + 1
        If IsNumeric(My.Settings.BlendMax) AndAlso IsNumeric(My.Settings.BlendMin) AndAlso nxt > CLng(My.Settings.BlendMax) Then
            nxt = CLng(My.Settings.BlendMin)
        End If
        My.Settings.BlendNext = CStr(nxt)
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Sends one blend order, its header and lines as XML, to the AgLogic address for the AgLogic
    ''' location, with the AgLogic user name and password.
    ''' </summary>
    Public Sub ExportAgLogic(ByVal blend As Long, ByVal acct As Long)
        Dim order As New DataSet("order")
        Dim m As New data.blend_masterDataTable
        Dim d As New data.blend_detailDataTable
        Try
            Using ba As New dataTableAdapters.blend_masterTableAdapter, bd As New dataTableAdapters.blend_detailTableAdapter
                ba.Fill_Blend_Account(m, blend, acct)
                bd.Fill_Blend_Account(d, blend, acct)
            End Using
            order.Tables.Add(m)
            order.Tables.Add(d)
            Using web As New WebClient, xml As New StringWriter
                order.WriteXml(xml)
                web.Credentials = New NetworkCredential(My.Settings.AgLogicUsername, My.Settings.AgLogicPassword)
                web.Headers(HttpRequestHeader.ContentType) = "text/xml"
                web.UploadString(String.Format("{0}?location={1}", My.Settings.AgLogicBaseURL, My.Settings.AgLogicLocation), xml.ToString)
            End Using
        Catch ex As Exception
            ShowEx(ex, False, "AgLogic")
        Finally
            order.Dispose()
        End Try
    End Sub

End Module
