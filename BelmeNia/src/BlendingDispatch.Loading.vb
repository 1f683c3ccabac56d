' Loads blend orders and their line items from the order database into the form's blends data set
' and its summary text boxes. LoadBlends rebuilds the blend_dispatch table from order headers.
' Each header is outer-joined to its dispatch record, then kept or dropped by the blend-type combo
' and a status code. LoadDetail adds one order's item lines to blend_detail, then fills the total
' price, credit limit and account balance boxes. Both open their own oConn, dispose it in Finally
' and report failures through ShowEx.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Windows

Partial Public Class BlendingDispatch
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

    ''' <summary>
    ''' Empties blend_dispatch before reading, so each call replaces the whole list rather than
    ''' adding to it. created picks the oldest order date to include, and status picks which
    ''' dispatch state is kept.
    ''' </summary>
    Private Sub LoadBlends(created As Integer, status As Integer, type As Integer)

        Dim oLocalConn As New oConn
        Dim command As New OleDbCommand
        Dim reader As OleDbDataReader
        Dim r As DataRow
        ' Holds the cutoff as a yyyyMMdd integer, so year Y, month M, day D becomes
        ' Y*10000+M*100+D and a plain numeric >= against MHORDT compares dates in calendar order.
        Dim created_date As Integer

        Dim formadapter As New dataTableAdapters.formula_masterTableAdapter
        Dim show As Boolean

        Try

            oLocalConn.Open()
            blends.Tables("blend_dispatch").Rows.Clear()

            ' 0 is today, 1 is seven days back, 2 is thirty days, 3 is three months, 4 is six
            ' months and 5 is a year. For 6, and for any value outside 0 to 6, created_date stays
            ' 0, so MHORDT >= 0 lets every non-negative date through.
            Select Case created
                Case 0
                    created_date = CType(Date.Now().ToString("yyyyMMdd"), Integer)
                Case 1
                    created_date = CType(Date.Now().AddDays(-7).ToString("yyyyMMdd"), Integer)
                Case 2
                    created_date = CType(Date.Now().AddDays(-30).ToString("yyyyMMdd"), Integer)
                Case 3
                    created_date = CType(Date.Now().AddMonths(-3).ToString("yyyyMMdd"), Integer)
                Case 4
                    created_date = CType(Date.Now().AddMonths(-6).ToString("yyyyMMdd"), Integer)
                Case 5
                    created_date = CType(Date.Now().AddYears(-1).ToString("yyyyMMdd"), Integer)
                Case 6
                    created_date = 0
            End Select

            command = New OleDbCommand
            command.Connection = oLocalConn.Connection
            ' The LEFT OUTER JOIN keeps headers that have no U6BLDSP row, with their BD columns
            ' null. When choose is set, BDSLOC = ? drops those rows, because a null never equals
            ' the parameter.
            If choose Then
                command.CommandText = "SELECT MHCNO, MHORDR, MHCOMM, MHORDT, MHLC, " & _
                    "MHFMCD, MHFDNO, MHACRE, MHN, MHP, MHK, MHFORM, MHLBS, MHCROP, MHWIND, " & _
                    "BDSCHD, BDSLOC, BDSEQ, BDSTAT, BDOPR, BDMACH, BDBLNK, " & _
                    "FHDESC, CSLKNM, CSCRLM, MH#BTCH, MHBLNK " & _
                    "FROM U6FRMXH LEFT OUTER JOIN U6BLDSP ON (MHCNO=BDCNO AND MHORDR=BDORDR), " & _
                    "U6FORMH, U4CSTMR " & _
                    "WHERE MHCNO = CSCNO AND MHFORM = FHFORM AND MHCONC NOT LIKE '%PULLED%' AND MHORDT >= ? AND BDSLOC = ? " & _
                    "ORDER BY BDSEQ"
                ' OleDb binds ? markers by position, not by name, so these Add calls must stay in
                ' the same order as the markers in the text.
                command.Parameters.Add("MHORDT", OleDbType.BigInt).Value = created_date
                command.Parameters.Add("BDLOC", OleDbType.BigInt).Value = iLoc
            Else
                command.CommandText = "SELECT MHCNO, MHORDR, MHCOMM, MHORDT, MHLC, " & _
                    "MHFMCD, MHFDNO, MHACRE, MHN, MHP, MHK, MHFORM, MHLBS, MHCROP, MHWIND, " & _
                    "BDSCHD, BDSLOC, BDSEQ, BDSTAT, BDOPR, BDMACH, BDBLNK, " & _
                    "FHDESC, CSLKNM, CSCRLM, MH#BTCH, MHBLNK " & _
                    "FROM U6FRMXH LEFT OUTER JOIN U6BLDSP ON (MHCNO=BDCNO AND MHORDR=BDORDR), " & _
                    "U6FORMH, U4CSTMR " & _
                    "WHERE MHCNO = CSCNO AND MHFORM = FHFORM AND MHCONC NOT LIKE '%PULLED%' AND MHORDT >= ? " & _
                    "ORDER BY BDSEQ"
                command.Parameters.Add("MHORDT", OleDbType.BigInt).Value = created_date
            End If
            command.Prepare()
            reader = command.ExecuteReader
            While reader.Read
                r = blends.Tables("blend_dispatch").NewRow
                r.Item("bd_account") = reader.Item("MHCNO")
                r.Item("bd_order") = reader.Item("MHORDR")

                ' The MHWIND value, when present, is put in front of the customer name, giving a
                ' name such as "X - name" instead of "name".
                If reader.Item("MHWIND") <> "" Then
                    r.Item("bd_name") = reader.Item("MHWIND") & " - " & reader.Item("CSLKNM")
                Else
                    r.Item("bd_name") = reader.Item("CSLKNM")
                End If
                r.Item("bd_farm") = reader.Item("MHFMCD")
                r.Item("bd_field") = reader.Item("MHFDNO")
                r.Item("bd_acre") = reader.Item("MHACRE")
                r.Item("bd_N") = reader.Item("MHN")
                r.Item("bd_P") = reader.Item("MHP")
                r.Item("bd_K") = reader.Item("MHK")
                r.Item("bd_form") = reader.Item("MHFORM")
                ' If the formula lookup throws, the error is ignored and bd_liquid keeps whatever
                ' the new row already held. The type filter below then reads that value.
                If r.Item("bd_form") <> Nothing Then
                    Try
                        r.Item("bd_liquid") = formadapter.LiquidOrDry(r.Item("bd_form"))
                    Catch ex As Exception

                    End Try

                End If
                r.Item("bd_desc") = reader.Item("FHDESC")
                r.Item("bd_lbs") = reader.Item("MHLBS")
                r.Item("bd_crop") = reader.Item("MHCROP")
                r.Item("bd_date") = DecodeDate(reader.Item("MHORDT"))
                r.Item("bd_changed") = False
                r.Item("bd_origin") = reader.Item("MHLC")
                r.Item("bd_comment") = reader.Item("MHCOMM")

                ' Each BD column is null when the order has no dispatch record, so it is copied
                ' only when present and the row's own value stays otherwise.
                If Not IsDBNull(reader.Item("BDSCHD")) Then
                    r.Item("bd_scheduled") = DecodeDate(reader.Item("BDSCHD"))
                End If
                If Not IsDBNull(reader.Item("BDSLOC")) Then
                    r.Item("bd_loc") = reader.Item("BDSLOC")
                End If
                If Not IsDBNull(reader.Item("BDSEQ")) Then
                    r.Item("bd_seq") = reader.Item("BDSEQ")
                End If
                If Not IsDBNull(reader.Item("BDSTAT")) Then
                    r.Item("bd_status") = reader.Item("BDSTAT")
                End If
                If Not IsDBNull(reader.Item("BDOPR")) Then
                    r.Item("bd_operator") = reader.Item("BDOPR")
                End If
                If Not IsDBNull(reader.Item("BDMACH")) Then
                    r.Item("bd_machine") = reader.Item("BDMACH")
                End If
                If Not IsDBNull(reader.Item("BDBLNK")) Then
                    r.Item("bd_tender") = reader.Item("BDBLNK")
                End If
                ' A null batch count is treated as one batch.
                If Not IsDBNull(reader.Item("MH#BTCH")) Then
                    r.Item("bd_batches") = reader.Item("MH#BTCH")
                Else
                    r.Item("bd_batches") = 1
                End If
                ' These are set to blank and zero here. LoadDetail shows the real credit limit and
                ' balance in text boxes, not in this row.
                r.Item("bd_cod") = ""
                r.Item("bd_balance") = 0
                r.Item("bd_limit") = 0

                ' Padding to 50 characters keeps Substring(39, 10) from throwing on short values.
                ' For example, a 20-character MHBLNK yields ten spaces for bd_grid.
                Dim blend As String = reader.Item("MHBLNK")
                blend = blend.PadRight(50, " "c)
                r.Item("bd_grid") = blend.Substring(39, 10)

                If reader.Item("MHFMCD") <> Nothing Then
                    ' Finds the farm by its composite key of farm code and account number. With no
                    ' match, the county, township and section columns are left unset.
                    Dim farm As data.farm_masterRow = data.farm_master.Rows.Find(New Object() {reader.Item("MHFMCD"), reader.Item("MHCNO")})
                    If Not farm Is Nothing Then
                        r.Item("bd_county") = farm.fm_county
                        r.Item("bd_township") = farm.fm_township
                        r.Item("bd_section") = farm.fm_section
                    End If
                End If

                ' bd_liquid is 0 for dry and any other value for liquid, as the blend screen reads
                ' the formula. ComboBlendType index 0 shows both types, 1 shows only dry and 2
                ' shows only liquid.
                Select Case r.Item("bd_liquid")
                    Case 0
                        ' 0 = all, 1 = dry
                        show = ComboBlendType.SelectedIndex = 0 Or ComboBlendType.SelectedIndex = 1
                    Case Else
                        ' 0 = all, 2 = liquid
                        show = ComboBlendType.SelectedIndex = 0 Or ComboBlendType.SelectedIndex = 2
                End Select

                ' A row that fails the type filter or the status case is built but never added, so
                ' it is simply discarded. A status outside 0 to 3 adds nothing.
                If show Then
                    Select Case status
                        Case 0
                            ' Keeps rows whose location and status are both 0, which includes
                            ' orders whose dispatch columns stayed at zero.
                            If r.Item("bd_loc") = 0 And r.Item("bd_status") = 0 Then
                                blends.Tables("blend_dispatch").Rows.Add(r)
                            End If
                        Case 1
                            ' show anything that is complete
                            If r.Item("bd_status") = 2 Then
                                blends.Tables("blend_dispatch").Rows.Add(r)
                            End If
                        Case 2
                            ' show anything on-site or in-progress but hasn't been marked complete
                            If r.Item("bd_loc") <> 0 And r.Item("bd_status") = 0 Then
                                blends.Tables("blend_dispatch").Rows.Add(r)
                            End If
                        Case 3
                            ' show everything still in-progress at fertilizer
                            If r.Item("bd_status") = 1 Then
                                blends.Tables("blend_dispatch").Rows.Add(r)
                            End If
                    End Select
                End If

            End While
            reader.Close()
            oLocalConn.Close()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            command.Dispose()
            oLocalConn.Dispose()
            ' This runs in Finally, so the timestamp changes even when the load failed.
            LabelUpdated.Text = String.Format("Last Updated: {0}", Date.Now.ToString("HH:mm:ss"))
        End Try
    End Sub

    ''' <summary>
    ''' Reads the item lines for one account and order. U4ITMBL is matched on the order's MHLC, so
    ''' the unit of measure comes from the item's record for that location. The amounts are summed
    ''' into a total price.
    ''' </summary>
    Private Sub LoadDetail(acct As Long, order As Integer)

        Dim oLocalConn As New oConn
        Dim command As New OleDbCommand
        Dim reader, reader_account As OleDbDataReader
        Dim sum As Double

        Try
            oLocalConn.Open()

            ' Replaces the New command from the declaration, so only this object and the next one
            ' are ever given SQL.
            command = New OleDbCommand
            command.Connection = oLocalConn.Connection
            command.CommandText = "SELECT MDCNO, MDORDR, MDSEQ, MDITM, IMDESC, MDQTY, MDUNIT, MDAMT, MDRCDE, IBUM " & _
                "FROM U6FRMXD, U4ITMMR, U4ITMBL, U6FRMXH " & _
                "WHERE MDITM = IMPROD AND MDITM = IBPROD AND MDCNO = MHCNO AND MDORDR = MHORDR AND MHLC = IBLC AND MDCNO = ? AND MDORDR = ? " & _
                "ORDER BY MDSEQ"
            command.Parameters.Add("MDCNO", OleDbType.BigInt).Value = acct
            command.Parameters.Add("MDORDR", OleDbType.BigInt).Value = order
            command.Prepare()
            reader = command.ExecuteReader
            While reader.Read
                Dim r As DataRow = blends.Tables("blend_detail").NewRow
                Dim uc As New UnitConversion
                r.Item("bd_seq") = reader.Item("MDSEQ")
                r.Item("bd_item") = reader.Item("MDITM")
                r.Item("bd_desc") = reader.Item("IMDESC")
                ' Only code "F" differs from the rest: its quantity is shown in LBS. Every other
                ' code, including A and C, takes the item's IBUM unit.
                Select Case reader.Item("MDRCDE")
                    Case "F"
                        r.Item("bd_qty") = reader.Item("MDQTY")
                        r.Item("bd_uom") = "LBS"
                    Case "A"
                        r.Item("bd_qty") = reader.Item("MDQTY")
                        r.Item("bd_uom") = reader.Item("IBUM")
                    Case "C"
                        r.Item("bd_qty") = reader.Item("MDQTY")
                        r.Item("bd_uom") = reader.Item("IBUM")
                    Case Else
                        r.Item("bd_qty") = reader.Item("MDQTY")
                        r.Item("bd_uom") = reader.Item("IBUM")
                End Select
                r.Item("bd_amt") = reader.Item("MDAMT")
                ' Amounts are summed before the zero-quantity check. A line with quantity 0 and
                ' amount 5 adds 5 to the total but gets no grid row.
                sum += r.Item("bd_amt")
                If r.Item("bd_qty") <> 0 Then
                    blends.Tables("blend_detail").Rows.Add(r)
                End If
            End While
            reader.Close()
            ' FormatNumber with 2 rounds the total to two decimal places, and the result is
            ' prefixed with "$ ".
            TextTotalPrice.Text = String.Format("$ {0}", FormatNumber(sum, 2))

            ' A fresh command is used for the account query because the first one already has its
            ' own parameters bound. The first reader is closed before this one opens on the same
            ' connection.
            command = New OleDbCommand
            command.Connection = oLocalConn.Connection
            ' Grouping by the two customer columns sums every aging balance for the account into
            ' one row. The inner join returns nothing for an account with no U4PCAGE rows.
            command.CommandText = "SELECT CSCOD, CSCRLM, SUM(UTNBAL) AS UTNBAL FROM U4CSTMR, U4PCAGE WHERE CSCNO = UTCNO AND CSCNO = ? GROUP BY CSCOD, CSCRLM"
            command.Parameters.Add("CSCNO", OleDbType.BigInt).Value = acct
            command.Prepare()
            reader_account = command.ExecuteReader
            ' With no row returned, both boxes show 0.00. Otherwise only the first grouped row is
            ' read.
            If reader_account.HasRows Then
                reader_account.Read()
                TextCreditLimit.Text = String.Format("$ {0}", FormatNumber(reader_account.Item("CSCRLM"), 2))
                TextAccountBalance.Text = String.Format("$ {0}", FormatNumber(reader_account.Item("UTNBAL"), 2))
            Else
                TextCreditLimit.Text = String.Format("$ {0}", FormatNumber(0, 2))
                TextAccountBalance.Text = String.Format("$ {0}", FormatNumber(0, 2))
            End If
            reader_account.Close()
            oLocalConn.Close()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' This disposes the command object held last, which is the account query when the
            ' method gets that far.
            command.Dispose()
            oLocalConn.Dispose()
        End Try


    End Sub

    Private Sub DataGridBlends_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridBlends.CellContentClick

    End Sub

End Class
