' Computes crop nutrient needs and prices the fertilizer blend for the farm planning form.
' CalcNeeds turns soil tests and expected yield into N, P and K needs, and CalcNeedsAfterCredits
' subtracts manure, crop and starter credits, with the starter credits summed from the blend rows
' by CalcStarterCredits. Rows of the shared Blend "blend_detail" table are created by AddItem,
' which then has CalcBlenderAdjustments recompute blended, per-acre and sold quantities. CalcPrice
' and CalcTotalPrice price only rows with bd_use set. The per-acre math relies on the form-level
' acres value, which AddItem refreshes from TextAcres, falling back to 1.
Imports MySql.Data.MySqlClient

Partial Public Class FarmPlanning
    Inherits System.Windows.Forms.Form

#Region "Support Routines"

    '-----------------------------------------------------------
    Private Sub CalcNeeds(crop As String, N As String, P As String, K As String, EY As String, OM As Double)
        Dim nn, pp, kk As Double

        ' Non-numeric soil test or yield text becomes "0" so the formulas see zero instead of
        ' failing conversion; a blank yield therefore gives zero P and K need for every crop.
        If Not IsNumeric(N) Then N = "0"
        If Not IsNumeric(P) Then P = "0"
        If Not IsNumeric(K) Then K = "0"
        If Not IsNumeric(EY) Then EY = "0"
        Try
            ' The crop name is compared upper-cased; an unlisted crop leaves nn, pp and kk at 0,
            ' so all needs display as 0.
            Select Case UCase(crop)
                Case "ALFALFA"
                    nn = 0
                    ' P and K needs fall as soil ppm rises and scale with expected yield; for
                    ' example, P=10 and EY=4 give (18.57 - 9.3) * 4 = 37.08, shown as 37.
                    pp = (18.57 - 0.93 * P) * EY
                    kk = (55.7 - 0.38 * K) * EY
                Case "BEANS"
                    nn = 0
                    pp = (1.55 - 0.1 * P) * EY
                    kk = (2.2 - 0.0183 * K) * EY
                Case "CORN"
                    ' Corn N is a base of 35 plus 1.2 per yield unit, minus 8 per N ppm and an
                    ' organic matter deduction with OM given as a percent; EY=150, N=10, OM=3
                    ' gives 35 + 180 - 80 - 0.63 = 134.37, shown as 134.
                    nn = 35 + 1.2 * EY - 8 * N - 0.14 * EY * (OM / 100)
                    pp = (0.7 - 0.035 * P) * EY
                    kk = (1.166 - 0.0073 * K) * EY
                Case "WHEAT"
                    ' Wheat N uses only yield and organic matter, not the N soil test.
                    nn = 2.5 * EY - 0.14 * EY * (OM / 100)
                    pp = (1.071 - 0.054 * P) * EY
                    kk = (2.71 - 0.017 * K) * EY
            End Select

            ' Values are rounded to whole numbers and are not clamped, so high soil tests can
            ' display negative needs.
            TextNeededN.Text = FormatNumber(nn, 0)
            TextNeededP.Text = FormatNumber(pp, 0)
            TextNeededK.Text = FormatNumber(kk, 0)

            CalcNeedsAfterCredits()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    '-----------------------------------------------------------
    Private Sub CalcNeedsAfterCredits()
        Try
            ' Starter credits are rebuilt from the current blend rows first, so the subtraction
            ' below sees starter edits.
            CalcStarterCredits()
            ' The text boxes are converted to numbers by the subtraction itself; only N has a
            ' previous-crop credit. A blank or non-numeric box throws, and the handler leaves the
            ' AC boxes unchanged.
            TextNAC.Text = TextNeededN.Text - TextNManureCredit.Text - TextNStarterCredit.Text - TextNCropCredit.Text
            TextPAC.Text = TextNeededP.Text - TextPManureCredit.Text - TextPStarterCredit.Text
            TextKAC.Text = TextNeededK.Text - TextKManureCredit.Text - TextKStarterCredit.Text
        Catch ex As Exception
            ' Errors here are dropped silently instead of being passed to ShowEx as in the other
            ' routines.
            Exit Sub
        End Try
    End Sub
    '------------------------------------------------------------------
    ' This routine looks at each item in the blend detail list and calculates
    ' the fertilizer, chemical, and starter amounts separately to enable
    ' breakdown of cost into these categories
    '------------------------------------------------------------------
    Private Sub CalcPrice()
        Dim totalprice, totalF, totalC, totalS As Double
        Dim perAcre, perAcreF, perAcreC, perAcreS As Double

        Try
            For Each r As DataRow In Blend.Tables("blend_detail").Rows
                If r("bd_use") = True Then
                    ' Rows with a custom price keep their entered price; the others are repriced
                    ' from the selected price level, or from the account's item price when no
                    ' level is selected.
                    If r("bd_customprice") = False Then
                        If ComboPriceLevel.SelectedIndex <> -1 Then
                            r("bd_price") = ItemPriceLevelPrice(r("bd_item"), ComboPriceLevel.SelectedValue)

                        Else
                            r("bd_price") = ItemPrice(r("bd_item"), acct, 0, False)
                        End If
                    End If
                    ' The amount is price times sold quantity, rounded to two decimals through
                    ' FormatNumber before it is stored.
                    r("bd_amount") = FormatNumber(r("bd_price") * r("bd_QS"), 2)
                    ' Codes C and A both count as chemical, while S and any unlisted code count as
                    ' starter, so every used row lands in exactly one category and totalprice
                    ' equals totalF + totalC + totalS.
                    Select Case r("bd_code")
                        Case "F"
                            totalF += r("bd_amount")
                            totalprice += r("bd_amount")
                        Case "C"
                            totalC += r("bd_amount")
                            totalprice += r("bd_amount")
                        Case "A"
                            totalC += r("bd_amount")
                            totalprice += r("bd_amount")
                        Case "S"
                            totalS += r("bd_amount")
                            totalprice += r("bd_amount")
                        Case Else
                            totalprice += r("bd_amount")
                            totalS += r("bd_amount")
                    End Select

                End If
            Next
            perAcre = totalprice / acres
            perAcreF = totalF / acres
            perAcreC = totalC / acres
            perAcreS = totalS / acres

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    '------------------------------------------------------------------
    Private Sub CalcStarterCredits()
        Dim N, P, K As Double
        Dim item As data.starter_masterRow

        ' Only starter-flagged rows count; each adds its rate times the item's nutrient percent,
        ' so a starter with sm_P of 10 at rate 50 adds 5 to P.
        For Each r As DataRow In Blend.Tables("blend_detail").Rows
            If r("bd_starter") = True Then
                ' Rows.Find needs a primary key on starter_master; blend items missing from that
                ' table are skipped.
                item = Data.starter_master.Rows.Find(New Object() {r("bd_item")})
                If item IsNot Nothing Then
                    N += item.sm_N / 100 * r("bd_rate")
                    P += item.sm_P / 100 * r("bd_rate")
                    K += item.sm_K / 100 * r("bd_rate")
                End If
            End If
        Next
        ' The sums are written unformatted and are then read back as text by
        ' CalcNeedsAfterCredits.
        TextNStarterCredit.Text = N
        TextPStarterCredit.Text = P
        TextKStarterCredit.Text = K
    End Sub
    '------------------------------------------------------------------
    Private Sub CalcTotalPrice()
        Dim total, perAcre, perBushel As Double
        Try
            For Each r As DataRow In Blend.Tables("blend_detail").Rows
                If r("bd_use") = True Then
                    ' A zero sold quantity is filled in from the requested quantity divided by
                    ' bd_convert and written back to the row before pricing.
                    If r("bd_QS") = 0 Then r("bd_QS") = r("bd_QR") / r("bd_convert")
                    total += r("bd_QS") * r("bd_price")
                End If
            Next
            perAcre = total / acres
            ' The labels below are set after the Try block, so they update even after an error,
            ' showing whatever the totals were when it stopped.
            perBushel = total / (bushel * acres)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

        LabelTotalPrice.Text = String.Format("${0}", FormatNumber(total, 2))
        LabelPricePerAcre.Text = String.Format("${0}", FormatNumber(perAcre, 2))
        LabelPricePerBushel.Text = String.Format("${0}", FormatNumber(perBushel, 2))
    End Sub
    '----------------------------------------------------------------
    Private Sub GetFieldData()
        Dim Info As FieldInfo

        Try
            ' Both farm and field must be selected; otherwise acres default to 1 and every credit
            ' and OM to 0, while the ppm boxes keep their current values.
            If ComboFarm.SelectedValue <> Nothing And ComboField.SelectedValue <> Nothing Then
                Info = New FieldInfo(acct, ComboFarm.SelectedValue, ComboField.SelectedValue, ComboCropYear.Text)

                TextAcres.Text = Info.Acres
                ' A zero analysis does not overwrite a ppm value the user has already typed.
                If Info.AnalysisN <> 0 Then TextNppm.Text = Info.AnalysisN
                If Info.AnalysisP <> 0 Then TextPppm.Text = Info.AnalysisP
                If Info.AnalysisK <> 0 Then TextKppm.Text = Info.AnalysisK
                TextOM.Text = Info.OrganicMatter
                TextNCropCredit.Text = Info.PrevCropN
                TextNManureCredit.Text = Info.ManureN
                TextPManureCredit.Text = Info.ManureP
                TextKManureCredit.Text = Info.ManureK
                TextNStarterCredit.Text = Info.StarterN
                TextPStarterCredit.Text = Info.StarterP
                TextKStarterCredit.Text = Info.StarterK
            Else
                TextAcres.Text = 1
                TextNCropCredit.Text = 0
                TextNManureCredit.Text = 0
                TextPManureCredit.Text = 0
                TextKManureCredit.Text = 0
                TextNStarterCredit.Text = 0
                TextPStarterCredit.Text = 0
                TextKStarterCredit.Text = 0
                TextOM.Text = 0
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            Info = Nothing
        End Try
    End Sub
    '---------------------------------------------------------------
    Private Sub AddItem(item As String, stage As String, Optional rate As Double = 0, Optional qty As Double = 0, Optional uom As String = Nothing,
                        Optional starter As Boolean = False, Optional price As Double = 0)

        Dim r As DataRow
        Try
            ' get acre stuff

            If IsNumeric(TextAcres.Text) Then acres = TextAcres.Text Else acres = 1
            ' get a new row and initialize it

            r = Blend.Tables("blend_detail").NewRow

            With r
                ' Sequence and order both come from the row count before the add, so the third row
                ' added gets 1002.
                .Item("bd_seq") = Blend.Tables("blend_detail").Rows.Count + 1000
                .Item("bd_item") = item
                .Item("bd_use") = True
                .Item("bd_ftype") = ""
                .Item("bd_order") = Blend.Tables("blend_detail").Rows.Count + 1000
                .Item("bd_stage") = stage
                .Item("bd_starter") = starter
                .Item("bd_price") = price
            End With

            ' The row is added and SetItemDefault is run before bd_code, bd_US, bd_UA, bd_convert
            ' and bd_weight are read below.
            Blend.Tables("blend_detail").Rows.Add(r)
            SetItemDefault(r, acres)
            ' For fertilizer rows, a quantity in sold units becomes a per-acre rate: tons are
            ' multiplied by bd_convert, gallons by bd_weight, and other units are used as-is. For
            ' example, 2 TON with a convert of 2000 over 40 acres gives 100. When both rate and
            ' qty are given, qty wins because it runs second.
            If r("bd_code") = "F" Then
                If rate <> 0 Then
                    r("bd_rate") = rate
                    r("bd_QR") = rate * acres
                    r("bd_QB") = rate * acres
                End If
                If qty <> 0 Then
                    Select Case r("bd_US")
                        Case "TON"
                            r("bd_rate") = (qty * r("bd_convert")) / acres
                        Case "TN"
                            r("bd_rate") = (qty * r("bd_convert")) / acres
                        Case "GAL"
                            r("bd_rate") = (qty * r("bd_weight")) / acres
                        Case "GA"
                            r("bd_rate") = (qty * r("bd_weight")) / acres
                        Case Else
                            r("bd_rate") = qty / acres
                    End Select
                    r("bd_QR") = r("bd_rate") * acres
                    r("bd_QB") = r("bd_rate") * acres
                End If
            Else
                ' For other rows, a given uom replaces the applied unit, and a quantity is spread
                ' per acre and then converted from the sold unit to the applied unit.
                If rate <> 0 Then
                    If uom <> Nothing Then r("bd_UA") = uom
                    r("bd_rate") = rate
                    r("bd_QR") = rate * acres
                    r("bd_QB") = rate * acres
                End If
                If qty <> 0 Then
                    r("bd_rate") = uc.Convert(r("bd_US"), r("bd_UA"), qty / acres)
                    r("bd_QR") = r("bd_rate") * acres
                    r("bd_QB") = r("bd_rate") * acres
                End If
            End If
            ButtonDeleteItem.Enabled = If(Blend.Tables("blend_detail").Rows.Count <> 0, True, False)
            ' Every row's blended, per-acre and sold quantities are refreshed after the new row is
            ' added.
            CalcBlenderAdjustments()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    '' this routine recalculates the rates and quantities after
    '' you change the blender values
    Private Sub CalcBlenderAdjustments()
        Try
            For Each r As DataRow In Blend.Tables("blend_detail").Rows
                ' For every row, QB is reset to QR, so any earlier blended amount is replaced.
                ' Liquid fertilizer sold quantity is pounds divided by weight, so 400 lb at a
                ' weight of 10 gives 40 gallons; other fertilizers are converted from LBS to the
                ' sold unit.
                If r("bd_code") = "F" Then ' if it's a fert, then User is blending the fertilizer
                    r("bd_QB") = r("bd_QR")
                    r("bd_rate") = r("bd_QB") / acres
                    If r("bd_US") = "GAL" Or r("bd_US") = "GA" Then
                        r("bd_rate") = r("bd_QB") / acres ' calculate the rate in blended units
                        r("bd_QS") = r("bd_QB") / r("bd_weight")
                        Continue For
                    End If
                    r("bd_rate") = r("bd_QB") / acres
                    r("bd_QS") = uc.Convert("LBS", r("bd_US"), r("bd_QB"))
                Else
                    ' Non-fertilizer sold quantity is converted from the applied unit to the sold
                    ' unit.
                    r("bd_QB") = r("bd_QR")
                    r("bd_rate") = r("bd_QB") / acres
                    r("bd_QS") = uc.Convert(r("bd_UA"), r("bd_US"), r("bd_QB"))
                End If
            Next

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    '----------------------------------------------------------------------
    Private Sub CalcPPA(acres As Double)
        Try

            ' Each row of f with a nonzero need sets QR and QB on every blend row with the same
            ' item to need times acres, also multiplied by weight when liquid. For example, a need
            ' of 5, a weight of 11 and 20 acres give 1100. The acres parameter hides the
            ' form-level acres.
            For Each r1 As DataRow In f.Rows
                For Each r2 As DataRow In Blend.Tables("blend_detail").Rows
                    If r1("item") = r2("bd_item") And r1("need") <> 0 Then
                        If liquid Then
                            r2("bd_QR") = r1("need") * r2("bd_weight") * acres
                            r2("bd_QB") = r1("need") * r2("bd_weight") * acres
                        Else
                            r2("bd_QR") = r1("need") * acres
                            r2("bd_QB") = r1("need") * acres
                        End If
                    End If
                Next
            Next

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
#End Region

End Class
