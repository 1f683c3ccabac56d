' Turns up to twelve nutrient requirement values into per-product quantities for a fertilizer
' blend on this form. CalculateBlend writes the requirements into the rows of f and works out the
' form-level acres. It then rebuilds the blend_detail table from the formula items and hands off
' to CalcPPA or CalcUGA depending on the blend mode. After that it runs a fixed chain of total,
' batch, adjustment, analysis and price recalculations. CalcUGA pairs each formula item with a
' requirement row for the same item and derives a per-acre rate from the product's nutrient
' fraction. It passes what that rate supplies to ReduceNeed and writes the resulting quantity into
' the matching blend_detail rows, so f and blend_detail must be populated before it runs.
Partial Public Class FertilizerBlending
    Inherits Form

    ''' <summary>
    ''' Works out a rate v for each formula item that has a non-zero need and passes every nutrient
    ''' the product carries to ReduceNeed, scaled by v. It then sets that item's blend quantities
    ''' from v, the acres and the pounds per acre.
    ''' </summary>
    Private Sub CalcUGA(ByVal acres As Double)
        Try
            ' Reloads formula_detail for the formula selected in ComboFormula, so the outer loop
            ' below walks that formula's items.
            Formula_detailTableAdapter.Fill_Formula_seqM(Data.formula_detail, CInt(ComboFormula.SelectedValue))
            Dim item_row As data.item_sourceRow
            Dim need_type, d_type As String, v, v2, actual As Double, b As Boolean
            ' Falls back to 100 when the pounds-per-acre box is disabled or holds non-numeric
            ' text.
            Dim lbs_per_ACRE As Double = 100
            ' The numeric text converts implicitly to Double; IsNumeric guards that conversion,
            ' and both conditions are checked because And does not short-circuit.
            If IsNumeric(TextPoundsPerAcre.Text) And TextPoundsPerAcre.Enabled Then lbs_per_ACRE = TextPoundsPerAcre.Text
            ' Compares every formula item with every row of f, so the number of inner passes is
            ' the product of the two row counts.
            For Each fd As DataRow In Data.formula_detail.Rows
                For Each cd As DataRow In f.Rows
                    ' v is reset for each requirement row, so a matched item whose type fits none
                    ' of the branches below ends up with a zero quantity.
                    b = False : v = 0
                    ' Only a requirement row for the same item with a non-zero need triggers the
                    ' calculation; rows with zero need leave their blend quantities unchanged
                    ' here.
                    If (fd.Item("fd_item") = cd.Item("item")) And (cd.Item("need") <> 0) Then
                        ' Looks the product up by primary key; when no source row exists the
                        ' lookup gives Nothing and the item is skipped entirely.
                        item_row = DirectCast(Data.item_source.Rows.Find(cd.Item("item")), data.item_sourceRow)
                        need_type = cd.Item("type")
                        ' Collapses any type that starts with B, S or Z to a short code so it can
                        ' be compared with the product's secondary type codes; every other type
                        ' keeps its full text.
                        Select Case need_type.Substring(0, 1)
                            Case "B"
                                need_type = "B"
                            Case "S"
                                need_type = "S"
                            Case "Z"
                                need_type = "ZN"
                        End Select
                        If Not item_row Is Nothing Then
                            ' v is the product rate that meets the N need: need 50 with is_N 0.46
                            ' gives v of about 108.7, and is_N * v hands back exactly 50. Each
                            ' filled secondary type is then reduced by its own fraction times the
                            ' same v.
                            If need_type.StartsWith("N") Then
                                v = cd.Item("need") / item_row.is_N
                                ReduceNeed("N", item_row.is_N * v)
                                b = True
                                ' A secondary fraction of 0.1 with v = 108.7 passes about 10.87 to
                                ' ReduceNeed for that type. Blank type slots are skipped.
                                If item_row.is_ttype1 <> vbNullString Then ReduceNeed(item_row.is_ttype1, item_row.is_tperc1 * v)
                                If item_row.is_ttype2 <> vbNullString Then ReduceNeed(item_row.is_ttype2, item_row.is_tperc2 * v)
                                If item_row.is_ttype3 <> vbNullString Then ReduceNeed(item_row.is_ttype3, item_row.is_tperc3 * v)
                                If item_row.is_ttype4 <> vbNullString Then ReduceNeed(item_row.is_ttype4, item_row.is_tperc4 * v)
                                If item_row.is_ttype5 <> vbNullString Then ReduceNeed(item_row.is_ttype5, item_row.is_tperc5 * v)
                                If item_row.is_ttype6 <> vbNullString Then ReduceNeed(item_row.is_ttype6, item_row.is_tperc6 * v)
                                If item_row.is_ttype7 <> vbNullString Then ReduceNeed(item_row.is_ttype7, item_row.is_tperc7 * v)
                                If item_row.is_ttype8 <> vbNullString Then ReduceNeed(item_row.is_ttype8, item_row.is_tperc8 * v)
                            End If
                            ' Same calculation as the N branch, using the phosphorus fraction is_P
                            ' to derive v.
                            If need_type.StartsWith("P") Then
                                v = cd.Item("need") / item_row.is_P
                                ReduceNeed("P", item_row.is_P * v)
                                b = True
                                If item_row.is_ttype1 <> vbNullString Then ReduceNeed(item_row.is_ttype1, item_row.is_tperc1 * v)
                                If item_row.is_ttype2 <> vbNullString Then ReduceNeed(item_row.is_ttype2, item_row.is_tperc2 * v)
                                If item_row.is_ttype3 <> vbNullString Then ReduceNeed(item_row.is_ttype3, item_row.is_tperc3 * v)
                                If item_row.is_ttype4 <> vbNullString Then ReduceNeed(item_row.is_ttype4, item_row.is_tperc4 * v)
                                If item_row.is_ttype5 <> vbNullString Then ReduceNeed(item_row.is_ttype5, item_row.is_tperc5 * v)
                                If item_row.is_ttype6 <> vbNullString Then ReduceNeed(item_row.is_ttype6, item_row.is_tperc6 * v)
                                If item_row.is_ttype7 <> vbNullString Then ReduceNeed(item_row.is_ttype7, item_row.is_tperc7 * v)
                                If item_row.is_ttype8 <> vbNullString Then ReduceNeed(item_row.is_ttype8, item_row.is_tperc8 * v)
                            End If
                            ' Same calculation again, using the potassium fraction is_K to derive
                            ' v.
                            If need_type.StartsWith("K") Then
                                v = cd.Item("need") / item_row.is_K
                                ReduceNeed("K", item_row.is_K * v)
                                b = True
                                If item_row.is_ttype1 <> vbNullString Then ReduceNeed(item_row.is_ttype1, item_row.is_tperc1 * v)
                                If item_row.is_ttype2 <> vbNullString Then ReduceNeed(item_row.is_ttype2, item_row.is_tperc2 * v)
                                If item_row.is_ttype3 <> vbNullString Then ReduceNeed(item_row.is_ttype3, item_row.is_tperc3 * v)
                                If item_row.is_ttype4 <> vbNullString Then ReduceNeed(item_row.is_ttype4, item_row.is_tperc4 * v)
                                If item_row.is_ttype5 <> vbNullString Then ReduceNeed(item_row.is_ttype5, item_row.is_tperc5 * v)
                                If item_row.is_ttype6 <> vbNullString Then ReduceNeed(item_row.is_ttype6, item_row.is_tperc6 * v)
                                If item_row.is_ttype7 <> vbNullString Then ReduceNeed(item_row.is_ttype7, item_row.is_tperc7 * v)
                                If item_row.is_ttype8 <> vbNullString Then ReduceNeed(item_row.is_ttype8, item_row.is_tperc8 * v)
                            End If
                            ' Reached only when the type is not N, P or K. The need type is
                            ' matched against the eight secondary type codes, and a match derives
                            ' v from that slot's fraction. Every matching slot is processed, so a
                            ' type listed twice causes repeated reductions, and the last match
                            ' sets the v used below.
                            If Not b Then
                                ' Need 4 with is_tperc1 0.08 gives v = 50. Slot 1 is then reduced
                                ' by 4 and every other filled slot by its fraction times 50.
                                If need_type = item_row.is_ttype1 Then
                                    v = cd.Item("need") / item_row.is_tperc1
                                    ReduceNeed(item_row.is_ttype1, item_row.is_tperc1 * v)
                                    If item_row.is_ttype2 <> vbNullString Then ReduceNeed(item_row.is_ttype2, item_row.is_tperc2 * v)
                                    If item_row.is_ttype3 <> vbNullString Then ReduceNeed(item_row.is_ttype3, item_row.is_tperc3 * v)
                                    If item_row.is_ttype4 <> vbNullString Then ReduceNeed(item_row.is_ttype4, item_row.is_tperc4 * v)
                                    If item_row.is_ttype5 <> vbNullString Then ReduceNeed(item_row.is_ttype5, item_row.is_tperc5 * v)
                                    If item_row.is_ttype6 <> vbNullString Then ReduceNeed(item_row.is_ttype6, item_row.is_tperc6 * v)
                                    If item_row.is_ttype7 <> vbNullString Then ReduceNeed(item_row.is_ttype7, item_row.is_tperc7 * v)
                                    If item_row.is_ttype8 <> vbNullString Then ReduceNeed(item_row.is_ttype8, item_row.is_tperc8 * v)
                                End If
                                If need_type = item_row.is_ttype2 Then
                                    v = cd.Item("need") / item_row.is_tperc2
                                    ReduceNeed(item_row.is_ttype2, item_row.is_tperc2 * v)
                                    If item_row.is_ttype1 <> vbNullString Then ReduceNeed(item_row.is_ttype1, item_row.is_tperc1 * v)
                                    If item_row.is_ttype3 <> vbNullString Then ReduceNeed(item_row.is_ttype3, item_row.is_tperc3 * v)
                                    If item_row.is_ttype4 <> vbNullString Then ReduceNeed(item_row.is_ttype4, item_row.is_tperc4 * v)
                                    If item_row.is_ttype5 <> vbNullString Then ReduceNeed(item_row.is_ttype5, item_row.is_tperc5 * v)
                                    If item_row.is_ttype6 <> vbNullString Then ReduceNeed(item_row.is_ttype6, item_row.is_tperc6 * v)
                                    If item_row.is_ttype7 <> vbNullString Then ReduceNeed(item_row.is_ttype7, item_row.is_tperc7 * v)
                                    If item_row.is_ttype8 <> vbNullString Then ReduceNeed(item_row.is_ttype8, item_row.is_tperc8 * v)
                                End If
                                If need_type = item_row.is_ttype3 Then
                                    v = cd.Item("need") / item_row.is_tperc3
                                    ReduceNeed(item_row.is_ttype3, item_row.is_tperc3 * v)
                                    If item_row.is_ttype1 <> vbNullString Then ReduceNeed(item_row.is_ttype1, item_row.is_tperc1 * v)
                                    If item_row.is_ttype2 <> vbNullString Then ReduceNeed(item_row.is_ttype2, item_row.is_tperc2 * v)
                                    If item_row.is_ttype4 <> vbNullString Then ReduceNeed(item_row.is_ttype4, item_row.is_tperc4 * v)
                                    If item_row.is_ttype5 <> vbNullString Then ReduceNeed(item_row.is_ttype5, item_row.is_tperc5 * v)
                                    If item_row.is_ttype6 <> vbNullString Then ReduceNeed(item_row.is_ttype6, item_row.is_tperc6 * v)
                                    If item_row.is_ttype7 <> vbNullString Then ReduceNeed(item_row.is_ttype7, item_row.is_tperc7 * v)
                                    If item_row.is_ttype8 <> vbNullString Then ReduceNeed(item_row.is_ttype8, item_row.is_tperc8 * v)
                                End If
                                If need_type = item_row.is_ttype4 Then
                                    v = cd.Item("need") / item_row.is_tperc4
                                    ReduceNeed(item_row.is_ttype4, item_row.is_tperc4 * v)
                                    If item_row.is_ttype1 <> vbNullString Then ReduceNeed(item_row.is_ttype1, item_row.is_tperc1 * v)
                                    If item_row.is_ttype2 <> vbNullString Then ReduceNeed(item_row.is_ttype2, item_row.is_tperc2 * v)
                                    If item_row.is_ttype3 <> vbNullString Then ReduceNeed(item_row.is_ttype3, item_row.is_tperc3 * v)
                                    If item_row.is_ttype5 <> vbNullString Then ReduceNeed(item_row.is_ttype5, item_row.is_tperc5 * v)
                                    If item_row.is_ttype6 <> vbNullString Then ReduceNeed(item_row.is_ttype6, item_row.is_tperc6 * v)
                                    If item_row.is_ttype7 <> vbNullString Then ReduceNeed(item_row.is_ttype7, item_row.is_tperc7 * v)
                                    If item_row.is_ttype8 <> vbNullString Then ReduceNeed(item_row.is_ttype8, item_row.is_tperc8 * v)
                                End If
                                If need_type = item_row.is_ttype5 Then
                                    v = cd.Item("need") / item_row.is_tperc5
                                    ReduceNeed(item_row.is_ttype5, item_row.is_tperc5 * v)
                                    If item_row.is_ttype1 <> vbNullString Then ReduceNeed(item_row.is_ttype1, item_row.is_tperc1 * v)
                                    If item_row.is_ttype2 <> vbNullString Then ReduceNeed(item_row.is_ttype2, item_row.is_tperc2 * v)
                                    If item_row.is_ttype3 <> vbNullString Then ReduceNeed(item_row.is_ttype3, item_row.is_tperc3 * v)
                                    If item_row.is_ttype4 <> vbNullString Then ReduceNeed(item_row.is_ttype4, item_row.is_tperc4 * v)
                                    If item_row.is_ttype6 <> vbNullString Then ReduceNeed(item_row.is_ttype6, item_row.is_tperc6 * v)
                                    If item_row.is_ttype7 <> vbNullString Then ReduceNeed(item_row.is_ttype7, item_row.is_tperc7 * v)
                                    If item_row.is_ttype8 <> vbNullString Then ReduceNeed(item_row.is_ttype8, item_row.is_tperc8 * v)
                                End If
                                If need_type = item_row.is_ttype6 Then
                                    v = cd.Item("need") / item_row.is_tperc6
                                    ReduceNeed(item_row.is_ttype6, item_row.is_tperc6 * v)
                                    If item_row.is_ttype1 <> vbNullString Then ReduceNeed(item_row.is_ttype1, item_row.is_tperc1 * v)
                                    If item_row.is_ttype2 <> vbNullString Then ReduceNeed(item_row.is_ttype2, item_row.is_tperc2 * v)
                                    If item_row.is_ttype3 <> vbNullString Then ReduceNeed(item_row.is_ttype3, item_row.is_tperc3 * v)
                                    If item_row.is_ttype4 <> vbNullString Then ReduceNeed(item_row.is_ttype4, item_row.is_tperc4 * v)
                                    If item_row.is_ttype5 <> vbNullString Then ReduceNeed(item_row.is_ttype5, item_row.is_tperc5 * v)
                                    If item_row.is_ttype7 <> vbNullString Then ReduceNeed(item_row.is_ttype7, item_row.is_tperc7 * v)
                                    If item_row.is_ttype8 <> vbNullString Then ReduceNeed(item_row.is_ttype8, item_row.is_tperc8 * v)
                                End If
                                If need_type = item_row.is_ttype7 Then
                                    v = cd.Item("need") / item_row.is_tperc7
                                    ReduceNeed(item_row.is_ttype7, item_row.is_tperc7 * v)
                                    If item_row.is_ttype1 <> vbNullString Then ReduceNeed(item_row.is_ttype1, item_row.is_tperc1 * v)
                                    If item_row.is_ttype2 <> vbNullString Then ReduceNeed(item_row.is_ttype2, item_row.is_tperc2 * v)
                                    If item_row.is_ttype3 <> vbNullString Then ReduceNeed(item_row.is_ttype3, item_row.is_tperc3 * v)
                                    If item_row.is_ttype4 <> vbNullString Then ReduceNeed(item_row.is_ttype4, item_row.is_tperc4 * v)
                                    If item_row.is_ttype5 <> vbNullString Then ReduceNeed(item_row.is_ttype5, item_row.is_tperc5 * v)
                                    If item_row.is_ttype6 <> vbNullString Then ReduceNeed(item_row.is_ttype6, item_row.is_tperc6 * v)
                                    If item_row.is_ttype8 <> vbNullString Then ReduceNeed(item_row.is_ttype8, item_row.is_tperc8 * v)
                                End If
                                If need_type = item_row.is_ttype8 Then
                                    v = cd.Item("need") / item_row.is_tperc8
                                    ReduceNeed(item_row.is_ttype8, item_row.is_tperc8 * v)
                                    If item_row.is_ttype1 <> vbNullString Then ReduceNeed(item_row.is_ttype1, item_row.is_tperc1 * v)
                                    If item_row.is_ttype2 <> vbNullString Then ReduceNeed(item_row.is_ttype2, item_row.is_tperc2 * v)
                                    If item_row.is_ttype3 <> vbNullString Then ReduceNeed(item_row.is_ttype3, item_row.is_tperc3 * v)
                                    If item_row.is_ttype4 <> vbNullString Then ReduceNeed(item_row.is_ttype4, item_row.is_tperc4 * v)
                                    If item_row.is_ttype5 <> vbNullString Then ReduceNeed(item_row.is_ttype5, item_row.is_tperc5 * v)
                                    If item_row.is_ttype6 <> vbNullString Then ReduceNeed(item_row.is_ttype6, item_row.is_tperc6 * v)
                                    If item_row.is_ttype7 <> vbNullString Then ReduceNeed(item_row.is_ttype7, item_row.is_tperc7 * v)
                                End If
                            End If
                            ' Both quantity columns of every blend_detail row for this item become
                            ' v * acres * lbs_per_ACRE. For example, v 0.5 on 10 acres at 100 lb
                            ' per acre gives 500.
                            If liquid Then
                                For Each dr As DataRow In Blend.Tables("blend_detail").Rows
                                    If cd.Item("item") = dr("bd_item") Then
                                        dr("bd_QR") = (v * acres * lbs_per_ACRE)
                                        dr("bd_QB") = (v * acres * lbs_per_ACRE)
                                    End If
                                Next 'dr
                            Else
                                For Each dr As DataRow In Blend.Tables("blend_detail").Rows
                                    If cd.Item("item") = dr("bd_item") Then
                                        dr("bd_QR") = (v * acres * lbs_per_ACRE)
                                        dr("bd_QB") = (v * acres * lbs_per_ACRE)
                                    End If
                                Next 'dr
                            End If
                            ' Carries the product's other primary nutrients into ReduceNeed with
                            ' the same v. A product chosen for P with is_N 0.18 and v 100 also
                            ' passes 18 for N; the nutrient that drove v is skipped because its
                            ' branch above already handled it.
                            If Not need_type.StartsWith("N") And item_row.is_N <> 0 Then
                                ReduceNeed("N", item_row.is_N * v)
                            End If
                            If Not need_type.StartsWith("P") And item_row.is_P <> 0 Then
                                ReduceNeed("P", item_row.is_P * v)
                            End If
                            If Not need_type.StartsWith("K") And item_row.is_K <> 0 Then
                                ReduceNeed("K", item_row.is_K * v)
                            End If
                        End If
                    End If
                Next 'cd
            Next 'fd
        Catch ee As Exception
            ' Any failure stops the remaining items and goes to ShowEx, so quantities set before
            ' the failure stay in place.
            ShowEx(ee, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Entry point for a full recalculation; r0 to r11 are the requirement values in text-box
    ''' order.
    ''' </summary>
    Private Sub CalculateBlend(ByVal r0 As Double, ByVal r1 As Double, ByVal r2 As Double, ByVal r3 As Double, ByVal r4 As Double, _
                               ByVal r5 As Double, ByVal r6 As Double, ByVal r7 As Double, ByVal r8 As Double, ByVal r9 As Double, _
                               ByVal r10 As Double, ByVal r11 As Double)
        Try
            ' Stores the form-level acres that the quantity formulas multiply by; non-numeric text
            ' counts as 1 acre.
            If IsNumeric(TextAcres.Text) Then acres = TextAcres.Text Else acres = 1
            ' Zero acres is also treated as 1, so the quantities scale per acre instead of
            ' collapsing to zero.
            If acres = 0 Then acres = 1
            Dim df2 As data.formula_detailRow, row As DataRow, b As Boolean, i As Integer = 0

            ' Only enabled boxes take a row, and i advances only for them, so the values are
            ' packed into consecutive rows of f. If TextRec0 is disabled and TextRec1 is enabled,
            ' r1 lands in row 0. Need and reqd both start at the same value.
            If TextRec0.Enabled Then f.Rows(i).Item("need") = r0 : f.Rows(i).Item("reqd") = r0 : i = i + 1
            If TextRec1.Enabled Then f.Rows(i).Item("need") = r1 : f.Rows(i).Item("reqd") = r1 : i = i + 1
            If TextRec2.Enabled Then f.Rows(i).Item("need") = r2 : f.Rows(i).Item("reqd") = r2 : i = i + 1
            If TextRec3.Enabled Then f.Rows(i).Item("need") = r3 : f.Rows(i).Item("reqd") = r3 : i = i + 1
            If TextRec4.Enabled Then f.Rows(i).Item("need") = r4 : f.Rows(i).Item("reqd") = r4 : i = i + 1
            If TextRec5.Enabled Then f.Rows(i).Item("need") = r5 : f.Rows(i).Item("reqd") = r5 : i = i + 1
            If TextRec6.Enabled Then f.Rows(i).Item("need") = r6 : f.Rows(i).Item("reqd") = r6 : i = i + 1
            If TextRec7.Enabled Then f.Rows(i).Item("need") = r7 : f.Rows(i).Item("reqd") = r7 : i = i + 1
            If TextRec8.Enabled Then f.Rows(i).Item("need") = r8 : f.Rows(i).Item("reqd") = r8 : i = i + 1
            If TextRec9.Enabled Then f.Rows(i).Item("need") = r9 : f.Rows(i).Item("reqd") = r9 : i = i + 1
            If TextRec10.Enabled Then f.Rows(i).Item("need") = r10 : f.Rows(i).Item("reqd") = r10 : i = i + 1
            If TextRec11.Enabled Then f.Rows(i).Item("need") = r11 : f.Rows(i).Item("reqd") = r11 : i = i + 1
            ' The blend lines are rebuilt from scratch on every call, so any manual edits to
            ' blend_detail are discarded.
            Blend.Tables("blend_detail").Rows.Clear()
            ' Walks formula_detail as it stands now; CalcUGA refills it for the selected formula
            ' only after this loop.
            For Each df2 In Data.formula_detail.Rows
                b = True : row = Blend.Tables("blend_detail").NewRow
                With row
                    ' The sequence is taken before the add, so it runs 1, 2, 3 over the rows
                    ' actually added; a skipped duplicate reuses the next number.
                    .Item("bd_seq") = Blend.Tables("blend_detail").Rows.Count + 1
                    .Item("bd_item") = df2.fd_item
                    .Item("bd_use") = df2.fd_use
                    .Item("bd_ftype") = df2.fd_ftype
                    .Item("bd_order") = df2.fd_seqB
                    .Item("bd_printseq") = df2.fd_seqP
                End With
                ' b stays True only if no existing line already has this item, so each item
                ' appears once in blend_detail.
                For Each dr As DataRow In Blend.Tables("blend_detail").Rows
                    If dr("bd_item") = df2.fd_item Then b = False
                Next
                If b Then Blend.Tables("blend_detail").Rows.Add(row)
                ' SetItemDefault runs on the new row even when a duplicate kept it out of the
                ' table.
                SetItemDefault(row, acres)
            Next
            ' Index 1 takes the CalcPPA path. Every other index, including 2, runs CalcUGA first.
            If ComboBlended.SelectedIndex = 1 Then
                CalcPPA(acres)
            Else : CalcUGA(acres)
            End If
            ' Deleting is only offered when there is at least one blend line.
            ButtonDeleteItem.Enabled = (Not Blend.Tables("blend_detail").Rows.Count = 0)
            ' Sorts the product grid by blend order before the totals are taken.
            DataGridProducts.Sort(bd_order, System.ComponentModel.ListSortDirection.Ascending)
            CalcTotals()
            ' Index 2 refines the blend after the first totals pass, which has to run before it.
            If ComboBlended.SelectedIndex = 2 Then RefineGABlend()
            ' Batches, blender adjustments, totals, service defaults, analysis and price run in
            ' this order. Totals and batches are calculated a second time after the steps that
            ' fall between their first and second calls.
            CalcBatches()
            CalcBlenderAdjustments()
            CalcTotals()
            ServiceDefaults()
            CalcAnalysis()
            CalcPrice(True)
            CalcBatches()
        Catch ee As Exception
            ShowEx(ee, False, Nothing)
        End Try
    End Sub
End Class
