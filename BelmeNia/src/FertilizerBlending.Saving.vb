' Saves, and fills in defaults for, the lines of a blend held in the form's Blend dataset.
' SetItemDefault fills one blend_detail row from the item master, the item balance at loc and the
' item source; this sets bd_code, which ServiceDefaults reads to recompute rows coded "S".
' SaveBlend copies the used detail rows and the form's controls into fresh master and detail
' tables, scaling quantities by dFactor. It then deletes what is stored under the blend number and
' account and writes the new rows. The methods share the form fields acres, loc, liquid and
' blendtype, and the setting BlendNext.
Imports BelmeNia.Helpers
Partial Public Class FertilizerBlending
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' dFactor scales amounts, rates, quantities, total weight, quantity and batches, so a factor
    ''' of 0.5 halves each; a nonzero wholesaleSeq turns the comments and pick number into a
    ''' wholesale sequence label instead of the form's text.
    ''' </summary>
    Private Sub SaveBlend(ByVal dFactor As Double, Optional ByVal wholesaleSeq As Double = 0, Optional ByVal totalSeq As Double = 0)
        Dim ba As New dataTableAdapters.blend_masterTableAdapter
        Dim bd As New dataTableAdapters.blend_detailTableAdapter
        Dim m As New data.blend_masterDataTable
        Dim d As New data.blend_detailDataTable
        Dim mr As data.blend_masterRow
        Dim rd As data.blend_detailRow
        ' Counts only rows with bd_use set, so saved bd_seq values run 1, 2, 3 with no gaps where
        ' rows were skipped.
        Dim seq As Integer = 1

        Try
            ' clean up blend detail

            bid = TextBlendNumber.Text

            ' update the detail
            For Each r As DataRow In Blend.Tables("blend_detail").Rows

                If r("bd_use") = True Then

                    rd = d.Newblend_detailRow
                    rd.bd_bid = bid
                    rd.bd_account = ComboAccount.SelectedValue
                    rd.bd_seq = seq

                    rd.bd_printseq = r("bd_printseq")
                    rd.bd_item = r("bd_item")
                    rd.bd_code = r("bd_code")
                    ' A fertilizer row that is not rolled up is saved with code "R", so the Select
                    ' Case below and later readers see it as "R".
                    If (r("bd_code") = "F" And r("bd_rollup") = False) Then
                        rd.bd_code = "R"
                    End If
                    rd.bd_price = r("bd_price")
                    ' For example, with bd_amount 200 and dFactor 0.5 the saved amount is 100;
                    ' price and cost stay per unit and are not scaled.
                    rd.bd_amount = r("bd_amount") * dFactor
                    rd.bd_cost = r("bd_cost")

                    Select Case rd.bd_code
                        Case "A"
                            rd.bd_rate = r("bd_rate") * dFactor
                            rd.bd_qty = r("bd_QB") * dFactor
                            rd.bd_ua = r("bd_UA")
                            rd.bd_us = r("bd_US")
                        Case "F"
                            rd.bd_rate = r("bd_rate") * dFactor
                            rd.bd_qty = r("bd_QB") * dFactor
                            rd.bd_ua = r("bd_UA")
                            rd.bd_us = r("bd_US")
                        Case "R"
                            rd.bd_rate = r("bd_rate") * dFactor
                            rd.bd_qty = r("bd_QB") * dFactor
                            rd.bd_ua = r("bd_UA")
                            rd.bd_us = r("bd_US")
                        Case Else
                            rd.bd_rate = r("bd_rate") * dFactor
                            rd.bd_qty = r("bd_QB") * dFactor
                            rd.bd_ua = r("bd_UA")
                            rd.bd_us = r("bd_US")
                    End Select


                    ' get requested amount
                    If r("bd_requested") = 0 Then
                        For Each ra As DataRow In f.Rows
                            If ra("item") = r("bd_item") Then
                                If Not IsDBNull(ra("reqd")) Then

                                    ' For blend type "P" without the AgronomyLiquidAsLBS setting,
                                    ' reqd is multiplied by the row weight, for example 5 × 8.5 =
                                    ' 42.5; a blend type other than U, P or A leaves bd_requested
                                    ' unset.
                                    Select Case blendtype
                                        Case "U"
                                            rd.bd_requested = ra("reqd")

                                        Case "P"
                                            If Not My.Settings.AgronomyLiquidAsLBS Then
                                                rd.bd_requested = ra("reqd") * r("bd_weight")
                                            Else
                                                rd.bd_requested = ra("reqd")
                                            End If
                                        Case "A"
                                            rd.bd_requested = ra("reqd")
                                    End Select

                                End If

                            End If

                        Next
                    Else
                        rd.bd_requested = r("bd_requested")
                    End If

                    rd.bd_type = r("bd_ftype")

                    ' update analysis

                    Select Case rd.bd_type
                        Case "N"
                            rd.bd_analysis = ga.N
                        Case "P"
                            rd.bd_analysis = ga.P
                        Case "K"
                            rd.bd_analysis = ga.K
                        Case "B"
                            rd.bd_analysis = ga.B
                        Case "CA"
                            rd.bd_analysis = ga.CA
                        Case "CU"
                            rd.bd_analysis = ga.CU
                        Case "FE"
                            rd.bd_analysis = ga.FE
                        Case "MG"
                            rd.bd_analysis = ga.MG
                        Case "MN"
                            rd.bd_analysis = ga.MN
                        Case "S"
                            rd.bd_analysis = ga.S
                        Case "ZN"
                            rd.bd_analysis = ga.ZN

                    End Select

                    If r("bd_use") = True Then
                        rd.bd_used = 1
                    Else
                        rd.bd_used = 0
                    End If

                    d.Rows.Add(rd)

                    seq += 1

                End If

            Next


            ' update the master
            mr = m.Newblend_masterRow
            ' The master row takes its blend number and account from the same sources as the
            ' detail rows, so both can be deleted together by that pair below.
            mr.bm_bid = bid

            mr.bm_account = ComboAccount.SelectedValue
            mr.bm_acres = acres
            If wholesaleSeq <> 0 Then
                ' With wholesaleSeq 3 and totalSeq 12 this gives "Wholesale order 03 of 12
                ' (Contract # <contract>-12)"; the trailing total is not padded.
                mr.bm_comments = String.Format("Wholesale order {0} of {1} (Contract # {2}-{3})", wholesaleSeq.ToString.PadLeft(2, "0"), totalSeq.ToString.PadLeft(2, "0"), TextWholesaleContract.Text, totalSeq)
            Else
                mr.bm_comments = TextBlendComments.Text
            End If
            mr.bm_formula = formula
            mr.bm_orderdate = DateTimeOrder.Value.ToShortDateString
            ' The label text is converted to a number, scaled and rounded to two decimals, for
            ' example "12.5" with dFactor 0.5 gives 6.25.
            mr.bm_qty = FormatNumber(LabelTP.Text * dFactor, 2)
            mr.bm_weight = FormatNumber(LabelWeight.Text * dFactor, 2)
            mr.bm_N = ga.N
            mr.bm_P = ga.P
            mr.bm_K = ga.K
            mr.bm_S = ga.S
            mr.bm_blendtype = blendtype
            mr.bm_item = TextBlendItem.Text
            mr.bm_comment1 = TextComments1.Text
            mr.bm_comment2 = TextComments2.Text
            mr.bm_comment3 = TextComments3.Text
            mr.bm_comment4 = TextComments4.Text
            mr.bm_loc = loc
            If wholesaleSeq <> 0 Then
                mr.bm_pickno = $"{wholesaleSeq.ToString.PadLeft(2, "0")} of {totalSeq.ToString.PadLeft(2, "0")}"
            Else
                mr.bm_pickno = TextPickNumber.Text
            End If
            mr.bm_grid = TextGrid.Text
            If CheckMarkFilled.Checked = True Then
                mr.bm_filled = 1
                mr.bm_pulled = 1
            Else
                mr.bm_filled = 0
                mr.bm_pulled = 0
            End If
            ' A non-numeric salesperson entry leaves bm_salesman unassigned on the new row.
            If IsNumeric(TextSalesperson.Text) Then
                mr.bm_salesman = TextSalesperson.Text
            End If
            If liquid = True Then
                mr.bm_liquid = 1
            Else
                mr.bm_liquid = 0
            End If
            ' Each unselected combo saves 0 for numeric keys or an empty string for text keys.
            If ComboSplitGroups.SelectedIndex >= 0 Then
                mr.bm_split = ComboSplitGroups.SelectedValue
            Else
                mr.bm_split = 0
            End If
            If ComboFarm.SelectedIndex >= 0 Then
                mr.bm_farm = ComboFarm.SelectedValue
            Else
                mr.bm_farm = ""
            End If

            If ComboField.SelectedIndex >= 0 Then
                mr.bm_field = ComboField.SelectedValue
            Else
                mr.bm_field = ""
            End If
            If ComboCrop.SelectedIndex >= 0 Then
                mr.bm_crop = ComboCrop.SelectedValue
            Else
                mr.bm_crop = ""
            End If
            If ComboApplicator.SelectedIndex >= 0 Then
                mr.bm_operator = ComboApplicator.SelectedValue
                mr.bm_license = TextLicenseNumber.Text
                mr.bm_expdate = DateExpires.Value
            Else
                ' With no applicator chosen, the operator is 0, but a license number typed into
                ' the box is still saved with its expiry date.
                mr.bm_operator = 0

                If Not TextLicenseNumber.Text = Nothing Then
                    mr.bm_license = TextLicenseNumber.Text
                    mr.bm_expdate = DateExpires.Value
                End If

            End If

            If ComboMachine.SelectedIndex >= 0 Then
                mr.bm_machine = ComboMachine.SelectedValue
            Else
                mr.bm_machine = 0
            End If

            ' CShort rounds halves to the even number, so 3 batches with dFactor 0.5 gives 1.5 and
            ' saves 2, while 5 with 0.5 gives 2.5 and also saves 2.
            If Not IsNumeric(TextBatches.Text) Then
                mr.bm_batches = 1
            Else
                mr.bm_batches = CShort(TextBatches.Text * dFactor)
            End If

            mr.bm_vrt = CheckVRT.Checked
            mr.bm_modified = 1
            mr.bm_updated = Date.Now
            m.Rows.Add(mr)

            ' Removing the stored master and detail rows for this blend and account first makes a
            ' resave replace the blend rather than add a second copy; the new rows are all in the
            ' Added state, so Update inserts them.
            ba.Delete_Blend_Account(bid, ComboAccount.SelectedValue)
            bd.Delete_Blend_Account(bid, ComboAccount.SelectedValue)

            ba.Update(m)
            bd.Update(d)
            ' Only when the saved number is the current BlendNext value is UpdateNextBlend called;
            ' the box is then loaded with whatever BlendNext holds after that.
            If bid = My.Settings.BlendNext Then
                UpdateNextBlend(bid)
            End If
            TextBlendNumber.Text = My.Settings.BlendNext

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' The adapters and tables are disposed whether or not the save succeeded.
            ba.Dispose()
            bd.Dispose()
            m.Dispose()
            d.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Recomputes rate and quantities in place for every service row ("S") from the per-acre or
    ''' per-ton unit; other rows are left untouched.
    ''' </summary>
    Private Sub ServiceDefaults()
        Try

            For Each r As DataRow In Blend.Tables("blend_detail").Rows

                If r("bd_code") = "S" Then
                    Select Case r("bd_UA")
                        ' Per-acre units charge one unit per acre, so all three quantities equal
                        ' acres.
                        Case "ACR"
                            r("bd_rate") = 1
                            r("bd_QR") = acres
                            r("bd_QB") = acres
                            r("bd_QS") = acres
                        Case "AC"
                            r("bd_rate") = 1
                            r("bd_QR") = acres
                            r("bd_QB") = acres
                            r("bd_QS") = acres
                        Case "TON"
                            ' Per-ton units spread the total tons over the acres, for example 40
                            ' tons over 80 acres gives a rate of 0.5 with each quantity 40.
                            r("bd_rate") = LabelTT.Text / acres
                            r("bd_QR") = LabelTT.Text
                            r("bd_QB") = LabelTT.Text
                            r("bd_QS") = LabelTT.Text
                        Case "TN"
                            r("bd_rate") = LabelTT.Text / acres
                            r("bd_QR") = LabelTT.Text
                            r("bd_QB") = LabelTT.Text
                            r("bd_QS") = LabelTT.Text
                        Case Else
                            ' Any other unit is charged once for the whole blend, for example a
                            ' rate of 1/80 = 0.0125 on 80 acres with each quantity 1.
                            r("bd_rate") = 1 / acres
                            r("bd_QR") = 1
                            r("bd_QB") = 1
                            r("bd_QS") = 1
                    End Select
                End If
            Next


        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills r from item_master by item, item_balance by item and loc, and item_source by item; the
    ''' acres parameter, not the form field, sizes the quantities, and an item missing from
    ''' item_master leaves r unchanged.
    ''' </summary>
    Private Sub SetItemDefault(ByVal r As DataRow, ByVal acres As Double)
        Dim m As data.item_masterRow
        Dim b As data.item_balanceRow
        Dim Source As data.item_sourceRow
        Dim IsGal As Boolean = False

        Try
            m = Data.item_master.Rows.Find(New Object() {r("bd_item")})
            b = Data.item_balance.Rows.Find(New Object() {r("bd_item"), loc})
            Source = Data.item_source.Rows.Find(New Object() {r("bd_item")})

            If Not m Is Nothing Then
                r("bd_desc") = m.im_desc
                ' Fertilizer items get code "F", pound units, a 2000 conversion and rollup, and
                ' may be overridden below by the chemical or service rules.
                If m.im_fertilizer = 1 Then
                    r("bd_code") = "F"
                    r("bd_blend") = True
                    r("bd_UA") = "LBS"
                    r("bd_convert") = 2000
                    r("bd_rollup") = True
                End If

                If Not b Is Nothing Then
                    r("bd_price") = b.ib_upr
                    r("bd_cost") = b.ib_cost
                    ' A gallon stocking unit at this location makes the item be treated like a
                    ' liquid when its weight is placed below.
                    If b.ib_sunit = "GA" Or b.ib_sunit = "GAL" Then
                        IsGal = True
                    End If
                End If

                If Not Source Is Nothing Then
                    ' For liquid blends or gallon items the source weight goes into bd_weight with
                    ' density 1; otherwise it goes into bd_density with weight 1, and with no
                    ' source row both are 1.
                    If liquid Or IsGal Then
                        r("bd_weight") = Source.is_weight
                        r("bd_density") = 1
                    Else
                        r("bd_weight") = 1
                        r("bd_density") = Source.is_weight
                    End If
                Else
                    r("bd_weight") = 1
                    r("bd_density") = 1
                End If


                If Not b Is Nothing Then

                    ' The chemical and service codes are only applied when a balance row exists,
                    ' since their application unit comes from it; an item flagged as both chemical
                    ' and service ends up "S".
                    If m.im_chemical = 1 Then
                        r("bd_code") = "A"
                        r("bd_blend") = True
                        r("bd_UA") = b.ib_aunit
                    End If

                    ' Items with none of the three flags are also treated as services.
                    If m.im_service = 1 Or (m.im_fertilizer = 0 And m.im_chemical = 0 And m.im_service = 0) Then
                        r("bd_code") = "S"
                        r("bd_UA") = b.ib_aunit
                    End If

                    r("bd_US") = b.ib_sunit
                    ' A nonzero default quantity becomes the rate and, times acres, the requested
                    ' and blend quantities, for example 2 × 80 = 160; bd_QS is not set here.
                    If Not b.ib_quantity = 0 Then
                        r("bd_rate") = b.ib_quantity
                        r("bd_QR") = b.ib_quantity * acres
                        r("bd_QB") = b.ib_quantity * acres
                    End If
                End If
                If r("bd_UA") = Nothing Then
                End If
                If r("bd_US") = Nothing Then
                End If
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            m = Nothing
            b = Nothing
            Source = Nothing
        End Try
    End Sub

End Class
