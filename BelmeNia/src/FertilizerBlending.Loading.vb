' Fills the form's shared Blend dataset's blend_detail table from one of three sources: a saved
' blend (master plus detail rows), an inventory blend recipe scaled to a requested quantity, or a
' plan filtered by stage. Each loader looks up every line's item in the shared item_master,
' item_balance and item_source tables, sets weight and density, and appends the new row. It then
' runs the same recalculation chain: CalcTotals, CalcBatches, CalcBlenderAdjustments, CalcTotals
' again, ServiceDefaults, CalcAnalysis and CalcPrice. The loaders read and write the form-level
' fields acres and loc, and read liquid; LoadBlend also sets blendtype and formula. Errors go to
' Helpers.ShowEx, and the local tables and adapters are disposed in Finally.
Partial Public Class FertilizerBlending
    Inherits Form

    ''' <summary>
    ''' Restores a saved blend for one account into the form's controls and appends its detail lines
    ''' to Blend's blend_detail without clearing existing rows. loaddate decides whether the saved
    ''' order date replaces the one on screen.
    ''' </summary>
    Private Sub LoadBlend(ByVal bid As Long, ByVal account As Long, ByVal loaddate As Boolean)
        Dim dt As New data.blend_detailDataTable
        Dim dm As New data.blend_masterDataTable
        Dim bdta As New dataTableAdapters.blend_detailTableAdapter
        Dim bmta As New dataTableAdapters.blend_masterTableAdapter
        Dim bdr As data.blend_detailRow
        Dim bmr As data.blend_masterRow
        Dim vlr As DataRow
        Dim irow As data.item_masterRow
        Dim iarow As data.item_balanceRow
        Dim isrow As data.item_sourceRow
        Dim ftype As String

        Try
            'load the master record
            bmta.Fill_Blend_Account(dm, bid, account)
            'load the detail table
            bdta.Fill_Blend_Account(dt, bid, account)
            ' With no master row nothing on the form changes; Exit Sub inside Try still runs the
            ' Finally block, so the adapters and tables are disposed.
            If dm.Rows.Count = 0 Then Exit Sub

            bmr = dm.Rows(0)
            ComboFormula.SelectedValue = bmr.bm_formula
            ' "U" selects the first entry and "P" the second. Any other code selects the third and
            ' derives pounds per acre from the stored totals, e.g. 4000 / 20 acres = 200.
            Select Case bmr.bm_blendtype
                Case "U"
                    ComboBlended.SelectedIndex = 0
                Case "P"
                    ComboBlended.SelectedIndex = 1
                Case Else
                    ComboBlended.SelectedIndex = 2
                    TextPoundsPerAcre.Text = bmr.bm_qty / bmr.bm_acres
            End Select
            ' A zero or empty stored value leaves the combo's current selection in place, so only
            ' set values overwrite it.
            If bmr.bm_split <> 0 Then ComboSplitGroups.SelectedValue = bmr.bm_split
            If bmr.bm_farm <> Nothing Then ComboFarm.SelectedValue = bmr.bm_farm
            If bmr.bm_field <> Nothing Then ComboField.SelectedValue = bmr.bm_field
            If bmr.bm_crop <> Nothing Then ComboCrop.SelectedValue = bmr.bm_crop
            If bmr.bm_operator <> 0 Then ComboApplicator.SelectedValue = bmr.bm_operator
            ' No operator plus a stored license is read as the grower applying the blend
            ' themselves.
            If bmr.bm_operator = 0 And bmr.bm_license <> "" Then CheckGrowerApplied.Checked = True
            If Not bmr.Isbm_licenseNull Then TextLicenseNumber.Text = bmr.bm_license
            If Not bmr.Isbm_expdateNull Then DateExpires.Value = bmr.bm_expdate

            ' The machine selection has its own Try so that a failure here is swallowed and the
            ' rest of the header still loads.
            Try
                ComboMachine.SelectedValue = bmr.bm_machine
            Catch ex As Exception

            End Try

            TextBlendItem.Text = bmr.bm_item
            TextBlendComments.Text = bmr.bm_comments
            TextComments1.Text = bmr.bm_comment1
            TextComments2.Text = bmr.bm_comment2
            TextComments3.Text = bmr.bm_comment3
            TextComments4.Text = bmr.bm_comment4
            ' bm_liquid is used directly as the combo index, so it must fall within ComboLD's item
            ' range.
            ComboLD.SelectedIndex = bmr.bm_liquid
            TextPickNumber.Text = bmr.bm_pickno
            TextGrid.Text = bmr.bm_grid
            CheckVRT.Checked = bmr.bm_vrt
            If loaddate Then DateTimeOrder.Value = bmr.bm_orderdate

            ' These form-level fields feed the loop below: acres scales bd_QR, and loc keys the
            ' item_balance lookup. A stored location of 0 falls back to the LocSales setting.
            acres = bmr.bm_acres
            blendtype = bmr.bm_blendtype
            formula = bmr.bm_formula
            loc = bmr.bm_loc
            If loc = 0 Then loc = My.Settings.LocSales
            TextLocation.Text = loc

            TextAcres.Text = acres

            For Each bdr In dt.Rows
                'find out the type of chemical
                'look through the formula for the item being added
                vlr = Blend.Tables("blend_detail").NewRow
                irow = Data.item_master.Rows.Find(bdr.bd_item)
                iarow = Data.item_balance.Rows.Find(New Object() {bdr.bd_item, loc})
                isrow = Data.item_source.Rows.Find(bdr.bd_item)
                With vlr

                    ' ftype comes from the last formula_detail row whose item matches, so later
                    ' rows override earlier ones. It stays blank when the item is not in any
                    ' formula.
                    ftype = ""
                    For Each sr As data.formula_detailRow In Data.formula_detail.Rows
                        If sr.fd_item = bdr.bd_item Then ftype = sr.fd_ftype
                    Next
                    ' bd_seq continues numbering after rows already in the table. bd_order keeps
                    ' the saved sequence, and the grid is sorted on it after the loop.
                    .Item("bd_seq") = Blend.Tables("blend_detail").Rows.Count + 1
                    .Item("bd_printseq") = bdr.bd_printseq
                    .Item("bd_item") = bdr.bd_item
                    .Item("bd_desc") = irow.im_desc

                    ' Stored as a Boolean: only a saved bd_used of 1 marks the line as used.
                    .Item("bd_use") = bdr.bd_used = 1
                    .Item("bd_order") = bdr.bd_seq
                    .Item("bd_requested") = bdr.bd_requested
                    .Item("bd_code") = bdr.bd_code
                    .Item("bd_ftype") = ftype
                    .Item("bd_rate") = bdr.bd_rate
                    ' The quantity requested is recomputed from the saved rate and the blend's
                    ' acres, e.g. 150 per acre × 40 acres = 6000. bd_QB keeps the saved blended
                    ' quantity unchanged.
                    .Item("bd_QR") = bdr.bd_rate * acres
                    .Item("bd_QB") = bdr.bd_qty
                    .Item("bd_US") = bdr.bd_us
                    .Item("bd_price") = bdr.bd_price
                    .Item("bd_amount") = bdr.bd_amount
                    .Item("bd_cost") = bdr.bd_cost
                    ' Every reloaded line is flagged as custom priced, next to the stored price,
                    ' amount and cost copied just above.
                    .Item("bd_customprice") = True
                    ' Code "F" lines are blended, measured in LBS, converted at 2000 per ton and
                    ' rolled up. Code "A" lines are blended but keep their saved unit. Any other
                    ' code keeps the saved unit and is not marked for blending.
                    Select Case bdr.bd_code
                        Case "F"
                            .Item("bd_blend") = True
                            .Item("bd_UA") = "LBS"
                            .Item("bd_convert") = 2000
                            .Item("bd_rollup") = True
                        Case "A"
                            .Item("bd_blend") = True
                            .Item("bd_UA") = bdr.bd_ua
                            .Item("bd_convert") = 0
                        Case Else
                            .Item("bd_UA") = bdr.bd_ua
                            .Item("bd_convert") = 0
                    End Select

                    ' For liquid blends or gallon-stocked items, the source weight becomes
                    ' bd_weight and density is 1. Otherwise weight is 1 and the source weight
                    ' becomes the density. Items without a source row get 1 for both.
                    If Not isrow Is Nothing Then
                        If liquid Or .Item("bd_US") = "GA" Or .Item("bd_US") = "GAL" Then
                            .Item("bd_weight") = isrow.is_weight
                            .Item("bd_density") = 1
                        Else
                            .Item("bd_weight") = 1
                            .Item("bd_density") = isrow.is_weight
                        End If
                        ' Shows the requested amount in the TextRec box whose matching i label
                        ' text equals ftype. When the setting is off, the amount is divided by
                        ' bd_weight, e.g. 100 requested with weight 10 shows 10. For non-liquid
                        ' lines the weight is 1, so the value is the same either way. When several
                        ' lines share an ftype, the last one processed wins.
                        If Not My.Settings.AgronomyLiquidAsLBS Then
                            If i0.Text = ftype Then
                                TextRec0.Text = bdr.bd_requested / .Item("bd_weight")
                            End If
                            If i1.Text = ftype Then
                                TextRec1.Text = bdr.bd_requested / .Item("bd_weight")
                            End If
                            If i2.Text = ftype Then
                                TextRec2.Text = bdr.bd_requested / .Item("bd_weight")
                            End If
                            If i3.Text = ftype Then
                                TextRec3.Text = bdr.bd_requested / .Item("bd_weight")
                            End If
                            If i4.Text = ftype Then
                                TextRec4.Text = bdr.bd_requested / .Item("bd_weight")
                            End If
                            If i5.Text = ftype Then
                                TextRec5.Text = bdr.bd_requested / .Item("bd_weight")
                            End If
                            If i6.Text = ftype Then
                                TextRec6.Text = bdr.bd_requested / .Item("bd_weight")
                            End If
                            If i7.Text = ftype Then
                                TextRec7.Text = bdr.bd_requested / .Item("bd_weight")
                            End If
                            If i8.Text = ftype Then
                                TextRec8.Text = bdr.bd_requested / .Item("bd_weight")
                            End If
                            If i9.Text = ftype Then
                                TextRec9.Text = bdr.bd_requested / .Item("bd_weight")
                            End If
                            If i10.Text = ftype Then
                                TextRec10.Text = bdr.bd_requested / .Item("bd_weight")
                            End If
                            If i11.Text = ftype Then
                                TextRec11.Text = bdr.bd_requested / .Item("bd_weight")
                            End If
                        Else
                            If i0.Text = ftype Then
                                TextRec0.Text = bdr.bd_requested
                            End If
                            If i1.Text = ftype Then
                                TextRec1.Text = bdr.bd_requested
                            End If
                            If i2.Text = ftype Then
                                TextRec2.Text = bdr.bd_requested
                            End If
                            If i3.Text = ftype Then
                                TextRec3.Text = bdr.bd_requested
                            End If
                            If i4.Text = ftype Then
                                TextRec4.Text = bdr.bd_requested
                            End If
                            If i5.Text = ftype Then
                                TextRec5.Text = bdr.bd_requested
                            End If
                            If i6.Text = ftype Then
                                TextRec6.Text = bdr.bd_requested
                            End If
                            If i7.Text = ftype Then
                                TextRec7.Text = bdr.bd_requested
                            End If
                            If i8.Text = ftype Then
                                TextRec8.Text = bdr.bd_requested
                            End If
                            If i9.Text = ftype Then
                                TextRec9.Text = bdr.bd_requested
                            End If
                            If i10.Text = ftype Then
                                TextRec10.Text = bdr.bd_requested
                            End If
                            If i11.Text = ftype Then
                                TextRec11.Text = bdr.bd_requested
                            End If
                        End If
                    Else
                        .Item("bd_weight") = 1
                        .Item("bd_density") = 1
                    End If


                End With


                Blend.Tables("blend_detail").Rows.Add(vlr)
            Next
            ' The Integer row count converts to Boolean, so the button is enabled whenever at
            ' least one line exists.
            ButtonDeleteItem.Enabled = Blend.Tables("blend_detail").Rows.Count
            DataGridProducts.Sort(bd_order, System.ComponentModel.ListSortDirection.Ascending)
            ' LoadBlend passes False to CalcPrice, while the other two loaders pass True; the rest
            ' of the chain is the same in all three.
            CalcTotals()
            CalcBatches()
            CalcBlenderAdjustments()
            CalcTotals()
            ServiceDefaults()
            CalcAnalysis()
            CalcPrice(False)
        Catch ex As Exception
            ' Lines added before a failure stay in blend_detail, because the error is only
            ' displayed here.
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            dt.Dispose()
            dm.Dispose()
            bdta.Dispose()
            bmta.Dispose()
            bdr = Nothing
            bmr = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Builds blend lines from an inventory blend recipe, scaled so the recipe yields qty in total.
    ''' invloc selects the balance rows and their units. A first pass sums the recipe weight, and a
    ''' second pass creates the lines.
    ''' </summary>
    Private Sub LoadInventoryBlend(ByVal bid As String, ByVal qty As Double, ByVal invloc As Integer)
        Dim dt As New data.inventory_blendsDataTable
        Dim bdta As New dataTableAdapters.inventory_blendsTableAdapter
        Dim bdr As data.inventory_blendsRow
        Dim vlr As DataRow
        Dim irow As data.item_masterRow
        Dim iarow As data.item_balanceRow
        Dim isrow As data.item_sourceRow
        Dim wtperqty As Double = 0
        Dim blendwt As Double = 0

        Try
            'load the detail table
            bdta.Fill_Blend(dt, bid)
            If dt.Rows.Count = 0 Then Exit Sub
            ' The first recipe row names the finished blend item, whose im_weight becomes blendwt
            ' for sizing service lines; it stays 0 if the item is not found.
            bdr = dt.Rows(0)
            irow = Data.item_master.Rows.Find(bdr.ib_blend)
            If Not irow Is Nothing Then blendwt = irow.im_weight

            ' loc is refreshed from the location text box, but balances below are looked up at
            ' invloc.
            loc = TextLocation.Text


            For Each bdr In dt.Rows
                ' ib_seq is used as a Boolean, so rows with a sequence of 0 are skipped in both
                ' passes.
                If bdr.ib_seq Then
                    irow = Data.item_master.Rows.Find(bdr.ib_item)
                    isrow = Data.item_source.Rows.Find(bdr.ib_item)

                    ' Recipe weight total: fertilizer quantities are added as pounds, and chemical
                    ' quantities are multiplied by the source weight (or counted 1:1 without a
                    ' source row). For example, 1500 + 500 lbs plus 2 × 8 = 2016. Items with
                    ' neither flag add nothing.
                    If irow.im_fertilizer = 1 Then
                        'to get qty in lbs
                        wtperqty += bdr.ib_qty
                    End If
                    If irow.im_chemical = 1 Then
                        'to get qty in oz
                        If Not isrow Is Nothing Then
                            wtperqty += bdr.ib_qty * isrow.is_weight
                        Else
                            wtperqty += bdr.ib_qty '1 to 1
                        End If
                    End If
                End If
            Next

            For Each bdr In dt.Rows
                If bdr.ib_seq Then
                    vlr = Blend.Tables("blend_detail").NewRow
                    irow = Data.item_master.Rows.Find(bdr.ib_item)
                    iarow = Data.item_balance.Rows.Find(New Object() {bdr.ib_item, invloc})
                    isrow = Data.item_source.Rows.Find(bdr.ib_item)
                    ' Recipe items with no balance record at invloc produce no line.
                    If Not iarow Is Nothing Then


                        With vlr
                            .Item("bd_seq") = Blend.Tables("blend_detail").Rows.Count + 1
                            .Item("bd_printseq") = Blend.Tables("blend_detail").Rows.Count + 1
                            .Item("bd_item") = bdr.ib_item
                            .Item("bd_desc") = irow.im_desc

                            .Item("bd_order") = Blend.Tables("blend_detail").Rows.Count + 1
                            .Item("bd_requested") = 0
                            ' Each line gets its share of qty, e.g. 1500 / 2000 × 4000 = 3000. The
                            ' per-acre rate divides that by the form's current acres (3000 / 20 =
                            ' 150), which this method does not set.
                            .Item("bd_rate") = bdr.ib_qty / wtperqty * qty / acres
                            .Item("bd_QR") = bdr.ib_qty / wtperqty * qty
                            .Item("bd_QB") = bdr.ib_qty / wtperqty * qty

                            .Item("bd_US") = iarow.ib_sunit

                            If irow.im_fertilizer = 1 Then
                                .Item("bd_code") = "F"
                                .Item("bd_blend") = True
                                .Item("bd_UA") = "LBS"
                                .Item("bd_convert") = 2000
                                ' The assignment order sets precedence: a non-empty N overrides P,
                                ' P overrides K, and K overrides ttype1 through ttype8, with
                                ' ttype8 lowest.
                                If Not isrow.is_ttype8 = Nothing Then .Item("bd_ftype") = isrow.is_ttype8
                                If Not isrow.is_ttype7 = Nothing Then .Item("bd_ftype") = isrow.is_ttype7
                                If Not isrow.is_ttype6 = Nothing Then .Item("bd_ftype") = isrow.is_ttype6
                                If Not isrow.is_ttype5 = Nothing Then .Item("bd_ftype") = isrow.is_ttype5
                                If Not isrow.is_ttype4 = Nothing Then .Item("bd_ftype") = isrow.is_ttype4
                                If Not isrow.is_ttype3 = Nothing Then .Item("bd_ftype") = isrow.is_ttype3
                                If Not isrow.is_ttype2 = Nothing Then .Item("bd_ftype") = isrow.is_ttype2
                                If Not isrow.is_ttype1 = Nothing Then .Item("bd_ftype") = isrow.is_ttype1
                                If Not isrow.is_K = Nothing Then .Item("bd_ftype") = "K"
                                If Not isrow.is_P = Nothing Then .Item("bd_ftype") = "P"
                                If Not isrow.is_N = Nothing Then .Item("bd_ftype") = "N"
                                .Item("bd_use") = True
                                .Item("bd_rollup") = True
                            End If
                            ' The flag checks run in sequence, so an item that is both fertilizer
                            ' and chemical ends with the chemical settings.
                            If irow.im_chemical = 1 Then
                                .Item("bd_code") = "A"
                                .Item("bd_blend") = True
                                .Item("bd_UA") = iarow.ib_aunit
                                .Item("bd_convert") = 0
                                .Item("bd_use") = True
                            End If
                            ' Service lines ignore the recipe share and are sized as qty /
                            ' blendwt, e.g. 4000 / 2000 = 2, giving a rate of 0.1 over 20 acres.
                            ' They are left unused.
                            If irow.im_service = 1 Then
                                .Item("bd_rate") = qty / blendwt / acres
                                .Item("bd_QR") = qty / blendwt
                                .Item("bd_QB") = qty / blendwt
                                .Item("bd_code") = "S"
                                .Item("bd_UA") = iarow.ib_aunit
                                .Item("bd_convert") = 0
                                .Item("bd_use") = False
                            End If

                            If Not isrow Is Nothing Then
                                If liquid Or .Item("bd_US") = "GA" Or .Item("bd_US") = "GAL" Then
                                    .Item("bd_weight") = isrow.is_weight
                                    .Item("bd_density") = 1
                                Else
                                    .Item("bd_weight") = 1
                                    .Item("bd_density") = isrow.is_weight
                                End If
                            Else
                                .Item("bd_weight") = 1
                                .Item("bd_density") = 1
                            End If


                        End With


                        Blend.Tables("blend_detail").Rows.Add(vlr)
                    End If
                End If
            Next
            ButtonDeleteItem.Enabled = Blend.Tables("blend_detail").Rows.Count
            DataGridProducts.Sort(bd_order, System.ComponentModel.ListSortDirection.Ascending)
            CalcTotals()
            CalcBatches()
            CalcBlenderAdjustments()
            CalcTotals()
            ServiceDefaults()
            CalcAnalysis()
            ' This loader ends with one more CalcBatches after pricing.
            CalcPrice(True)
            CalcBatches()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            dt.Dispose()
            bdta.Dispose()
            irow = Nothing
            iarow = Nothing
            isrow = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Loads a plan's header and its detail lines for one account. stage "All Stages" takes every
    ''' line; any other value keeps only lines whose pd_stage matches exactly.
    ''' </summary>
    Private Sub LoadPlan(ByVal pid As Long, ByVal account As Long, ByVal stage As String)
        Dim dt As New data.plan_detailDataTable
        Dim dm As New data.plan_masterDataTable
        Dim bdta As New dataTableAdapters.plan_detailTableAdapter
        Dim bmta As New dataTableAdapters.plan_masterTableAdapter
        Dim bdr As data.plan_detailRow
        Dim bmr As data.plan_masterRow
        Dim vlr As DataRow
        Dim irow As data.item_masterRow
        Dim iarow As data.item_balanceRow
        Dim isrow As data.item_sourceRow
        Dim ftype As String
        Dim rate As Double
        Try
            'load the master record
            bmta.Fill_Account_Plan(dm, account, pid)
            'load the detail table
            bdta.Fill_Account_Plan(dt, account, pid)
            If dm.Rows.Count = 0 Then Exit Sub

            bmr = dm.Rows(0)
            If bmr.pm_farm <> Nothing Then ComboFarm.SelectedValue = bmr.pm_farm
            If bmr.pm_field <> Nothing Then ComboField.SelectedValue = bmr.pm_field
            If bmr.pm_crop <> Nothing Then ComboCrop.SelectedValue = bmr.pm_crop

            ' acres comes from the plan, while loc is taken from the location text box and keys
            ' the balance lookup.
            acres = bmr.pm_acres
            loc = TextLocation.Text

            TextAcres.Text = acres

            For Each bdr In dt.Rows
                'find out the type of chemical
                'look through the formula for the item being added
                If stage = "All Stages" Or bdr.pd_stage = stage Then

                    vlr = Blend.Tables("blend_detail").NewRow
                    irow = Data.item_master.Rows.Find(bdr.pd_item)
                    iarow = Data.item_balance.Rows.Find(New Object() {bdr.pd_item, loc})
                    isrow = Data.item_source.Rows.Find(bdr.pd_item)
                    With vlr

                        ftype = ""
                        For Each sr As data.formula_detailRow In Data.formula_detail.Rows
                            If sr.fd_item = bdr.pd_item Then ftype = sr.fd_ftype
                        Next
                        .Item("bd_seq") = Blend.Tables("blend_detail").Rows.Count + 1
                        .Item("bd_item") = bdr.pd_item
                        .Item("bd_desc") = irow.im_desc

                        .Item("bd_use") = 1
                        .Item("bd_order") = bdr.pd_seq
                        .Item("bd_ftype") = ftype
                        .Item("bd_US") = iarow.ib_sunit

                        ' SetItemDefault must run first, because the conversion reads the bd_UA it
                        ' leaves and the Select Case reads its bd_code. The planned quantity is
                        ' converted from pd_uom into that unit and treated as the whole-field
                        ' amount, e.g. 300 over 30 acres gives a rate of 10.
                        SetItemDefault(vlr, acres)
                        rate = uc.Convert(bdr.pd_uom, .Item("bd_UA"), bdr.pd_qty)
                        .Item("bd_rate") = rate / acres
                        .Item("bd_QR") = rate
                        .Item("bd_QB") = rate
                        ' Runs after the conversion, so a unit set here (LBS, or the balance's
                        ' application unit) replaces bd_UA without recomputing the rate.
                        Select Case vlr.Item("bd_code")
                            Case "F"
                                .Item("bd_blend") = True
                                .Item("bd_UA") = "LBS"
                                .Item("bd_convert") = 2000
                                .Item("bd_rollup") = True
                            Case "A"
                                .Item("bd_blend") = True
                                .Item("bd_UA") = iarow.ib_aunit
                                .Item("bd_convert") = 0
                            Case Else
                                .Item("bd_UA") = iarow.ib_aunit
                                .Item("bd_convert") = 0
                        End Select

                        If Not isrow Is Nothing Then
                            If liquid Or .Item("bd_US") = "GA" Or .Item("bd_US") = "GAL" Then
                                .Item("bd_weight") = isrow.is_weight
                                .Item("bd_density") = 1
                            Else
                                .Item("bd_weight") = 1
                                .Item("bd_density") = isrow.is_weight
                            End If
                        Else
                            .Item("bd_weight") = 1
                            .Item("bd_density") = 1
                        End If


                    End With


                    Blend.Tables("blend_detail").Rows.Add(vlr)
                End If
            Next
            ButtonDeleteItem.Enabled = Blend.Tables("blend_detail").Rows.Count
            DataGridProducts.Sort(bd_order, System.ComponentModel.ListSortDirection.Ascending)
            CalcTotals()
            CalcBatches()
            CalcBlenderAdjustments()
            CalcTotals()
            ServiceDefaults()
            CalcAnalysis()
            CalcPrice(True)
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            dt.Dispose()
            dm.Dispose()
            bdta.Dispose()
            bmta.Dispose()
            bdr = Nothing
            bmr = Nothing
        End Try
    End Sub

End Class
