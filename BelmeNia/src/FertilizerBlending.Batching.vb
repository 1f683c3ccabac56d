' Splits a blend's total pounds (LabelTP) or gallons (LabelTG) into batch rows, adjusts each
' blend_detail row's quantities, and prices the result into the cost labels. CalcBatches fills the
' "batches" table and the Me.factors array, where each entry is that batch's fraction of the
' total. CalcBlenderAdjustments sets bd_QB, bd_rate and bd_QS, optionally rounding fertilizer
' quantities to a per-batch precision. CalcPrice multiplies bd_price by the bd_QS written there.
' The methods share TextBatchSize, ComboBatchUnit (0 pounds, 1 gallons), ComboBatchType (0 equal
' batches, 1 full batches plus a remainder) and the acres field; CalcBatches rewrites
' TextBatchSize from any override before the adjustments read it.
Partial Public Class FertilizerBlending
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the "batches" table for the current totals and batch settings, sets TextBatches to
    ''' the number of rows, and sizes Me.factors so each entry holds one batch's share of the whole
    ''' blend.
    ''' </summary>
    Private Sub CalcBatches()

        Dim c As Double
        Dim totals As Double
        Dim row As DataRow
        Dim i As Integer
        Dim lbs As Double
        Dim galls As Double
        Dim batches As Double
        Dim batchsize As Double

        lbs = CDbl(LabelTP.Text)
        galls = CDbl(LabelTG.Text)
        ' Pounds per gallon of the whole blend; for 10000 lbs in 1000 gal this is 10, and it
        ' converts every batch between pounds and gallons below.
        Dim w_g2w As Double = CDbl(LabelTP.Text) / CDbl(LabelTG.Text)

        ' A numeric override is a batch count, not a size, so it is turned into a size: 10000 lbs
        ' with an override of 4 gives 2500; CInt rounds that size to a whole number.
        If IsNumeric(TextBatchOverride.Text) Then
            If ComboBatchUnit.SelectedIndex = 0 Then
                TextBatchSize.Text = CInt(CDbl(LabelTP.Text) / CDbl(TextBatchOverride.Text))
            Else
                ' Dividing pounds per batch by pounds per gallon gives gallons per batch, so 10000
                ' lbs at 10 lbs/gal with 4 batches gives 250 gal.
                TextBatchSize.Text = CInt(CDbl(LabelTP.Text) / CDbl(TextBatchOverride.Text) / w_g2w)
            End If
        End If

        ' Read after the override so an override always wins; these conversions sit outside the
        ' Try, so non-numeric label or box text throws to the caller instead of reaching ShowEx.
        batchsize = CDbl(TextBatchSize.Text)

        Try

            ' The old rows are cleared before the zero check, so a zero-pound blend leaves the
            ' table empty rather than stale.
            Me.Blend.Tables("batches").Rows.Clear()

            If lbs = 0 Then
                Exit Sub
            End If

            Select Case ComboBatchUnit.SelectedIndex
                Case 0
                    Select Case ComboBatchType.SelectedIndex
                        Case 0

                            ' Equal batches: c is 1/batches, so 10000 lbs with a 3000 lb size and
                            ' 4 batches from RoundUp gives c = 0.25 and four 2500 lb rows.
                            If lbs <= batchsize Then
                                c = 1
                                batches = 1
                            Else
                                'number of batches
                                batches = RoundUp(lbs / batchsize)
                                'factor used for first to next to last
                                c = lbs / batches / lbs
                            End If

                            For i = 1 To CInt(batches)
                                row = Me.Blend.Tables("batches").NewRow
                                row("b_seq") = i
                                row("b_lbs") = lbs * c
                                ' The gallon column is filled only when the pounds-per-gallon
                                ' ratio is nonzero, leaving b_gal unset otherwise.
                                If Not w_g2w = 0 Then
                                    row("b_gal") = lbs * c / w_g2w
                                End If
                                Me.Blend.Tables("batches").Rows.Add(row)
                                totals += lbs * c
                            Next

                            TextBatches.Text = batches

                            'redimension factors
                            ReDim factors(batches - 1)
                            ' Every batch carries the same share c, so all entries of factors are
                            ' equal and sum to 1.
                            For i = 0 To UBound(Me.factors)
                                factors(i) = c
                            Next
                        Case 1
                            ' When the total fits in one batch, batchsize is reset to the total so
                            ' the single row carries all of it and factors holds just the value 1.
                            If lbs <= batchsize Then
                                c = 1
                                batches = 1
                                ReDim factors(batches - 1)
                                factors(0) = c
                                batchsize = lbs
                            Else
                                'number of batches
                                batches = RoundDown(lbs / batchsize)
                                'redimension factors
                                ReDim factors(batches)
                            End If

                            ' Each full batch carries exactly batchsize, and c becomes its share
                            ' of the total; when the total is split, factors was sized with one
                            ' extra slot for a possible remainder.
                            For i = 1 To CInt(batches)
                                row = Me.Blend.Tables("batches").NewRow
                                row("b_seq") = i
                                row("b_lbs") = batchsize
                                If Not w_g2w = 0 Then
                                    row("b_gal") = batchsize / w_g2w
                                End If
                                Me.Blend.Tables("batches").Rows.Add(row)
                                totals += batchsize

                                'update batches
                                TextBatches.Text = batches

                                'calculate factor
                                c = batchsize / CDbl(LabelTP.Text)

                            Next

                            'add lower level factors
                            For i = 0 To UBound(Me.factors) - 1
                                ' Fills every slot but the last with the full-batch share; in the
                                ' single-batch case UBound - 1 is -1, so this loop is skipped and
                                ' factors(0) stays 1.
                                factors(i) = c
                            Next

                            'handle remainder as last batch
                            If CDbl(Me.LabelTP.Text) - totals > 0 Then

                                'add remainder as batch
                                row = Me.Blend.Tables("batches").NewRow
                                ' For 10000 lbs with a 3000 lb size and 3 full batches from
                                ' RoundDown, totals is 9000, so a fourth row of 1000 lbs is added
                                ' with factor 0.1; with no remainder the last factors slot stays 0
                                ' and TextBatches shows only the full count.
                                row("b_seq") = batches + 1
                                row("b_lbs") = CDbl(Me.LabelTP.Text) - totals
                                If Not w_g2w = 0 Then
                                    row("b_gal") = (CDbl(Me.LabelTP.Text) - totals) / w_g2w
                                End If
                                Me.Blend.Tables("batches").Rows.Add(row)
                                TextBatches.Text = batches + 1

                                'calc remainder factor
                                c = (CDbl(LabelTP.Text) - totals) / CDbl(LabelTP.Text)
                                factors(UBound(Me.factors)) = c

                            End If
                    End Select

                ' The gallon unit mirrors the pound branches but measures the total and batch size
                ' in gallons (LabelTG).
                Case 1
                    Select Case ComboBatchType.SelectedIndex
                        Case 0

                            ' The share c is computed from gallons, but since it is a fraction of
                            ' the whole the rows below still apply it to pounds; 1000 gal at a 300
                            ' gal size with 4 batches gives c = 0.25 and rows of 2500 lbs.
                            If galls <= batchsize Then
                                c = 1
                                batches = 1
                            Else
                                'number of batches
                                batches = RoundUp(galls / batchsize)
                                'factor used for first to next to last
                                c = galls / batches / galls
                            End If

                            'redimension factors
                            ReDim factors(batches - 1)
                            For i = 0 To UBound(Me.factors)
                                factors(i) = c
                            Next

                            For i = 1 To CInt(batches)
                                row = Me.Blend.Tables("batches").NewRow
                                row("b_seq") = i
                                row("b_lbs") = lbs * c
                                If Not w_g2w = 0 Then
                                    row("b_gal") = lbs * c / w_g2w
                                End If
                                Me.Blend.Tables("batches").Rows.Add(row)
                                totals += lbs * c
                            Next

                            TextBatches.Text = batches

                            'redimension factors
                            ReDim factors(batches - 1)
                            For i = 0 To UBound(Me.factors)
                                factors(i) = c
                            Next

                        Case 1
                            ' As in the pound case, a total that fits becomes one batch of the
                            ' whole volume with a factor of 1.
                            If galls <= batchsize Then
                                c = 1
                                batches = 1
                                ReDim factors(batches - 1)
                                factors(0) = c
                                batchsize = galls
                            Else
                                'number of batches
                                batches = RoundDown(galls / batchsize)
                                'redimension factors
                                ReDim factors(batches)
                            End If

                            For i = 1 To CInt(batches)
                                row = Me.Blend.Tables("batches").NewRow
                                row("b_seq") = i
                                ' Here batchsize is in gallons, so pounds are gallons times pounds
                                ' per gallon: 300 gal at 10 lbs/gal gives 3000 lbs.
                                row("b_lbs") = batchsize * w_g2w
                                If Not w_g2w = 0 Then
                                    row("b_gal") = batchsize
                                End If
                                Me.Blend.Tables("batches").Rows.Add(row)
                                totals += batchsize

                                'update batches
                                TextBatches.Text = batches

                                'calculate factor
                                c = batchsize / CDbl(LabelTG.Text)

                            Next

                            'add lower level factors
                            For i = 0 To UBound(Me.factors) - 1
                                factors(i) = c
                            Next

                            'handle remainder as last batch
                            If CDbl(LabelTG.Text) - totals > 0 Then

                                'add remainder as batch
                                row = Me.Blend.Tables("batches").NewRow
                                ' The leftover gallons become the last row, converted to pounds
                                ' the same way; 1000 gal minus 900 gal in full batches leaves 100
                                ' gal, or 1000 lbs at 10 lbs/gal.
                                row("b_seq") = batches + 1
                                row("b_lbs") = (CDbl(LabelTG.Text) - totals) * w_g2w
                                If Not w_g2w = 0 Then
                                    row("b_gal") = (CDbl(LabelTG.Text) - totals)
                                End If
                                Me.Blend.Tables("batches").Rows.Add(row)
                                TextBatches.Text = batches + 1

                                'calc remainder factor
                                c = (CDbl(LabelTG.Text) - totals) / CDbl(LabelTG.Text)
                                ' The remainder factor fills the extra slot reserved when factors
                                ' was sized with upper bound batches.
                                factors(UBound(Me.factors)) = c
                            End If
                    End Select

            End Select


        Catch ex As Exception
            ' A failure here is shown without rethrowing, so the table and factors may be left
            ' partly rebuilt.
            ShowEx(ex, False, Nothing)
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' For every blend_detail row, copies the required quantity bd_QR into the blended quantity
    ''' bd_QB, derives the per-acre rate and the sold quantity bd_QS, then may round fertilizer rows
    ''' so each batch gets an even amount.
    ''' </summary>
    Private Sub CalcBlenderAdjustments()

        Dim r As Double, RoundFactor As Double, RemFactor As Double

        Dim drv As DataRow

        Try

            For Each drv In Me.Blend.Tables("blend_detail").Rows

                ' Fertilizer rows hold their quantity in pounds, so the sold quantity is converted
                ' from pounds.
                If drv("bd_code") = "F" Then

                    drv("bd_QB") = drv("bd_QR")
                    drv("bd_rate") = drv("bd_QB") / acres

                    ' For gallon units, pounds are divided by bd_weight (pounds per gallon): 500
                    ' lbs at weight 10 gives 50 gal.
                    If drv("bd_US") = "GAL" Or drv("bd_US") = "GA" Then
                        drv("bd_rate") = drv("bd_QB") / acres
                        drv("bd_QS") = drv("bd_QB") / drv("bd_weight")
                    Else
                        drv("bd_rate") = drv("bd_QB") / acres
                        drv("bd_QS") = uc.Convert("LBS", drv("bd_US"), drv("bd_QB"))
                    End If
                Else

                    ' Other rows convert from their own unit bd_UA to the sold unit bd_US.
                    drv("bd_QB") = drv("bd_QR")
                    drv("bd_rate") = drv("bd_QB") / acres
                    drv("bd_QS") = uc.Convert(drv("bd_UA"), drv("bd_US"), drv("bd_QB"))

                End If

                ' The empty Then branch means no rounding at all when the BlendRanco setting is on
                ' or the no-round box is checked.
                If My.Settings.BlendRanco Or CheckNoRound.Checked Then
                Else

                    'adjust rows for rounding
                    If drv("bd_code") = "F" Then

                        'adjust rows for rounding
                        If ComboBatchType.SelectedIndex = 0 Then


                            If ComboBatchUnit.SelectedIndex = 0 Then
                                ' r is the number of batches, recomputed from the totals and
                                ' TextBatchSize the same way CalcBatches does, and replaced by the
                                ' override count when one is given.
                                r = RoundUp(CDbl(LabelTP.Text) / CDbl(TextBatchSize.Text))
                            Else
                                r = RoundUp(CDbl(LabelTG.Text) / CDbl(TextBatchSize.Text))
                            End If
                            If IsNumeric(TextBatchOverride.Text) Then
                                r = CDbl(TextBatchOverride.Text)
                            End If

                            ' A zero batch count skips rounding, which also avoids dividing by
                            ' zero below.
                            If Not r = 0 Then
                                If ComboBatchUnit.SelectedIndex = 0 Then
                                    ' Each batch's share is rounded with RoundValue at the
                                    ' precision chosen in ComboRound, then multiplied back: 1003
                                    ' lbs over 4 batches is 250.75, and rounding that to 251 gives
                                    ' bd_QB = 1004.
                                    drv("bd_QB") = RoundValue(CDbl(drv("bd_QR") / r), CShort(ComboRound.SelectedIndex)) * r
                                Else
                                    ' In gallon mode the per-batch share is converted to gallons
                                    ' by bd_weight before rounding and back to pounds after, so
                                    ' the rounding applies to gallons per batch.
                                    drv("bd_QB") = RoundValue(CDbl(drv("bd_QR") / r / drv("bd_weight")), CShort(ComboRound.SelectedIndex)) * drv("bd_weight") * r
                                End If

                                If drv("bd_US") = "GAL" Or drv("bd_US") = "GA" Then
                                    drv("bd_rate") = drv("bd_QB") / acres
                                    drv("bd_QS") = drv("bd_QB") / drv("bd_weight")
                                Else
                                    drv("bd_rate") = drv("bd_QB") / acres
                                    drv("bd_QS") = uc.Convert("LBS", drv("bd_US"), drv("bd_QB"))
                                End If
                            End If

                            'adjust rows for rounding
                        Else
                            ' With full batches plus a remainder, r counts only the full batches.
                            If ComboBatchUnit.SelectedIndex = 0 Then
                                r = RoundDown(CDbl(LabelTP.Text) / CDbl(TextBatchSize.Text))
                            Else
                                r = RoundDown(CDbl(LabelTG.Text) / CDbl(TextBatchSize.Text))
                            End If

                            If IsNumeric(TextBatchOverride.Text) Then
                                r = CDbl(TextBatchOverride.Text)
                            End If

                            ' RoundFactor is the part of the total held in full batches and
                            ' RemFactor the leftover part; for 10000 lbs, a 3000 lb size and r =
                            ' 3, they are 0.9 and 0.1, and the two products below add to bd_QR
                            ' times 1.0.
                            RoundFactor = CDbl(TextBatchSize.Text * r) / CDbl(LabelTP.Text)
                            RemFactor = (CDbl(LabelTP.Text) - (CDbl(TextBatchSize.Text) * r)) / CDbl(LabelTP.Text)

                            If Not r = 0 Then

                                If drv("bd_US") = "GAL" Or drv("bd_US") = "GA" Then
                                    drv("bd_QB") = drv("bd_QR") * RoundFactor
                                    drv("bd_QB") += drv("bd_QR") * RemFactor
                                    drv("bd_rate") = drv("bd_QB") / acres
                                    drv("bd_QS") = uc.Convert("LBS", drv("bd_US"), drv("bd_QB"))
                                Else
                                    drv("bd_QB") = drv("bd_QR") * RoundFactor
                                    drv("bd_QB") += drv("bd_QR") * RemFactor
                                    drv("bd_rate") = drv("bd_QB") / acres
                                    drv("bd_QS") = uc.Convert(drv("bd_UA"), drv("bd_US"), drv("bd_QB"))
                                End If
                            End If

                        End If
                    Else
                        ' Non-fertilizer rows keep bd_QB as copied from bd_QR; only their sold
                        ' quantity is recomputed.
                        drv("bd_QS") = uc.Convert(drv("bd_UA"), drv("bd_US"), drv("bd_QB"))
                    End If
                End If
            Next

        Catch ex As Exception
            ' Errors are shown and the loop stops, so rows after the failing one keep their
            ' previous quantities.
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Totals the amounts of every row marked bd_use into fertilizer, chemical and service groups
    ''' and writes totals and per-acre and per-ton figures to the labels; when reprice is True,
    ''' non-custom prices are looked up again first.
    ''' </summary>
    Private Sub CalcPrice(ByVal reprice As Boolean)

        Dim total_cost As Double
        Dim total_fert As Double
        Dim total_chem As Double
        Dim total_serv As Double
        Dim ppag As Double
        Dim ptag As Double
        Dim fpag As Double
        Dim cpag As Double
        Dim spag As Double

        Dim drv As DataRow

        Dim totalCost As Double

        Try

            For Each drv In Me.Blend.Tables("blend_detail").Rows

                If drv("bd_use") = True Then

                    'iterate through loads and summarize totals
                    If reprice Then
                        ' Rows with a custom price keep it; otherwise a selected price level takes
                        ' precedence over the account's item price.
                        If drv("bd_customprice") = False Then
                            If Not ComboPriceLevel.SelectedIndex = -1 Then
                                drv("bd_price") = ItemPriceLevelPrice(drv("bd_item"), ComboPriceLevel.SelectedValue)
                            Else
                                drv("bd_price") = ItemPrice(drv("bd_item"), ComboAccount.SelectedValue, 0, False)
                            End If
                        End If
                    End If
                    ' The amount is rounded to 2 decimals and capped at 999999.99.
                    drv("bd_amount") = FormatNumber(drv("bd_price") * drv("bd_QS"), 2, , , )
                    If drv("bd_amount") > 999999.99 Then
                        drv("bd_amount") = 999999.99
                    End If
                    ' F and R rows count as fertilizer, C and A as chemical, and S and any other
                    ' code as service; every row also adds to total_cost.
                    Select Case drv("bd_code")
                        Case "F"
                            total_cost += drv("bd_amount")
                            total_fert += drv("bd_amount")
                        Case "R"
                            total_cost += drv("bd_amount")
                            total_fert += drv("bd_amount")
                        Case "C"
                            total_cost += drv("bd_amount")
                            total_chem += drv("bd_amount")
                        Case "A"
                            total_cost += drv("bd_amount")
                            total_chem += drv("bd_amount")
                        Case "S"
                            total_cost += drv("bd_amount")
                            total_serv += drv("bd_amount")
                        Case Else
                            total_cost += drv("bd_amount")
                            total_serv += drv("bd_amount")
                    End Select
                    ' totalCost sums bd_cost times quantity, so it tracks cost rather than the
                    ' selling amounts summed above.
                    totalCost = totalCost + (drv("bd_cost") * drv("bd_QS"))
                End If

            Next

            ppag = total_cost / acres
            ' A zero tonnage gives a per-ton price of 0 instead of a division by zero; the
            ' per-acre figures divide by acres unguarded.
            If CDbl(LabelTT.Text) = 0 Then
                ptag = 0
            Else
                ptag = total_cost / CDbl(LabelTT.Text)
            End If
            fpag = total_fert / acres
            cpag = total_chem / acres
            spag = total_serv / acres

            ' Every figure is shown with a dollar sign and 2 decimals.
            LabelTotalCost.Text = String.Format("${0}", FormatNumber(total_cost, 2, , , ))
            LabelPricePerAcre.Text = String.Format("${0}", FormatNumber(ppag, 2, , , ))
            LabelPricePerTon.Text = String.Format("${0}", FormatNumber(ptag, 2, , , ))
            ' The divisor here is acres, the same total used for the per-acre price.
            LabelCostPerAcre.Text = String.Format("${0}", FormatNumber(totalCost / acres, 2, , , ))

            LabelFertCost.Text = String.Format("${0}", FormatNumber(total_fert, 2, , , ))
            LabelFertCostPerAcre.Text = String.Format("${0}", FormatNumber(fpag, 2, , , ))
            LabelChemCost.Text = String.Format("${0}", FormatNumber(total_chem, 2, , , ))
            LabelChemCostPerAcre.Text = String.Format("${0}", FormatNumber(cpag, 2, , , ))
            LabelServiceCost.Text = String.Format("${0}", FormatNumber(total_serv, 2, , , ))
            LabelServiceCostPerAcre.Text = String.Format("${0}", FormatNumber(spag, 2, , , ))

        Catch ex As Exception
            ' Errors are shown and the method returns, so labels not yet written keep their
            ' earlier values.
            ShowEx(ex, False, Nothing)
            Exit Sub
        End Try

    End Sub

End Class
