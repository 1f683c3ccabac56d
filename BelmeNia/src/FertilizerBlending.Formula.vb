' Loads a stored fertilizer formula into the blending form and ranks candidate items by cost per
' unit of nutrient. GetFormula reads the formula master row into form controls and refills
' formula_detail in the order chosen by the BlendFormulaSeq setting. It then clears twelve label
' and entry slots and rebuilds f with one row per listed type code. When the
' AgronomyLowCostBLending setting is on, it calls CostPerUnit for every detail item of a type and
' keeps the cheapest; otherwise it takes the first twelve detail rows as stored. Both methods send
' exceptions to ShowEx instead of rethrowing them.
Partial Public Class FertilizerBlending
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the item's ib_cost divided by 2000 times the fraction of the requested type code in
    ''' the item's item_source row. GetFormula compares these values across items of the same type,
    ''' and a lower value wins.
    ''' </summary>
    Private Function CostPerUnit(ByVal item As String, ByVal type As String) As Double
        ' Both start at 0. A missing balance row leaves the cost at 0, and a missing source row or
        ' an unmatched type leaves the fraction at 0.
        Dim dbCost, dbTypeValue As Double
        Dim RowBal As data.item_balanceRow
        Dim RowLOI As data.item_sourceRow
        ' If anything below throws, the exception is passed to ShowEx and the function returns
        ' Infinity in place of this 0.
        CostPerUnit = 0

        Try
            ' item_balance has a two-part key of item and loc, so the same item can carry a
            ' different cost for each loc value.
            RowBal = CType(Data.item_balance.Rows.Find(New Object() {item, loc}), data.item_balanceRow)
            If Not RowBal Is Nothing Then dbCost = RowBal.ib_cost

            RowLOI = CType(Data.item_source.Rows.Find(New Object() {(item)}), data.item_sourceRow)
            If Not RowLOI Is Nothing Then
                ' N, P and K have their own percentage columns. Any other code is matched against
                ' the eight type and percentage column pairs.
                Select Case type
                    Case "N" : dbTypeValue = RowLOI.is_N / 100
                    Case "P" : dbTypeValue = RowLOI.is_P / 100
                    Case "K" : dbTypeValue = RowLOI.is_K / 100
                    Case Else
                        ' All eight pairs are tested with no early exit, so if a code appears in
                        ' more than one pair, the highest-numbered match wins. Each percentage is
                        ' divided by 100 to make a fraction; for example, 21 becomes 0.21.
                        If type = RowLOI.is_ttype1 Then dbTypeValue = RowLOI.is_tperc1 / 100
                        If type = RowLOI.is_ttype2 Then dbTypeValue = RowLOI.is_tperc2 / 100
                        If type = RowLOI.is_ttype3 Then dbTypeValue = RowLOI.is_tperc3 / 100
                        If type = RowLOI.is_ttype4 Then dbTypeValue = RowLOI.is_tperc4 / 100
                        If type = RowLOI.is_ttype5 Then dbTypeValue = RowLOI.is_tperc5 / 100
                        If type = RowLOI.is_ttype6 Then dbTypeValue = RowLOI.is_tperc6 / 100
                        If type = RowLOI.is_ttype7 Then dbTypeValue = RowLOI.is_tperc7 / 100
                        If type = RowLOI.is_ttype8 Then dbTypeValue = RowLOI.is_tperc8 / 100

                End Select
            End If

            ' Double division does not throw on zero. With cost 400 and N at 46 the result is 400
            ' / (2000 × 0.46) ≈ 0.435. A zero fraction gives Infinity for a positive cost and NaN
            ' for a zero cost, and NaN never compares as less in GetFormula. A missing balance row
            ' with a valid fraction gives 0.
            CostPerUnit = dbCost / (2000 * dbTypeValue)

        Catch ex As Exception
            CostPerUnit = Double.PositiveInfinity
            ShowEx(ex, False, Nothing)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Loads the formula whose master key is the given number. Afterwards each enabled slot shows
    ''' one type code with its entry box cleared, and slots not reached stay blank and disabled.
    ''' </summary>
    Private Sub GetFormula(ByVal formula As Integer)

        Dim rowmast As data.formula_masterRow
        Dim rowsrc0, rowsrc1, rowdet As data.formula_detailRow
        Dim str(79) As String
        Dim i As Integer
        Dim t As Integer
        Dim blnExists As Boolean
        Dim lowitem, typ As String
        Dim seq As Integer
        Dim lowcost, itmcost As Double

        Try
            ' If no master row has this key, rowmast is Nothing and the next line throws. ShowEx
            ' then reports the exception, and the later steps never run.
            rowmast = CType(Data.formula_master.Rows.Find(New Object() {formula}), data.formula_masterRow)

            ' A nonzero liquid flag selects the second combo entry, and zero selects the first.
            If rowmast.fm_liquid <> 0 Then ComboLD.SelectedIndex = 1 Else ComboLD.SelectedIndex = 0

            formula = formula

            nW = rowmast.fm_water
            nC = rowmast.fm_clay
            TextBlendItem.Text = rowmast.fm_item

            ' A setting of 0 or 1 picks which adapter query fills formula_detail, and so the row
            ' order, which decides slot positions below. Any other value skips the fill and leaves
            ' whatever the table already held.
            If My.Settings.BlendFormulaSeq = 0 Then Formula_detailTableAdapter.Fill_Formula_seqB(Data.formula_detail, formula)
            If My.Settings.BlendFormulaSeq = 1 Then Formula_detailTableAdapter.Fill_Formula_seqM(Data.formula_detail, formula)

            ' f is cleared first because both branches only append to it.
            f.Rows.Clear()
            ' Only detail rows whose fd_ftype equals one of these codes are placed below.
            str(0) = "N"
            str(1) = "N1"
            str(2) = "N2"
            str(3) = "N3"
            str(4) = "N4"
            str(5) = "N5"
            str(6) = "N6"
            str(7) = "N7"
            str(8) = "N8"
            str(9) = "N9"
            str(10) = "P"
            str(11) = "P1"
            str(12) = "P2"
            str(13) = "P3"
            str(14) = "P4"
            str(15) = "P5"
            str(16) = "P6"
            str(17) = "P7"
            str(18) = "P8"
            str(19) = "P9"
            str(20) = "K"
            str(21) = "K1"
            str(22) = "K2"
            str(23) = "K3"
            str(24) = "K4"
            str(25) = "K5"
            str(26) = "K6"
            str(27) = "K7"
            str(28) = "K8"
            str(29) = "K9"
            str(30) = "B"
            str(31) = "B1"
            str(32) = "B2"
            str(33) = "B3"
            str(34) = "B4"
            str(35) = "B5"
            str(36) = "B6"
            str(37) = "B7"
            str(38) = "B8"
            str(39) = "B9"
            str(40) = "CA"
            str(41) = "CU"
            str(42) = "FE"
            str(43) = "MG"
            str(44) = "MN"
            str(45) = "S"
            str(46) = "S1"
            str(47) = "S2"
            str(48) = "S3"
            str(49) = "S4"
            str(50) = "S5"
            str(51) = "S6"
            str(52) = "S7"
            str(53) = "S8"
            str(54) = "S9"
            str(55) = "ES"
            str(56) = "ZN"
            str(57) = "Z1"
            str(58) = "Z2"
            str(59) = "Z3"
            str(60) = "Z4"
            str(61) = "Z5"
            str(62) = "Z6"
            str(63) = "Z7"
            str(64) = "Z8"
            str(65) = "Z9"
            str(66) = "L"
            str(67) = "L1"
            str(68) = "L2"
            str(69) = "L3"
            str(70) = "L4"
            str(71) = "L5"
            str(72) = "L6"
            str(73) = "L7"
            str(74) = "L8"
            str(75) = "L9"
            str(78) = "W"
            str(79) = "CM"

            ' All twelve slots are reset before either branch runs, so any slot that is not filled
            ' stays blank and disabled.
            i0.Text = Nothing
            TextRec0.Text = Nothing
            TextRec0.Enabled = False

            i1.Text = Nothing
            TextRec1.Text = Nothing
            TextRec1.Enabled = False

            i2.Text = Nothing
            TextRec2.Text = Nothing
            TextRec2.Enabled = False

            i3.Text = Nothing
            TextRec3.Text = Nothing
            TextRec3.Enabled = False

            i4.Text = Nothing
            TextRec4.Text = Nothing
            TextRec4.Enabled = False

            i5.Text = Nothing
            TextRec5.Text = Nothing
            TextRec5.Enabled = False

            i6.Text = Nothing
            TextRec6.Text = Nothing
            TextRec6.Enabled = False

            i7.Text = Nothing
            TextRec7.Text = Nothing
            TextRec7.Enabled = False

            i8.Text = Nothing
            TextRec8.Text = Nothing
            TextRec8.Enabled = False

            i9.Text = Nothing
            TextRec9.Text = Nothing
            TextRec9.Enabled = False

            i10.Text = Nothing
            TextRec10.Text = Nothing
            TextRec10.Enabled = False

            i11.Text = Nothing
            TextRec11.Text = Nothing
            TextRec11.Enabled = False

            ' The setting chooses between the cheapest item per type and the items exactly as
            ' listed in formula_detail.
            If My.Settings.AgronomyLowCostBLending Then

                t = 0
                ' For each detail row, every detail row of the same type is costed again. A type
                ' listed three times is scanned three times, but only its first pass can add a row
                ' to f.
                For Each rowsrc0 In Data.formula_detail.Rows
                    lowitem = rowsrc0.fd_item
                    typ = rowsrc0.fd_ftype
                    ' seq comes from the row being visited, not from the row of the cheapest item.
                    ' The added row therefore pairs the first row's sequence with the winning
                    ' item.
                    seq = rowsrc0.fd_seqM
                    blnExists = False
                    ' The string converts to the Double 999999, which a cost must beat. If all of
                    ' a type's candidates cost that much or more, or are NaN, nothing is added for
                    ' that type.
                    lowcost = "999999"

                    For i = 0 To UBound(str)
                        If str(i) = typ Then
                            For Each rowsrc1 In Data.formula_detail.Rows
                                If rowsrc1.fd_ftype = typ Then
                                    itmcost = CostPerUnit(rowsrc1.fd_item, typ)
                                    ' Strict less-than keeps the earlier item on a tie. For
                                    ' example, items A at 0.50 and B at 0.43, both of type N,
                                    ' leave lowitem as B.
                                    If itmcost < lowcost Then
                                        lowcost = itmcost
                                        lowitem = rowsrc1.fd_item
                                        blnExists = True
                                    End If
                                End If
                            Next
                        End If
                    Next

                    ' If f already holds this type code, blnExists is reset, so f gets one row per
                    ' distinct type in first-seen order.
                    For Each row As DataRow In f.Rows
                        If row.Item(0) = rowsrc0.fd_ftype Then blnExists = False
                    Next

                    If blnExists Then f.Rows.Add(typ, lowitem, 0, seq)
                Next

                ' t counts rows of f in order. Rows past the twelfth stay in f but get no slot.
                For Each rowf As DataRow In f.Rows
                    Select Case t
                        Case 0 : i0.Text = CType(rowf(0), String) : TextRec0.Text = Nothing : TextRec0.Enabled = True
                        Case 1 : i1.Text = CType(rowf(0), String) : TextRec1.Text = Nothing : TextRec1.Enabled = True
                        Case 2 : i2.Text = CType(rowf(0), String) : TextRec2.Text = Nothing : TextRec2.Enabled = True
                        Case 3 : i3.Text = CType(rowf(0), String) : TextRec3.Text = Nothing : TextRec3.Enabled = True
                        Case 4 : i4.Text = CType(rowf(0), String) : TextRec4.Text = Nothing : TextRec4.Enabled = True
                        Case 5 : i5.Text = CType(rowf(0), String) : TextRec5.Text = Nothing : TextRec5.Enabled = True
                        Case 6 : i6.Text = CType(rowf(0), String) : TextRec6.Text = Nothing : TextRec6.Enabled = True
                        Case 7 : i7.Text = CType(rowf(0), String) : TextRec7.Text = Nothing : TextRec7.Enabled = True
                        Case 8 : i8.Text = CType(rowf(0), String) : TextRec8.Text = Nothing : TextRec8.Enabled = True
                        Case 9 : i9.Text = CType(rowf(0), String) : TextRec9.Text = Nothing : TextRec9.Enabled = True
                        Case 10 : i10.Text = CType(rowf(0), String) : TextRec10.Text = Nothing : TextRec10.Enabled = True
                        Case 11 : i11.Text = CType(rowf(0), String) : TextRec11.Text = Nothing : TextRec11.Enabled = True

                    End Select
                    t += 1
                Next


            Else

                ' Detail row k fills slot k only if its type is in str. Otherwise that slot stays
                ' blank and later rows keep their own positions, so slots can have gaps. Rows
                ' after the twelfth are ignored.
                With Data.formula_detail
                    If .Rows.Count > 0 Then
                        rowdet = CType(.Rows(0), data.formula_detailRow)
                        For i = 0 To UBound(str)
                            If str(i) = rowdet.fd_ftype Then
                                i0.Text = rowdet.fd_ftype
                                TextRec0.Text = Nothing
                                TextRec0.Enabled = True
                                ' Each row added to f holds the type code, the item, 0 and the
                                ' row's fd_seqM, in the same layout the low-cost branch uses.
                                f.Rows.Add(New Object() {rowdet.fd_ftype, rowdet.fd_item, 0, rowdet.fd_seqM})
                            End If
                        Next
                    End If

                    If .Rows.Count > 1 Then
                        rowdet = CType(.Rows(1), data.formula_detailRow)
                        For i = 0 To UBound(str)
                            If str(i) = rowdet.fd_ftype Then
                                i1.Text = rowdet.fd_ftype
                                TextRec1.Text = Nothing
                                TextRec1.Enabled = True
                                f.Rows.Add(New Object() {rowdet.fd_ftype, rowdet.fd_item, 0, rowdet.fd_seqM})
                            End If
                        Next
                    End If

                    If .Rows.Count > 2 Then
                        rowdet = CType(.Rows(2), data.formula_detailRow)
                        For i = 0 To UBound(str)
                            If str(i) = rowdet.fd_ftype Then
                                i2.Text = rowdet.fd_ftype
                                TextRec2.Text = Nothing
                                TextRec2.Enabled = True
                                f.Rows.Add(New Object() {rowdet.fd_ftype, rowdet.fd_item, 0, rowdet.fd_seqM})
                            End If
                        Next
                    End If

                    If .Rows.Count > 3 Then
                        rowdet = CType(.Rows(3), data.formula_detailRow)
                        For i = 0 To UBound(str)
                            If str(i) = rowdet.fd_ftype Then
                                i3.Text = rowdet.fd_ftype
                                TextRec3.Text = Nothing
                                TextRec3.Enabled = True
                                f.Rows.Add(New Object() {rowdet.fd_ftype, rowdet.fd_item, 0, rowdet.fd_seqM})
                            End If
                        Next
                    End If

                    If .Rows.Count > 4 Then
                        rowdet = CType(.Rows(4), data.formula_detailRow)
                        For i = 0 To UBound(str)
                            If str(i) = rowdet.fd_ftype Then
                                i4.Text = rowdet.fd_ftype
                                TextRec4.Text = Nothing
                                TextRec4.Enabled = True
                                f.Rows.Add(New Object() {rowdet.fd_ftype, rowdet.fd_item, 0, rowdet.fd_seqM})
                            End If
                        Next
                    End If

                    If .Rows.Count > 5 Then
                        rowdet = CType(.Rows(5), data.formula_detailRow)
                        For i = 0 To UBound(str)
                            If str(i) = rowdet.fd_ftype Then
                                i5.Text = rowdet.fd_ftype
                                TextRec5.Text = Nothing
                                TextRec5.Enabled = True
                                f.Rows.Add(New Object() {rowdet.fd_ftype, rowdet.fd_item, 0, rowdet.fd_seqM})
                            End If
                        Next
                    End If

                    If .Rows.Count > 6 Then
                        rowdet = CType(.Rows(6), data.formula_detailRow)
                        For i = 0 To UBound(str)
                            If str(i) = rowdet.fd_ftype Then
                                i6.Text = rowdet.fd_ftype
                                TextRec6.Text = Nothing
                                TextRec6.Enabled = True
                                f.Rows.Add(New Object() {rowdet.fd_ftype, rowdet.fd_item, 0, rowdet.fd_seqM})
                            End If
                        Next
                    End If

                    If .Rows.Count > 7 Then
                        rowdet = CType(.Rows(7), data.formula_detailRow)
                        For i = 0 To UBound(str)
                            If str(i) = rowdet.fd_ftype Then
                                i7.Text = rowdet.fd_ftype
                                TextRec7.Text = Nothing
                                TextRec7.Enabled = True
                                f.Rows.Add(New Object() {rowdet.fd_ftype, rowdet.fd_item, 0, rowdet.fd_seqM})
                            End If
                        Next
                    End If

                    If .Rows.Count > 8 Then
                        rowdet = CType(.Rows(8), data.formula_detailRow)
                        For i = 0 To UBound(str)
                            If str(i) = rowdet.fd_ftype Then
                                i8.Text = rowdet.fd_ftype
                                TextRec8.Text = Nothing
                                TextRec8.Enabled = True
                                f.Rows.Add(New Object() {rowdet.fd_ftype, rowdet.fd_item, 0, rowdet.fd_seqM})
                            End If
                        Next
                    End If

                    If .Rows.Count > 9 Then
                        rowdet = CType(.Rows(9), data.formula_detailRow)
                        For i = 0 To UBound(str)
                            If str(i) = rowdet.fd_ftype Then
                                i9.Text = rowdet.fd_ftype
                                TextRec9.Text = Nothing
                                TextRec9.Enabled = True
                                f.Rows.Add(New Object() {rowdet.fd_ftype, rowdet.fd_item, 0, rowdet.fd_seqM})
                            End If
                        Next
                    End If

                    If .Rows.Count > 10 Then
                        rowdet = CType(.Rows(10), data.formula_detailRow)
                        For i = 0 To UBound(str)
                            If str(i) = rowdet.fd_ftype Then
                                i10.Text = rowdet.fd_ftype
                                TextRec10.Text = Nothing
                                TextRec10.Enabled = True
                                f.Rows.Add(New Object() {rowdet.fd_ftype, rowdet.fd_item, 0, rowdet.fd_seqM})
                            End If
                        Next
                    End If

                    If .Rows.Count > 11 Then
                        rowdet = CType(.Rows(11), data.formula_detailRow)
                        For i = 0 To UBound(str)
                            If str(i) = rowdet.fd_ftype Then
                                i11.Text = rowdet.fd_ftype
                                TextRec11.Text = Nothing
                                TextRec11.Enabled = True
                                f.Rows.Add(New Object() {rowdet.fd_ftype, rowdet.fd_item, 0, rowdet.fd_seqM})
                            End If
                        Next
                    End If
                End With

                ' Subtype codes are folded to their base code in f only, while the slot labels
                ' keep the original code. For example, N2 becomes N, S4 becomes S and Z3 becomes
                ' ZN. CA, CU, FE, MG, MN, ES, the L codes, W and CM pass unchanged, and the
                ' low-cost branch does no folding.
                For Each rowf As DataRow In f.Rows
                    If rowf(0).ToString.StartsWith("N") Then rowf(0) = "N"
                    If rowf(0).ToString.StartsWith("P") Then rowf(0) = "P"
                    If rowf(0).ToString.StartsWith("K") Then rowf(0) = "K"
                    If rowf(0).ToString.StartsWith("S") Then rowf(0) = "S"
                    If rowf(0).ToString.StartsWith("B") Then rowf(0) = "B"
                    ' ZN itself starts with Z and is rewritten to the same value.
                    If rowf(0).ToString.StartsWith("Z") Then rowf(0) = "ZN"
                Next
            End If

        Catch ex As Exception
            ' The exception is reported and not rethrown. Slots and f rows set before the failure
            ' stay as they were.
            ShowEx(ex, False, Nothing)
        Finally
            ' Runs whether loading succeeded or failed.
            rowmast = Nothing

            rowdet = Nothing
        End Try
    End Sub

End Class
