' Rescales and resets the blend ticket held in the form's Blend data set and its shared fields.
' RecalculateFerts is the entry point for a new total weight or acreage. It picks a scale factor
' and passes it to RecalculateBlend, which rescales the blend_detail rows. It then reruns the
' totals, service, analysis, price and batch calculations in a fixed order. RefineGABlend puts the
' gap between target pounds and the current total into the W and F rows, and ReduceNeed lowers
' per-type need in table f. ResetTicket puts the controls, shared fields and detail tables back to
' their starting state.
Imports System.Math
Partial Public Class FertilizerBlending
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Multiplies the quantity columns of blend_detail rows by factor and rebuilds each touched
    ''' row's amount. The type argument selects the mode: "A" for an acreage change and "W" for a
    ''' weight change. Any other type changes nothing.
    ''' </summary>
    Private Sub RecalculateBlend(ByVal factor As Double, ByVal type As String)
        Try
            Select Case type
                ' When acreage changes, the per-acre rate stays the same and only the quantities
                ' grow or shrink. For example, factor 1.5 turns QS 400 into 600, and amount
                ' becomes 600 times bd_price.
                Case "A"
                    For Each row As DataRow In Blend.Tables("blend_detail").Rows
                        If row.Item("bd_code") = "F" Then
                            row.Item("bd_rate") = row.Item("bd_rate")
                            row.Item("bd_QR") = row.Item("bd_QR") * factor
                            row.Item("bd_QB") = row.Item("bd_QB") * factor
                            row.Item("bd_QS") = row.Item("bd_QS") * factor
                            ' Amount is computed from QS after QS has been scaled, so this line
                            ' must stay below the QS update.
                            row.Item("bd_amount") = row.Item("bd_QS") * row.Item("bd_price")
                        End If
                        ' Rows coded A are scaled exactly like F rows.
                        If row.Item("bd_code") = "A" Or (False) Then
                            row.Item("bd_rate") = row.Item("bd_rate")
                            row.Item("bd_QR") = row.Item("bd_QR") * factor
                            row.Item("bd_QB") = row.Item("bd_QB") * factor
                            row.Item("bd_QS") = row.Item("bd_QS") * factor
                            row.Item("bd_amount") = row.Item("bd_QS") * row.Item("bd_price")
                        End If
                    Next
                ' A weight change keeps the same acreage, so the per-acre rate scales along with
                ' the quantities. Only F rows are touched here.
                Case "W"
                    For Each row As DataRow In Blend.Tables("blend_detail").Rows
                        If row.Item("bd_code") = "F" Then
                            row.Item("bd_rate") = row.Item("bd_rate") * factor
                            row.Item("bd_QR") = row.Item("bd_QR") * factor
                            row.Item("bd_QB") = row.Item("bd_QB") * factor
                            row.Item("bd_QS") = row.Item("bd_QS") * factor
                            row.Item("bd_amount") = row.Item("bd_QS") * row.Item("bd_price")
                        End If
                    Next
            End Select
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Subtracts amt from the need of each row in f whose type equals ft.
    ''' </summary>
    Private Sub ReduceNeed(ByVal ft As String, ByVal amt As Double)

        Try
            For Each row As DataRow In f.Rows
                If row.Item("type") = ft Then
                    row.Item("need") = row.Item("need") - amt
                End If
                ' This clamp runs for every row, not just those matching ft, so no row leaves the
                ' loop with a negative need.
                If row.Item("need") < 0 Then
                    row.Item("need") = 0
                End If
            Next

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Sets the W and F detail rows to the pounds still missing between the acreage target and the
    ''' current blend total.
    ''' </summary>
    Private Sub RefineGABlend()

        Dim Target As Double
        Dim TargetEnvelope As Double
        Dim TargetRed As Double

        Try
            ' The text values are converted implicitly. For example, 10 acres at 200 lb/acre gives
            ' 2000. If LabelTP shows 1800, TargetRed is 200.
            Target = acres * (TextPoundsPerAcre.Text)
            TargetEnvelope = LabelTP.Text

            TargetRed = Target - TargetEnvelope


            For Each row As DataRow In Blend.Tables("blend_detail").Rows
                If row("bd_ftype") = "W" Then
                    ' An over-target blend gives a negative shortfall, which is stored as zero
                    ' rather than as negative quantities.
                    If TargetRed < 0 Then
                        row("bd_QR") = 0
                        row("bd_QB") = 0
                        row("bd_rate") = 0
                    Else
                        row("bd_QR") = TargetRed
                        row("bd_QB") = TargetRed
                        ' The per-acre rate is the shortfall spread over the acres, so 200 lb over
                        ' 10 acres gives 20. Each matching row receives the full TargetRed.
                        row("bd_rate") = TargetRed / acres
                    End If
                End If
                If row("bd_ftype") = "F" Then
                    If TargetRed < 0 Then
                        row("bd_QR") = 0
                        row("bd_QB") = 0
                        row("bd_rate") = 0
                    Else
                        row("bd_QR") = TargetRed
                        row("bd_QB") = TargetRed
                        row("bd_rate") = TargetRed / acres
                    End If
                End If
            Next
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Applies a new total weight (recalcWGT) or a new acreage (recalcACR), then refreshes all
    ''' derived figures and switches to the second tab.
    ''' </summary>
    Private Sub RecalculateFerts(ByVal recalcWGT As Double, ByVal recalcACR As Double)

        Try
            Dim Tgwp As Double

            ' Liquid blends are compared against total gallons (LabelTG), and dry blends against
            ' total pounds (LabelTP).
            If liquid Then
                Tgwp = LabelTG.Text
            Else
                Tgwp = LabelTP.Text
            End If


            ' Scaling happens only when exactly one of the two values is nonzero. If both or
            ' neither are set, rows are left alone and the figures are only recomputed.
            If recalcWGT <> 0 And recalcACR = 0 Then
                RecalculateBlend((recalcWGT / Tgwp), "W")
            End If
            If recalcACR <> 0 And recalcWGT = 0 Then
                ' The factor uses the old acres, so acres must be overwritten only after this
                ' call. For example, going from 40 to 60 acres gives factor 1.5.
                RecalculateBlend((recalcACR / acres), "A")
                TextAcres.Text = recalcACR
                acres = recalcACR
            End If

            ' These run after scaling so totals, analysis, price and batches all reflect the
            ' rescaled rows.
            CalcTotals()
            ServiceDefaults()
            CalcAnalysis()
            CalcPrice(True)
            CalcBatches()
            TabControl.SelectedIndex = 1
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the ticket for a new blend. It resets controls, empties the split, farm, field and
    ''' blend_detail tables, and restores acres, blendtype, loc and formula.
    ''' </summary>
    Private Sub ResetTicket()
        Try
            TextBlendItem.Text = Nothing
            CheckVRT.Checked = False
            TextLocation.Text = My.Settings.LocSales
            showFCost = False
            DataGridFormula.Columns("fd_cost").Visible = False
            LabelCostPerAcre.Visible = False
            Label43.Visible = False
            TextAcres.Enabled = True
            acres = 1
            loc = TextLocation.Text
            formula = ComboFormula.SelectedValue
            ' The blend type comes from the current combo selection. With no selection, the
            ' BlendFormMethod setting is used instead. A setting outside 0 to 2 leaves blendtype
            ' unchanged.
            Select Case ComboBlended.SelectedIndex
                Case 0
                    blendtype = "U"
                Case 1
                    blendtype = "P"
                Case 2
                    blendtype = "A"
                Case Else


                    Select Case My.Settings.BlendFormMethod
                        Case 0
                            blendtype = "U"
                        Case 1
                            blendtype = "P"
                        Case 2
                            blendtype = "A"
                    End Select

            End Select


            Me.Text = "Fertilizer Blending"
            TextBlendNumber.Text = My.Settings.BlendNext
            ComboAccount.SelectedIndex = -1
            TextCOD.Text = Nothing

            ComboCrop.SelectedValue = -1
            ' Split groups, farms and fields are emptied and their combos disabled, so no rows
            ' from the previous ticket remain.
            Data.splits_master.Rows.Clear()
            ComboSplitGroups.SelectedIndex = -1
            ComboSplitGroups.Enabled = False
            Data.farm_master.Rows.Clear()
            ComboFarm.SelectedIndex = -1
            ComboFarm.Enabled = False
            Data.field_master.Rows.Clear()

            ComboField.SelectedIndex = -1
            ComboField.Enabled = False
            DateTimeOrder.Value = System.DateTime.Now
            GroupBlend.Enabled = False
            TextAcres.Text = Nothing
            TextBlendComments.Text = Nothing
            TextPoundsPerAcre.Text = Nothing
            ComboApplicator.SelectedIndex = -1
            ComboMachine.SelectedIndex = -1

            ComboMachine.SelectedIndex = -1
            CheckGrowerApplied.Checked = False
            TextLicenseNumber.Text = Nothing
            DateExpires.Value = System.DateTime.Now
            TextRecalcACRES.Text = Nothing
            TextRecalcLBSGAL.Text = Nothing
            TextPickNumber.Text = Nothing
            TextGrid.Text = Nothing
            CheckMarkFilled.Checked = False
            CheckNoRound.Checked = My.Settings.BlendNoRound
            TextRec0.Text = Nothing
            TextRec1.Text = Nothing
            TextRec2.Text = Nothing
            TextRec3.Text = Nothing
            TextRec4.Text = Nothing
            TextRec5.Text = Nothing
            TextRec6.Text = Nothing
            TextRec7.Text = Nothing
            TextRec8.Text = Nothing
            TextRec9.Text = Nothing
            TextRec10.Text = Nothing
            TextRec11.Text = Nothing
            ' A nonzero row count is treated as True, so formula selection runs only when formulas
            ' exist.
            If Data.formula_master.Rows.Count Then


                'formulas
                If My.Settings.AgronomyDefaultFormula Then
                    ComboFormula.SelectedValue = My.Settings.AgronomyDefaultFormula
                Else
                    ComboFormula.SelectedIndex = 0
                End If
                ' If the default formula value matches no item, SelectedIndex stays -1, so the
                ' first formula is chosen and loaded instead.
                If ComboFormula.SelectedIndex >= 0 Then
                    GetFormula(ComboFormula.SelectedValue)
                Else
                    ComboFormula.SelectedIndex = 0
                    GetFormula(ComboFormula.SelectedValue)
                End If
            End If
            ComboAddItem.SelectedIndex = -1
            ComboRateUOM.SelectedIndex = -1
            LabelQtyUOM.Text = Nothing
            TextQuantity.Text = Nothing
            TextRate.Text = Nothing
            LabelWater.Text = 0
            LabelClay.Text = 0
            LabelWeight.Text = 0
            LabelGPA.Text = 0
            LabelPPA.Text = 0
            LabelTG.Text = 0
            LabelTP.Text = 0
            LabelTT.Text = 0
            Blend.Tables("blend_detail").Rows.Clear()
            ' With the detail table just cleared, the count is zero, which converts to False and
            ' disables the delete button.
            ButtonDeleteItem.Enabled = Blend.Tables("blend_detail").Rows.Count
            ComboProductFilter.SelectedIndex = 0
            ComboPriceLevel.SelectedIndex = -1
            LabelTotalCost.Text = "$" & (FormatNumber(0, 2))
            LabelPricePerAcre.Text = "$" & (FormatNumber(0, 2))
            LabelFertCost.Text = "$" & (FormatNumber(0, 2))
            LabelFertCostPerAcre.Text = "$" & (FormatNumber(0, 2))
            LabelChemCost.Text = "$" & (FormatNumber(0, 2))
            LabelChemCostPerAcre.Text = "$" & (FormatNumber(0, 2))
            LabelServiceCost.Text = "$" & (FormatNumber(0, 2))
            LabelServiceCostPerAcre.Text = "$" & (FormatNumber(0, 2))
            DataGridPrices.Columns("bd_cost").Visible = False
            ButtonShowCost.Text = "Sho&w Cost"


            ' The combo is set after blendtype was derived above, so blendtype reflects the
            ' selection before the reset, or the setting when nothing was selected.
            ComboBlended.SelectedIndex = My.Settings.BlendFormMethod
            ComboBatchType.SelectedIndex = My.Settings.BatchEorP
            ComboRound.SelectedIndex = My.Settings.BatchRndInc
            TextBatchSize.Text = My.Settings.BatchSize
            TextBatchOverride.Text = Nothing
            TextComments1.Text = Nothing
            TextComments2.Text = Nothing
            TextComments3.Text = Nothing
            TextComments4.Text = Nothing
            CheckWholesale.Checked = False
            TextWholesaleContract.Text = Nothing

            ' Returns to the first tab and focuses the account combo so entry starts there.
            TabControl.SelectedIndex = 0
            ComboAccount.Focus()

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub


End Class
