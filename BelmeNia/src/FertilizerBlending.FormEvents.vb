' Fertilizer blending form event handlers that load lookup tables at start, keep the product and
' formula grids' computed cells and read-only flags in step with their data, and build the blend
' detail as items are added or water and filler are topped up. Adding or adjusting a line
' recomputes blender adjustments, and the top-ups then rerun totals, service defaults, analysis,
' price and batches in that order. Handlers share form fields such as acres, loc, ga and the Blend
' and data datasets. Upload threads start at load and at close when the network is available.
Imports BelmeNia.Helpers

Partial Public Class FertilizerBlending
    Inherits System.Windows.Forms.Form

    Private Sub DataGridProducts_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridProducts.DataBindingComplete
        ' Runs on every binding and again through BindingSource_ListChanged, so these read-only
        ' flags and computed values are refreshed each time the rows are reloaded or added.
        For Each dgr As DataGridViewRow In DataGridProducts.Rows
            ' Rows coded F take their rate as pounds, so GPA and gallons are derived and editable
            ' here, while UA stays locked; the use and blend checkboxes stay locked unless the
            ' AgronomyUnblendFertilizers setting is on. All other rows get the reverse and keep
            ' their UA, use and blend editable.
            If dgr.Cells("bd_fertcode").Value = "F" Then
                dgr.Cells("bd_UA").ReadOnly = True
                If Not My.Settings.AgronomyUnblendFertilizers Then dgr.Cells("bd_use").ReadOnly = True
                If Not My.Settings.AgronomyUnblendFertilizers Then dgr.Cells("bd_blend").ReadOnly = True
                dgr.Cells("bd_GPA").ReadOnly = False
                ' GPA is rate divided by weight per gallon; for example 200 at weight 10 gives 20
                ' GPA, and with acres at 50 the next line gives 1000 gallons.
                dgr.Cells("bd_GPA").Value = dgr.Cells("bd_rate").Value / dgr.Cells("bd_weight").Value
                dgr.Cells("bd_gallons").Value = dgr.Cells("bd_GPA").Value * acres
            Else
                dgr.Cells("bd_UA").ReadOnly = False
                dgr.Cells("bd_use").ReadOnly = False
                dgr.Cells("bd_blend").ReadOnly = False
                dgr.Cells("bd_GPA").ReadOnly = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Handling this event with an empty body stops the grid from showing its default error dialog
    ''' for bad cell values.
    ''' </summary>
    Private Sub DataGridProducts_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridProducts.DataError
    End Sub

    Private Sub DataGridFormula_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridFormula.DataBindingComplete
        Try
            For Each dgr As DataGridViewRow In DataGridFormula.Rows
                ' Description and cost are looked up per row from the item code, and cost also
                ' from the row's ftype; an exception stops the remaining rows and is reported
                ' through ShowEx.
                dgr.Cells("fd_itemdesc").Value = ItemDescription(dgr.Cells("fd_item").Value, 0)
                dgr.Cells("fd_cost").Value = CostPerUnit(dgr.Cells("fd_item").Value, dgr.Cells("fd_ftype").Value)
            Next
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mono's grids raise DataBindingComplete only when first bound, not when their lines are
    ''' filled again or added, so the grids' own handlers run here then, once the grid has its rows.
    ''' </summary>
    Private Sub BindingSource_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles Formula_detailBindingSource.ListChanged, Blend_BindingSource.ListChanged
        ' BeginInvoke needs a window handle, so nothing is queued before the form has one; only a
        ' full reset or an added item calls for a refresh. Because these are plain Or operators,
        ' every test is evaluated.
        If Not IsHandleCreated Or Not (e.ListChangedType = System.ComponentModel.ListChangedType.Reset Or e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded) Then Exit Sub
        If sender Is Formula_detailBindingSource Then
            ' The refresh is queued rather than run now so the grid finishes handling the list
            ' change first; the IsDisposed test covers the form closing before the queued call
            ' runs.
            BeginInvoke(New MethodInvoker(Sub() If Not IsDisposed Then DataGridFormula_DataBindingComplete(DataGridFormula, Nothing)))
        Else
            BeginInvoke(New MethodInvoker(Sub() If Not IsDisposed Then DataGridProducts_DataBindingComplete(DataGridProducts, Nothing)))
        End If
    End Sub

    Private Sub FertilizerBlending_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The upload runs on a new thread that is started and not waited on, so closing goes ahead
        ' without waiting for it.
        If My.Computer.Network.IsAvailable Then
            Dim co As New System.Threading.Thread(AddressOf AgronomyHelpers.UploadAgronomy)
            co.Start()
        End If
    End Sub

    Private Sub FertilizerBlending_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' With auto generation off, only the columns defined on the grids show; the products
            ' grid is then kept in bd_seq order.
            DataGridProducts.AutoGenerateColumns = False
            DataGridPrices.AutoGenerateColumns = False
            DataGridProducts.Sort(bd_seq, System.ComponentModel.ListSortDirection.Ascending)

            ' Selects each tab page in turn so every page has been shown once during load, then
            ' returns to the first page.
            TabControl.SelectedIndex = 1
            TabControl.SelectedIndex = 2
            TabControl.SelectedIndex = 3
            TabControl.SelectedIndex = 0

            TextLocation.Text = My.Settings.LocSales

            ' Sets the column schema of the f table before anything fills it: type and item as
            ' strings, need and reqd as doubles, ordr as an integer.
            f.Columns.Add("type", Type.GetType("System.String"))
            f.Columns.Add("item", Type.GetType("System.String"))
            f.Columns.Add("need", Type.GetType("System.Double"))
            f.Columns.Add("ordr", Type.GetType("System.Int32"))
            f.Columns.Add("reqd", Type.GetType("System.Double"))

            Account_masterTableAdapter.Fill(data.account_master)
            Account_masterBindingSource.Sort = "am_display"

            Item_masterTableAdapter.Fill(data.item_master)
            Item_masterBindingSource.Sort = "im_desc"

            Crop_masterTableAdapter.Fill(data.crop_master)
            Crop_masterBindingSource.Sort = "cm_crop"

            MachinesTableAdapter.Fill(data.machines)
            For Each dr As data.machinesRow In data.machines.Rows
                ' Rewrites each machine description in memory as a display label, for example
                ' description, location and machine number joined by " | ".
                dr.ma_desc = String.Format("{0} | {1} | {2}", dr.ma_desc, dr.ma_loc, dr.ma_machine)
            Next

            Item_balanceTableAdapter.Fill(data.item_balance)
            Item_sourceTableAdapter.Fill(data.item_source)

            Unit_masterTableAdapter.Fill(data.unit_master)
            Plevel_masterTableAdapter.Fill(data.plevel_master)
            Formula_masterTableAdapter.Fill(data.formula_master)
            ' With FormulaSort on, formulas sort by description and keep their text; otherwise
            ' they sort by number and each description gets its number prefixed.
            If My.Settings.FormulaSort Then Formula_masterBindingSource.Sort = "fm_desc"
            If Not My.Settings.FormulaSort Then
                Formula_masterBindingSource.Sort = "fm_formula"
                For Each dr As data.formula_masterRow In data.formula_master.Rows
                    Dim label As String
                    ' The number is padded to two digits and the label cut to 30 characters;
                    ' formula 7 named Corn Starter becomes "(07) Corn Starter", while 123 stays
                    ' "(123)".
                    label = String.Format("({0}) {1}", CStr(dr.fm_formula).PadLeft(2, "0"), dr.fm_desc)
                    If label.Length > 30 Then
                        dr.fm_desc = label.Substring(0, 30)
                    Else
                        dr.fm_desc = label
                    End If
                Next
            End If

            OperatorsTableAdapter.Fill(data.operators)
            OperatorsBindingSource.Sort = "op_name"
            For Each dr As data.operatorsRow In data.operators.Rows     ' clip operator name to 25 letters
                Dim label As String
                ' Each operator's label appends the operator code in brackets, for example name
                ' "Smith" and code 12 give "Smith (12)".
                label = String.Format("{0} ({1})", dr.op_name, dr.op_operator)
                If label.Length > 25 Then
                    dr.op_name = label.Substring(0, 25)
                Else
                    dr.op_name = label
                End If
            Next

            ' With BlendRanco set, rounding, batch unit, machine size and batch type are all
            ' locked. Otherwise they are unlocked, but the batch unit only when liquid is true; if
            ' not, it keeps whatever state it already had.
            If My.Settings.BlendRanco Then
                ComboRound.Enabled = False
                ComboBatchUnit.Enabled = False
                ButtonGetMachSize.Enabled = False
                ComboBatchType.Enabled = False
            Else
                ComboRound.Enabled = True
                If liquid Then ComboBatchUnit.Enabled = True
                ButtonGetMachSize.Enabled = True
                ComboBatchType.Enabled = True
            End If

            ButtonShowCost.Enabled = My.Settings.AgronomyAllowCost
            ButtonViewFormulaCost.Enabled = My.Settings.AgronomyAllowCost

            ' Starts the periodic import and upload handled in TimerKahler_Tick.
            If My.Settings.KahlerInUse Then TimerKahler.Start()

            If My.Computer.Network.IsAvailable Then
                Dim co As New System.Threading.Thread(AddressOf AgronomyHelpers.UploadAgronomy)
                co.Start()
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub FertilizerBlending_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Runs after Load, so the lookup tables filled there are ready when the ticket lists are
        ' set up.
        ResetTicket()   ' set up lists

    End Sub

    ''' <summary>
    ''' Started at load when the Kahler blender is in use: each tick reads what it blended, then
    ''' uploads, as the blend dispatch does.
    ''' </summary>
    Private Sub TimerKahler_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerKahler.Tick
        ' Unlike load and close, which start a separate thread, this upload runs inside the tick
        ' handler itself.
        AgronomyHelpers.ImportKahler()
        AgronomyHelpers.UploadAgronomy()
    End Sub

    Private Sub TextLocation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextLocation.TextChanged
        ' Non-numeric text is ignored, so loc keeps its previous value until a number is typed.
        If IsNumeric(TextLocation.Text) Then loc = TextLocation.Text
    End Sub

    ''' <summary>
    ''' Each TextRec box selects its whole contents on focus, so typing replaces the old value
    ''' instead of inserting into it.
    ''' </summary>
    Private Sub TextRec0_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextRec0.GotFocus
        TextRec0.SelectAll()
    End Sub

    Private Sub TextRec1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextRec1.GotFocus
        TextRec1.SelectAll()
    End Sub

    Private Sub TextRec2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextRec2.GotFocus
        TextRec2.SelectAll()
    End Sub

    Private Sub TextRec3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextRec3.GotFocus
        TextRec3.SelectAll()
    End Sub

    Private Sub TextRec4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextRec4.GotFocus
        TextRec4.SelectAll()
    End Sub

    Private Sub TextRec5_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextRec5.GotFocus
        TextRec5.SelectAll()
    End Sub

    Private Sub TextRec6_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextRec6.GotFocus
        TextRec6.SelectAll()
    End Sub

    Private Sub TextRec7_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextRec7.GotFocus
        TextRec7.SelectAll()
    End Sub

    Private Sub TextRec8_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextRec8.GotFocus
        TextRec8.SelectAll()
    End Sub

    Private Sub TextRec9_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextRec9.GotFocus
        TextRec9.SelectAll()
    End Sub

    Private Sub TextRec10_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextRec10.GotFocus
        TextRec10.SelectAll()
    End Sub

    Private Sub TextRec11_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextRec11.GotFocus
        TextRec11.SelectAll()
    End Sub
    Private Sub GetApplicator()
        Try
            ' Looks up the operator by the primary key held in the selected value; if no row
            ' matches, the licence number and expiry date are left as they were.
            Dim dr As data.operatorsRow = data.operators.Rows.Find(ComboApplicator.SelectedValue)
            If Not dr Is Nothing Then
                TextLicenseNumber.Text = dr.op_epa
                DateExpires.Value = dr.op_expdate
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub GetFarms()
        Try
            ' The farm list is reloaded for the selected account and its selection cleared, so no
            ' farm is chosen until the user picks one.
            ComboFarm.Enabled = False
            Farm_masterTableAdapter.Fill_Account(data.farm_master, ComboAccount.SelectedValue)
            ComboFarm.SelectedIndex = -1
            ComboFarm.Enabled = True
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub GetFields()
        Try
            ComboField.Enabled = False
            ' Fields are filtered by both the selected account and the selected farm, and the
            ' selection is cleared the same way.
            Field_masterTableAdapter.Fill_Account_Farm(data.field_master, ComboAccount.SelectedValue, ComboFarm.SelectedValue)
            ComboField.SelectedIndex = -1
            ComboField.Enabled = True
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub GetSplits()
        Try
            ComboSplitGroups.Enabled = False
            Splits_masterTableAdapter.Fill_Account(data.splits_master, ComboAccount.SelectedValue)
            ComboSplitGroups.SelectedIndex = -1
            For Each dr As data.splits_masterRow In data.splits_master.Rows
                ' Each split description gets its group in brackets; the combo stays disabled
                ' unless at least one row was loaded, since a count of zero converts to False.
                dr.sm_desc = String.Format("{0} ({1})", dr.sm_desc, dr.sm_group)
            Next
            If data.splits_master.Rows.Count Then ComboSplitGroups.Enabled = True
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub AddFarm(ByVal acct As Long, ByVal fid As String, ByVal desc As String)
        Try
            ' add new
            Dim dr As data.farm_masterRow
            dr = data.farm_master.Newfarm_masterRow
            dr.fm_account = acct
            dr.fm_desc = desc
            dr.fm_farm = fid
            ' The modified flag and timestamp are set before the adapter writes the new farm to
            ' the database straight away. The new farm is then selected and its fields loaded.
            dr.fm_modified = 1
            dr.fm_updated = Date.Now
            data.farm_master.Rows.Add(dr)
            Farm_masterTableAdapter.Update(data.farm_master)

            ComboFarm.SelectedValue = fid
            GetFields()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub AddField(ByVal acct As Long, ByVal fid As String, ByVal farm As String, ByVal desc As String)
        Try
            ' add new
            Dim dr As data.field_masterRow
            dr = data.field_master.Newfield_masterRow
            dr.fd_account = acct
            ' A new field starts at 1 acre and is written to the database immediately, then
            ' selected in the combo.
            dr.fd_acres = 1
            dr.fd_desc1 = desc
            dr.fd_farm = farm
            dr.fd_field = fid
            dr.fd_modified = 1
            dr.fd_updated = Date.Now
            data.field_master.Rows.Add(dr)
            Field_masterTableAdapter.Update(data.field_master)

            ComboField.SelectedValue = fid

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub AddItem(ByVal item As String, Optional ByVal rate As Double = 0, Optional ByVal qty As Double = 0, Optional ByVal uom As String = Nothing)
        Try

            ' acres falls back to 1 when the text is not numeric, so the divisions below never
            ' divide by zero from this input.
            If IsNumeric(TextAcres.Text) Then acres = CDbl(TextAcres.Text) Else acres = 1
            Dim dr As DataRow = Blend.Tables("blend_detail").NewRow
            With dr
                ' Numbering from the current row count keeps new lines after existing ones: with 3
                ' rows, seq and order become 1003 and print sequence 803.
                .Item("bd_seq") = Blend.Tables("blend_detail").Rows.Count + 1000
                .Item("bd_item") = item
                .Item("bd_use") = True        ' default to being used
                .Item("bd_ftype") = ""      ' default to unknown item
                .Item("bd_order") = Blend.Tables("blend_detail").Rows.Count + 1000
                .Item("bd_printseq") = Blend.Tables("blend_detail").Rows.Count + 800
            End With
            Blend.Tables("blend_detail").Rows.Add(dr)  ' puts blank row in blend detail with item_master defaults (weight, density, etc.)   Future changes can just modify bd_
            SetItemDefault(dr, acres)

            dr("bd_rollup") = False

            ' Rows coded F compute a per-acre rate in pounds; other rows keep their rate in the
            ' application unit. In both, a nonzero qty overrides a nonzero rate, because it is
            ' applied second.
            If dr("bd_code") = "F" Then
                ' used currently from highway QR
                If rate <> 0 Then
                    dr("bd_rate") = rate
                    dr("bd_QR") = rate * acres
                    dr("bd_QB") = rate * acres
                End If
                If qty <> 0 AndAlso acres <> 0 Then
                    Select Case dr("bd_US")
                        Case "TON"
                            ' A total in tons is turned into pounds per acre through bd_convert;
                            ' for example 2 tons with convert 2000 over 40 acres gives 100, and QR
                            ' and QB become 4000.
                            dr("bd_rate") = (qty * dr("bd_convert")) / acres
                        Case "TN"
                            dr("bd_rate") = (qty * dr("bd_convert")) / acres
                        Case "GAL"
                            ' Gallons are turned into pounds through the weight per gallon before
                            ' dividing by acres; any other unit is taken as already matching and
                            ' divided directly.
                            dr("bd_rate") = (qty * dr("bd_weight")) / acres
                        Case "GA"
                            dr("bd_rate") = (qty * dr("bd_weight")) / acres
                        Case Else
                            dr("bd_rate") = qty / acres
                    End Select
                    dr("bd_QR") = dr("bd_rate") * acres
                    dr("bd_QB") = dr("bd_rate") * acres
                End If

            Else
                ' used from FastCrop
                If rate <> 0 Then
                    ' In Visual Basic a string compared with Nothing is treated as empty, so an
                    ' empty uom also leaves bd_UA unchanged.
                    If uom <> Nothing Then dr("bd_UA") = uom
                    dr("bd_rate") = rate
                    dr("bd_QR") = rate * acres
                    dr("bd_QB") = rate * acres
                End If
                If qty <> 0 AndAlso acres <> 0 Then
                    ' The per-acre quantity qty/acres is passed to uc.Convert with bd_US as the
                    ' first unit and bd_UA as the second, and the result becomes the rate.
                    dr("bd_rate") = uc.Convert(dr("bd_US"), dr("bd_UA"), qty / acres)
                    dr("bd_QR") = dr("bd_rate") * acres
                    dr("bd_QB") = dr("bd_rate") * acres
                End If
            End If

            ' The row count converts to a Boolean, and after the Add it is at least 1, so delete
            ' is enabled.
            ButtonDeleteItem.Enabled = Blend.Tables("blend_detail").Rows.Count
            CalcBlenderAdjustments()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub AdjustWater(ByVal gal As Double)

        Try
            ' Only raises water: del is the requested GPA minus the GPA shown, and a shortfall is
            ' converted to pounds through each water row's weight. For example, target 20, shown
            ' 15 and weight 8.34 add 41.7 to the rate. Each W row gets the full amount.
            Dim del As Double = gal - LabelGPA.Text
            Dim ch As Double

            If del > 0 Then

                For Each dr As DataRow In Blend.Tables("blend_detail").Rows
                    If dr("bd_ftype") = "W" Then
                        ch = del * dr("bd_weight")
                        dr("bd_rate") += ch
                        dr("bd_QR") = dr("bd_rate") * acres
                        dr("bd_QB") = dr("bd_rate") * acres
                        CalcBlenderAdjustments()
                    End If
                Next

            End If

            ' The totals and the later steps run even when del is zero or negative and nothing was
            ' changed.
            CalcTotals()
            ServiceDefaults()
            CalcAnalysis()
            CalcPrice(True)
            CalcBatches()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub AdjustFiller(ByVal lbs As Double)

        Try
            ' Works the same way as AdjustWater, but filler rows (ftype F) take the shortfall in
            ' pounds directly, with no conversion.
            Dim del As Double = lbs - LabelPPA.Text
            Dim ch As Double

            If del > 0 Then

                For Each dr As DataRow In Blend.Tables("blend_detail").Rows
                    If dr("bd_ftype") = "F" Then
                        ch = del
                        dr("bd_rate") += ch
                        dr("bd_QR") = dr("bd_rate") * acres
                        dr("bd_QB") = dr("bd_rate") * acres
                        CalcBlenderAdjustments()
                    End If
                Next

            End If

            CalcTotals()
            ServiceDefaults()
            CalcAnalysis()
            CalcPrice(True)
            CalcBatches()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub CalcAnalysis() ' analysis is ga(n) of blend_detail
        Try
            Dim p As Double
            ' A new Analysis is built on every call, so it reflects only the current QB quantities
            ' of rows coded F or R.
            ga = New Analysis(data.item_source)
            For Each dr As DataRow In Blend.Tables("blend_detail").Rows
                If dr("bd_code") = "F" Or dr("bd_code") = "R" Then                    ' only handle fertilizer products
                    p = dr("bd_QB")
                    ga.AddNutrient(dr("bd_item"), p)
                End If
            Next

            ' The form title shows the formatted analysis with commas replaced by spaces. Water
            ' and clay fractions are shown as percentages with two decimals, so 0.1234 shows as
            ' 12.34.
            ga.Calculate(LabelTP.Text)
            Text = String.Format("Fertilizer Blending | Analysis: {0}", Replace(ga.FormattedData(), ",", " "))
            LabelWater.Text = FormatNumber(ga.Water * 100, 2)
            LabelClay.Text = FormatNumber(ga.Clay * 100, 2)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub


End Class
