' Builds a fertilizer blend on the form. GetFormula loads a formula's detail rows into the table f
' and enables one recommendation box for each recognised nutrient type. CalculateBlend writes the
' twelve recommendation values into f by row position, adds one blend_detail row per formula item,
' and then sizes each item. For sizing, ComboBlended index 1 goes to CalcPPA; any other index goes
' to CalcUGA, which divides each remaining need by the item's nutrient content and uses ReduceNeed
' to lower the need of other nutrient types; index 2 also rescales the blend in RefineGABlend. The
' fields f, acres and liquid and the Blend dataset are shared by these methods, so GetFormula must
' fill f before CalculateBlend runs. Each method catches its own exceptions and hands them to
' ShowEx.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.Windows.forms
Imports System.Math
Imports BelmeNia.My.Resources
Imports LineControls

Partial Public Class FarmPlanning
    Inherits System.Windows.Forms.Form

#Region " Calcs Formulas "

    ''' <summary>
    ''' Sums gallons (qty_gal), pounds (lbs_ac) and density-weighted pounds (qty_lbs) over the blend
    ''' rows, then derives per-acre and ton figures from those sums.
    ''' </summary>
    Private Sub CalcTotals()
        Dim qty_gal, lbs_ac, tons_ac, qty_ton, total_tons As Double
        Dim qty_lbs As Double
        Try
            For Each br As DataRow In Blend.Tables("blend_detail").Rows
                ' A row counts only when both bd_blend and bd_use are True. Rows left out of the
                ' blend or switched off add nothing.
                If br.Item("bd_blend") = True And br.Item("bd_use") = True Then   ' added ".Item(" to fix Column Not Belong to Table 
                    ' For "F" rows the gallon case treats bd_QS as gallons. For example, QS 10,
                    ' weight 11 and density 0.5 add 10 to qty_gal, 110 to lbs_ac and 55 to
                    ' qty_lbs.
                    If br.Item("bd_code") = "F" Then
                        If br.Item("bd_US") = "GAL" Or br.Item("bd_US") = "GA" Then
                            qty_gal += br.Item("bd_QS")
                            lbs_ac += br.Item("bd_QS") * br.Item("bd_weight")
                            qty_lbs += br.Item("bd_QS") * br.Item("bd_weight") * br.Item("bd_density")
                        Else
                            ' Otherwise bd_QB is taken as pounds, and gallons come from dividing
                            ' by bd_weight. For example, QB 220 with weight 11 adds 20 gallons,
                            ' but only when the blend is liquid.
                            If liquid Then qty_gal += br.Item("bd_QB") / br.Item("bd_weight")
                            lbs_ac += br.Item("bd_QB")
                            qty_lbs += br.Item("bd_QB") * br.Item("bd_density")
                        End If
                    Else
                        ' For non-"F" rows the unit check also accepts "Ga". Any other unit goes
                        ' through uc.Convert to gallons, and that result times bd_weight gives the
                        ' pounds.
                        If br.Item("bd_US") = "GAL" Or br.Item("bd_US") = "Ga" Or br.Item("bd_US") = "GA" Then
                            qty_gal += br.Item("bd_QS")
                            lbs_ac += br.Item("bd_QS") * br.Item("bd_weight")
                        Else
                            If liquid Then qty_gal += uc.Convert(br.Item("bd_US"), "GAL", br.Item("bd_QS"))
                            lbs_ac += uc.Convert(br.Item("bd_US"), "GAL", br.Item("bd_QS")) * br.Item("bd_weight")
                        End If
                    End If
                End If
            Next br
            ' When nothing was counted, lbs_ac stays 0 and the derived values are left at 0. The
            ' divisions by acres depend on CalculateBlend having already set acres to a nonzero
            ' value.
            If lbs_ac > 0 Then
                tons_ac = qty_gal / acres
                qty_ton = lbs_ac / acres
                ' Converts at 2000 pounds per ton, so 4000 lb gives 2 tons.
                total_tons = lbs_ac / 2000
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sizes each formula item from the need held in f. conv is the need divided by the item's
    ''' content fraction, and conv × acres × req becomes the item's bd_QR and bd_QB. Afterwards the
    ''' item's other nutrients are subtracted from the remaining needs.
    ''' </summary>
    Private Sub CalcUGA(ByVal acres As Double)
        Try
            Dim i_r As data.item_sourceRow
            Dim ftype As String
            Dim conv As Double
            Dim fert As Boolean
            Dim req As Double

            ' first fill need
            Formula_detailTableAdapter.Fill_Formula_seqM(Data.formula_detail, CInt(ComboFormula.SelectedValue))
            ' req is 100 unless TextPoundsPerAcre is enabled and holds a number, in which case
            ' that number is used.
            req = 100
            If IsNumeric(TextPoundsPerAcre.Text) And TextPoundsPerAcre.Enabled Then
                req = CDbl(TextPoundsPerAcre.Text)
            End If
            ' Every formula row is matched against every f row by item. A need of 0, whether never
            ' set or already used up, skips the row, so each f row is sized at most once per call.
            For Each fd As DataRow In Data.formula_detail.Rows
                For Each rf As DataRow In f.Rows
                    fert = False
                    conv = 0
                    If fd!fd_item = rf!item And rf!need <> 0 Then 'need
                        i_r = Data.item_source.Rows.Find(New Object() {rf.Item("item")})
                        ftype = CStr(rf.Item("type"))
                        ' An item missing from item_source changes nothing, and its need stays as
                        ' it was.
                        If Not i_r Is Nothing Then
                            ' StartsWith means types such as "N1" or "N3" also divide by is_N.
                            ' Each primary match zeroes the need and marks the item as fertilizer,
                            ' which skips the trace-type checks below.
                            If ftype.StartsWith("N") Then
                                conv = rf!need / i_r.is_N
                                rf!need = 0
                                fert = True
                            End If
                            If ftype.StartsWith("P") Then
                                conv = rf!need / i_r.is_P
                                rf!need = 0
                                fert = True
                            End If
                            If ftype.StartsWith("K") Then
                                conv = rf!need / i_r.is_K
                                rf!need = 0
                                fert = True
                            End If
                            ' For other types, ftype is compared with all six trace types. When
                            ' several match, the last one sets conv. When none match, conv stays
                            ' 0, the blend rows get 0, and the need is not cleared.
                            If Not fert Then
                                If ftype = i_r.is_ttype1 Then
                                    conv = rf!need / i_r.is_tperc1
                                    rf!need = 0
                                End If
                                If ftype = i_r.is_ttype2 Then
                                    conv = rf!need / i_r.is_tperc2
                                    rf!need = 0
                                End If
                                If ftype = i_r.is_ttype3 Then
                                    conv = rf!need / i_r.is_tperc3
                                    rf!need = 0
                                End If
                                If ftype = i_r.is_ttype4 Then
                                    conv = rf!need / i_r.is_tperc4
                                    rf!need = 0
                                End If
                                If ftype = i_r.is_ttype5 Then
                                    conv = rf!need / i_r.is_tperc5
                                    rf!need = 0
                                End If
                                If ftype = i_r.is_ttype6 Then
                                    conv = rf!need / i_r.is_tperc6
                                    rf!need = 0
                                End If
                            End If
                            ' now set the required amount
                            If liquid Then
                                For Each br As DataRow In Blend.Tables("blend_detail").Rows
                                    If rf!item = br!bd_item Then
                                        br!bd_QR = conv * acres * req   ' req is the value set by the user.
                                        br!bd_QB = conv * acres * req
                                    End If
                                Next br
                            Else
                                For Each br As DataRow In Blend.Tables("blend_detail").Rows
                                    If rf!item = br!bd_item Then
                                        br!bd_QR = conv * acres * req
                                        br!bd_QB = conv * acres * req
                                    End If
                                Next br
                            End If

                            ' now check to see if we need to reduce the other items
                            If Not ftype.StartsWith("N") And i_r.is_N <> 0 Then ReduceNeed("N", i_r.is_N * conv)
                            If Not ftype.StartsWith("P") And i_r.is_P <> 0 Then ReduceNeed("P", i_r.is_P * conv)
                            If Not ftype.StartsWith("K") And i_r.is_K <> 0 Then ReduceNeed("K", i_r.is_K * conv)
                        End If
                    End If
                Next rf
            Next fd
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the full recalculation. The twelve r values are the recommendation entries in slot
    ''' order; slots beyond f's row count are ignored.
    ''' </summary>
    Private Sub CalculateBlend(ByVal r0 As Double, ByVal r1 As Double, ByVal r2 As Double, ByVal r3 As Double, _
                               ByVal r4 As Double, ByVal r5 As Double, ByVal r6 As Double, ByVal r7 As Double, _
                               ByVal r8 As Double, ByVal r9 As Double, ByVal r10 As Double, ByVal r11 As Double)
        Try
            ' A non-numeric or zero acre entry becomes 1, so acres is nonzero for the divisions in
            ' CalcTotals and RefineGABlend.
            If IsNumeric(TextAcres.Text) Then
                acres = CDbl(TextAcres.Text)
            Else
                acres = 1
            End If
            If acres = 0 Then acres = 1
            ' Values go in by position: r0 goes to f row 0, and so on. This works only because
            ' GetFormula adds f rows in the same order as the TextRec slots.
            If f.Rows.Count > 0 Then
                f.Rows(0).Item("need") = r0
            End If
            If f.Rows.Count > 1 Then
                f.Rows(1).Item("need") = r1
            End If
            If f.Rows.Count > 2 Then
                f.Rows(2).Item("need") = r2
            End If
            If f.Rows.Count > 3 Then
                f.Rows(3).Item("need") = r3
            End If
            If f.Rows.Count > 4 Then
                f.Rows(4).Item("need") = r4
            End If
            If f.Rows.Count > 5 Then
                f.Rows(5).Item("need") = r5
            End If
            If f.Rows.Count > 6 Then
                f.Rows(6).Item("need") = r6
            End If
            If f.Rows.Count > 7 Then
                f.Rows(7).Item("need") = r7
            End If
            If f.Rows.Count > 8 Then
                f.Rows(8).Item("need") = r8
            End If
            If f.Rows.Count > 9 Then
                f.Rows(9).Item("need") = r9
            End If
            If f.Rows.Count > 10 Then
                f.Rows(10).Item("need") = r10
            End If
            If f.Rows.Count > 11 Then
                f.Rows(11).Item("need") = r11
            End If


            ' The same values are copied to reqd. need is consumed by CalcUGA and ReduceNeed,
            ' while reqd keeps what was entered.
            If f.Rows.Count > 0 Then
                f.Rows(0).Item("reqd") = r0
            End If
            If f.Rows.Count > 1 Then
                f.Rows(1).Item("reqd") = r1
            End If
            If f.Rows.Count > 2 Then
                f.Rows(2).Item("reqd") = r2
            End If
            If f.Rows.Count > 3 Then
                f.Rows(3).Item("reqd") = r3
            End If
            If f.Rows.Count > 4 Then
                f.Rows(4).Item("reqd") = r4
            End If
            If f.Rows.Count > 5 Then
                f.Rows(5).Item("reqd") = r5
            End If
            If f.Rows.Count > 6 Then
                f.Rows(6).Item("reqd") = r6
            End If
            If f.Rows.Count > 7 Then
                f.Rows(7).Item("reqd") = r7
            End If
            If f.Rows.Count > 8 Then
                f.Rows(8).Item("reqd") = r8
            End If
            If f.Rows.Count > 9 Then
                f.Rows(9).Item("reqd") = r9
            End If
            If f.Rows.Count > 10 Then
                f.Rows(10).Item("reqd") = r10
            End If
            If f.Rows.Count > 11 Then
                f.Rows(11).Item("reqd") = r11
            End If

            ' Appends one blend_detail row for each formula_detail row currently loaded. Existing
            ' blend rows stay, and the new rows go after them.
            For Each fd As data.formula_detailRow In Data.formula_detail.Rows
                Dim nr As DataRow = Blend.Tables("blend_detail").NewRow
                With nr
                    ' Numbering starts at the current row count plus one, so sequences continue
                    ' from any rows already present and count up from 1.
                    .Item("bd_seq") = Blend.Tables("blend_detail").Rows.Count + 1
                    .Item("bd_item") = fd.fd_item
                    .Item("bd_use") = fd.fd_use
                    .Item("bd_ftype") = fd.fd_ftype
                    .Item("bd_order") = fd.fd_seqB
                    .Item("bd_printseq") = fd.fd_seqP
                    .Item("bd_stage") = ComboStage.Text
                End With
                Blend.Tables("blend_detail").Rows.Add(nr)
                ' SetItemDefault is called after the row is added and receives the final acres.
                SetItemDefault(nr, acres)
            Next fd
            ' Index 1 sizes items with CalcPPA. Every other index, including 2, uses CalcUGA.
            If ComboBlended.SelectedIndex = 1 Then
                CalcPPA(acres)
            Else
                CalcUGA(acres)
            End If
            ' Delete is enabled only while at least one blend row exists.
            ButtonDeleteItem.Enabled = Blend.Tables("blend_detail").Rows.Count <> 0
            ' The order matters here. The first CalcTotals runs on the raw sizes; only index 2
            ' then rescales; blender adjustments come next; totals are recomputed; and prices are
            ' calculated last, from the final quantities.
            CalcTotals()
            If ComboBlended.SelectedIndex = 2 Then RefineGABlend()
            CalcBlenderAdjustments()
            CalcTotals()
            ServiceDefaults()
            ' Calculate Item Price Breakdown
            CalcPrice()
            ' Now calculate the total price of blend based on breakdown price
            CalcTotalPrice()

            ' re-sort dgp after recalc so that added items scroll into view
            DataGridProducts.Sort(bd_stage, System.ComponentModel.ListSortDirection.Ascending)

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a formula. It sets the liquid/dry combo, refills formula_detail, rebuilds f, and
    ''' enables one recommendation box for each recognised nutrient type among the first twelve
    ''' formula rows.
    ''' </summary>
    Private Sub GetFormula(ByVal formula As Integer)
        Dim fd_r As data.formula_detailRow
        Dim F_r As data.formula_masterRow
        ' res holds the 26 nutrient type codes that get an editable recommendation slot.
        Dim res(25) As String
        Dim I As Integer

        Try
            ' If the formula key is not found, F_r is Nothing. Reading fm_liquid then throws, the
            ' error goes to ShowEx, and f and the boxes are left unchanged.
            F_r = Data.formula_master.Rows.Find(New Object() {formula})
            If F_r.fm_liquid Then
                ComboLD.SelectedIndex = 1   ' liquid 
            Else
                ComboLD.SelectedIndex = 0    ' dry
            End If
            formula = formula

            ' A BlendFormulaSeq setting other than 0 or 1 refills nothing, and the previous
            ' formula_detail contents are used.
            If My.Settings.BlendFormulaSeq = 0 Then Formula_detailTableAdapter.Fill_Formula_seqB(Data.formula_detail, formula)
            If My.Settings.BlendFormulaSeq = 1 Then Formula_detailTableAdapter.Fill_Formula_seqM(Data.formula_detail, formula)
            ' Clearing f first lets each formula row's f row land at the same index as its TextRec
            ' slot.
            f.Rows.Clear()
            ' first, determine the need array: recs by ft_slots
            res(0) = "N" : res(1) = "N1" : res(2) = "N2" : res(3) = "N3" : res(4) = "P"
            res(5) = "P1" : res(6) = "P2" : res(7) = "P3" : res(8) = "K"
            res(9) = "K1" : res(10) = "K2" : res(11) = "K3" : res(12) = "B"
            res(13) = "CA" : res(14) = "CU" : res(15) = "FE" : res(16) = "MG"
            res(17) = "MN" : res(18) = "S" : res(19) = "ES"
            res(20) = "ZN" : res(21) = "L" : res(22) = "L1" : res(23) = "L2"
            res(24) = "L3" : res(25) = "W"

            ' Each formula row adds one f row, a row whose type is not in res included, so f row
            ' positions match the TextRec slots; CalculateBlend relies on that position to place
            ' r0 to r11.
            i0.Text = Nothing : TextRec0.Text = Nothing : TextRec0.Enabled = False
            i1.Text = Nothing : TextRec1.Text = Nothing : TextRec1.Enabled = False
            i2.Text = Nothing : TextRec2.Text = Nothing : TextRec2.Enabled = False
            i3.Text = Nothing : TextRec3.Text = Nothing : TextRec3.Enabled = False
            i4.Text = Nothing : TextRec4.Text = Nothing : TextRec4.Enabled = False
            i5.Text = Nothing : TextRec5.Text = Nothing : TextRec5.Enabled = False
            i6.Text = Nothing : TextRec6.Text = Nothing : TextRec6.Enabled = False
            i7.Text = Nothing : TextRec7.Text = Nothing : TextRec7.Enabled = False
            i8.Text = Nothing : TextRec8.Text = Nothing : TextRec8.Enabled = False
            i9.Text = Nothing : TextRec9.Text = Nothing : TextRec9.Enabled = False
            i10.Text = Nothing : TextRec10.Text = Nothing : TextRec10.Enabled = False
            i11.Text = Nothing : TextRec11.Text = Nothing : TextRec11.Enabled = False

            ' The enabled test after each res loop depends on the reset above having disabled
            ' every TextRec box first.
            With Data.formula_detail
                If .Rows.Count > 0 Then
                    fd_r = .Rows(0)
                    ' res has no duplicate codes, so a matching type adds exactly one f row. The
                    ' new row starts with a need of 0.
                    For I = 0 To UBound(res)
                        If res(I) = fd_r.fd_ftype Then
                            i0.Text = fd_r.fd_ftype
                            TextRec0.Text = Nothing
                            TextRec0.Enabled = True
                            f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                        End If
                    Next I
                    ' An unrecognised type still adds its f row, with its box left disabled, so
                    ' the positions of later rows stay aligned.
                    If Not TextRec0.Enabled Then f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                End If
                If .Rows.Count > 1 Then
                    fd_r = .Rows(1)
                    For I = 0 To UBound(res)
                        If res(I) = fd_r.fd_ftype Then
                            i1.Text = fd_r.fd_ftype
                            TextRec1.Text = Nothing
                            TextRec1.Enabled = True
                            f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                        End If
                    Next I
                    If Not TextRec1.Enabled Then f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                End If
                If .Rows.Count > 2 Then
                    fd_r = .Rows(2)
                    For I = 0 To UBound(res)
                        If res(I) = fd_r.fd_ftype Then
                            i2.Text = fd_r.fd_ftype
                            TextRec2.Text = Nothing
                            TextRec2.Enabled = True
                            f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                        End If
                    Next I
                    If Not TextRec2.Enabled Then f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                End If
                If .Rows.Count > 3 Then
                    fd_r = .Rows(3)
                    For I = 0 To UBound(res)
                        If res(I) = fd_r.fd_ftype Then
                            i3.Text = fd_r.fd_ftype
                            TextRec3.Text = Nothing
                            TextRec3.Enabled = True
                            f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                        End If
                    Next I
                    If Not TextRec3.Enabled Then f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                End If
                If .Rows.Count > 4 Then
                    fd_r = .Rows(4)
                    For I = 0 To UBound(res)
                        If res(I) = fd_r.fd_ftype Then
                            i4.Text = fd_r.fd_ftype
                            TextRec4.Text = Nothing
                            TextRec4.Enabled = True
                            f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                        End If
                    Next I
                    If Not TextRec4.Enabled Then f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                End If
                If .Rows.Count > 5 Then
                    fd_r = .Rows(5)
                    For I = 0 To UBound(res)
                        If res(I) = fd_r.fd_ftype Then
                            i5.Text = fd_r.fd_ftype
                            TextRec5.Text = Nothing
                            TextRec5.Enabled = True
                            f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                        End If
                    Next I
                    If Not TextRec5.Enabled Then f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                End If
                If .Rows.Count > 6 Then
                    fd_r = .Rows(6)
                    For I = 0 To UBound(res)
                        If res(I) = fd_r.fd_ftype Then
                            i6.Text = fd_r.fd_ftype
                            TextRec6.Text = Nothing
                            TextRec6.Enabled = True
                            f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                        End If
                    Next I
                    If Not TextRec6.Enabled Then f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                End If
                If .Rows.Count > 7 Then
                    fd_r = .Rows(7)
                    For I = 0 To UBound(res)
                        If res(I) = fd_r.fd_ftype Then
                            i7.Text = fd_r.fd_ftype
                            TextRec7.Text = Nothing
                            TextRec7.Enabled = True
                            f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                        End If
                    Next I
                    If Not TextRec7.Enabled Then f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                End If
                If .Rows.Count > 8 Then
                    fd_r = .Rows(8)
                    For I = 0 To UBound(res)
                        If res(I) = fd_r.fd_ftype Then
                            i8.Text = fd_r.fd_ftype
                            TextRec8.Text = Nothing
                            TextRec8.Enabled = True
                            f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                        End If
                    Next I
                    If Not TextRec8.Enabled Then f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                End If
                If .Rows.Count > 9 Then
                    fd_r = .Rows(9)
                    For I = 0 To UBound(res)
                        If res(I) = fd_r.fd_ftype Then
                            i9.Text = fd_r.fd_ftype
                            TextRec9.Text = Nothing
                            TextRec9.Enabled = True
                            f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                        End If
                    Next I
                    If Not TextRec9.Enabled Then f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                End If
                If .Rows.Count > 10 Then
                    fd_r = .Rows(10)
                    For I = 0 To UBound(res)
                        If res(I) = fd_r.fd_ftype Then
                            i10.Text = fd_r.fd_ftype
                            TextRec10.Text = Nothing
                            TextRec10.Enabled = True
                            f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                        End If
                    Next I
                    If Not TextRec10.Enabled Then f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                End If
                ' Only the first twelve formula rows are read, so f never has more than twelve
                ' rows and any further formula items get no need entry.
                If .Rows.Count > 11 Then
                    fd_r = .Rows(11)
                    For I = 0 To UBound(res)
                        If res(I) = fd_r.fd_ftype Then
                            i11.Text = fd_r.fd_ftype
                            TextRec11.Text = Nothing
                            TextRec11.Enabled = True
                            f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                        End If
                    Next I
                    If Not TextRec11.Enabled Then f.Rows.Add(fd_r.fd_ftype, fd_r.fd_item, 0, fd_r.fd_seqM)
                End If
            End With

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' Clears the row references whether or not an exception occurred.
            F_r = Nothing
            fd_r = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Lowers the need of every f row whose type equals ft exactly. "N" does not reduce "N1" rows.
    ''' </summary>
    Private Sub ReduceNeed(ByVal ft As String, ByVal amt As Double)
        Try
            For Each rf As DataRow In f.Rows
                If rf!type = ft Then
                    rf!need -= amt
                End If
                ' The clamp applies to every row, not only to the matching ones. For example, a
                ' need of 30 reduced by 46 ends at 0 instead of -16.
                If rf!need < 0 Then rf!need = 0
            Next rf
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Used only for ComboBlended index 2. Sets the blend total to acres × pounds per acre and
    ''' shares it out in proportion to each row's bd_QR against the "F" rows' bd_QB sum.
    ''' </summary>
    Private Sub RefineGABlend()
        Dim total_qty, ratio, fert_qty As Double
        Try
            ' scale every item to the application rate set by the user, keeping its share of the fertilizer total
            total_qty = acres * CDbl(TextPoundsPerAcre.Text)
            For Each br As DataRow In Blend.Tables("blend_detail").Rows
                If br!bd_code = "F" Then fert_qty += br!bd_QB
            Next br
            ' With no "F" quantity the ratios would divide by zero, so the rows are left as they
            ' were.
            If fert_qty = 0 Then Exit Sub
            For Each br As DataRow In Blend.Tables("blend_detail").Rows
                ' Every row is scaled, including non-"F" rows. For example, 10 acres at 200 lb/ac
                ' gives 2000; with an "F" total of 500, a row with QR 100 gets a ratio of 0.2, QR
                ' and QB of 400, and a rate of 40.
                ratio = br!bd_QR / fert_qty
                br!bd_QR = total_qty * ratio
                br!bd_QB = total_qty * ratio
                br!bd_rate = total_qty * ratio / acres
            Next br
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

#End Region

End Class
