' Works out the totals for a fertilizer blend form. CalcTotals sums the blend_detail rows that are
' flagged for blending and use into total pounds, gallons and a density-weighted weight, then
' shows per-acre rates, tons, and either weight per gallon or average density in labels. CalcPPA
' adds each component's per-acre need, scaled by acres, into bd_QR and bd_QB of the matching blend
' row, and then zeroes the need. CalcTotals reads bd_QB, so its totals reflect new needs only
' after CalcPPA has run.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Text
Imports System.Drawing.Printing
Imports System.Data.OleDb
Partial Public Class FertilizerBlending
    Inherits System.Windows.Forms.Form

#Region " UserControls > FertilizerBlending "

#Region "Private Subs"

#Region "Data Calculations"

    Private Sub CalcTotals()
        Dim tp As Double
        Dim tg As Double
        Dim ppa As Double
        Dim gpa As Double
        Dim tt As Double
        Dim tw As Double
        ' Labels start at "0" and are only rewritten when total pounds come out positive, so an
        ' empty or unflagged blend shows zeros.
        TextAcres.Enabled = False
        LabelGPA.Text = "0"
        LabelPPA.Text = "0"
        LabelTP.Text = "0"
        LabelTG.Text = "0"
        LabelTT.Text = "0"
        LabelWeight.Text = "0"

        Try
            '================================================
            For Each row As DataRow In Blend.Tables("blend_detail").Rows
                If row.Item("bd_blend") = True And row.Item("bd_use") = True Then
                    If (row.Item("bd_code") = "F") Or (row.Item("bd_code") = "R") Then
                        ' For F and R codes, a gallon unit means bd_QS is in gallons, and
                        ' bd_weight turns it into pounds. For example, 10 GAL at weight 8.5 adds
                        ' 10 to tg and 85 to tp.
                        If row.Item("bd_US") = "GAL" Or row.Item("bd_US") = "GA" Then
                            tg = tg + row.Item("bd_QS")
                            tp = tp + row.Item("bd_QS") * row.Item("bd_weight")
                            tw = tw + row.Item("bd_QS") * row.Item("bd_weight") * row.Item("bd_density")
                        Else
                            ' Otherwise bd_QB is taken as pounds, and liquid blends divide it by
                            ' bd_weight to count gallons.
                            If (liquid = True) Then
                                tg = tg + row.Item("bd_QB") / row.Item("bd_weight")
                            End If
                            tp = tp + row.Item("bd_QB")
                            tw = tw + row.Item("bd_QB") * row.Item("bd_density")
                        End If
                    Else
                        ' Other codes also accept the mixed-case "Ga" spelling.
                        If row.Item("bd_US") = "GAL" Or row.Item("bd_US") = "Ga" Or row.Item("bd_US") = "GA" Then
                            tg = tg + row.Item("bd_QS")
                            tp = tp + row.Item("bd_QS") * row.Item("bd_weight")
                        Else
                            ' Units other than gallons go through uc.Convert with "GAL" as the
                            ' target before being weighted into pounds.
                            If (liquid = True) Then tg = tg + uc.Convert(row.Item("bd_US"), "GAL", row.Item("bd_QS"))
                            tp = tp + uc.Convert(row.Item("bd_US"), "GAL", row.Item("bd_QS")) * row.Item("bd_weight")
                        End If
                    End If
                End If
            Next
            '================================================

            If (tp > 0) Then
                gpa = tg / acres
                ppa = tp / acres
                ' Tons use 2000 pounds per ton, so 85 pounds gives 0.04.
                tt = tp / 2000

                LabelGPA.Text = FormatNumber(gpa, 2)
                LabelPPA.Text = FormatNumber(ppa, 2)
                LabelTP.Text = FormatNumber(tp, 2)
                LabelTG.Text = FormatNumber(tg, 2)
                LabelTT.Text = FormatNumber(tt, 2)

                If (liquid = True) Then
                    LabelTotals3.Text = "Weight/Gal:"
                    LabelWeight.Text = FormatNumber(0, 2)
                    ' Pounds divided by gallons gives weight per gallon, so 85 / 10 shows 8.50.
                    If tg <> 0 Then LabelWeight.Text = FormatNumber(tp / tg, 2)
                Else
                    LabelTotals3.Text = "Density:"
                    LabelWeight.Text = FormatNumber(0, 2)
                    ' Dividing tw by tp gives the average density weighted by pounds.
                    If tw <> 0 Then LabelWeight.Text = FormatNumber(tw / tp, 2)
                End If

                If My.Settings.BlendRanco Then
                    TextBatchSize.Text = FormatNumber(tp, 2)
                End If
            End If
        Catch ex As Exception
            ' On an error, the labels keep whatever values were set before the failure.
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub CalcPPA(ByVal acres As Double)
        Try
            For Each row As DataRow In f.Rows  'For each row in the COMPONENT TABLE
                For Each rowb As DataRow In Blend.Tables("blend_detail").Rows 'for each row in the BLEND TABLE
                    ' Component and blend rows are paired by item, and components with zero need
                    ' are skipped.
                    If (row("item") = rowb("bd_item") And row("need") <> 0) Then   'If the need <>0 than continue
                        'NEED IN ACRES NEEDS TO BE CONVERED TO FIELDS

                        If liquid And Not My.Settings.AgronomyLiquidAsLBS Then
                            ' For liquids tracked in gallons, the need is multiplied by bd_weight
                            ' to get pounds. A need of 2, weight 10 and 5 acres adds 100.
                            rowb("bd_QR") += (row("need") * rowb("bd_weight")) * acres
                            rowb("bd_QB") += (row("need") * rowb("bd_weight")) * acres
                        Else
                            rowb("bd_QR") += (row("need")) * acres
                            rowb("bd_QB") += (row("need")) * acres
                        End If
                        ' Zeroing the need stops a repeat call from adding it again, and limits it
                        ' to the first matching blend row.
                        row("need") = 0 ' Zero out the need
                    End If
                Next
            Next
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

#End Region

#End Region
#End Region
End Class
