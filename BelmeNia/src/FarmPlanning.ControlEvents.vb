' Event handlers for a farm planning form that builds a fertilizer plan for one account (acct) and
' plan id (pid), where pid 0 means a new plan. Load fills the lookup tables, then, for an existing
' pid, copies the stored plan into the controls and rebuilds the blend_detail grid rows through
' AddItem. Farm, field, crop, yield and soil-test inputs feed CalcNeeds and CalcNeedsAfterCredits.
' Grid edits and deletions rerun the blender, totals and price routines in a fixed order. Save
' turns the used blend rows into plan_detail rows plus one plan_master row. The handlers share the
' form fields acres, bushel, liquid, acct and pid.
Imports System.ComponentModel
Imports System.Math

Partial Public Class FarmPlanning
    Inherits System.Windows.Forms.Form

    '###################################################################################
    ' User Events
    '###################################################################################
    Private Sub ButtonDeleteItem_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDeleteItem.Click
        ' Any failure in the loop or the recalculations is routed to ShowEx, so the grid may be
        ' left partly changed.
        Try
            Dim index As Integer

            ' Delete the Selected Rows
            For Each row As DataGridViewRow In DataGridProducts.SelectedRows
                ' Each selected grid row is matched to its blend_detail row through the bd_seq key
                ' shown in the grid, and that data row is deleted.
                Me.Blend.Tables("blend_detail").Rows.Find(row.Cells("bd_seq").Value).Delete()
            Next

            ' Reorder plan 
            index = 0
            ' Sequences are renumbered from 0 in table order so they stay contiguous after a
            ' deletion. For example, removing the middle of 0,1,2 leaves 0,1.
            For Each row As DataRow In Me.Blend.Tables("blend_detail").Rows
                row("bd_seq") = index
                index += 1
            Next

            ' Update Totals
            Call CalcBlenderAdjustments()
            Call CalcTotals()
            Call CalcTotalPrice()

        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonPrint_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPrint.Click
        Call PrintSAFP(acct, pid)
    End Sub

    ''' <summary>
    ''' Writes the plan for acct and pid. A new plan (pid 0) gets the next free id and is only
    ''' inserted. An existing plan is first deleted in the database, then written again with the
    ''' same id.
    ''' </summary>
    Private Sub ButtonSave_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSave.Click
        Dim pd As data.plan_detailRow
        Dim pm As data.plan_masterRow
        Dim total As Double
        Dim index As Integer
        Dim essential As Boolean

        Try
            ' Check to see that we have something to save
            If (Me.Blend.Tables("blend_detail").Rows.Count = 0) Then
                MessageBox.Show("Please add one or more items to this plan before attempting to save it.", My.Application.Info.Title, MessageBoxButtons.OK)
                Exit Sub
            End If

            ' Configure PID
            If pid = 0 Then
                ' Set Essential Flag
                essential = True

                ' Get last plan id
                If Not Me.Plan_masterTableAdapter.MaxPlanID(acct).HasValue Then
                    ' MaxPlanID returns a nullable value. No value means the account has no plans
                    ' yet.
                    pid = 1 ' Start with 1 in case of the discarded 0 PID
                Else
                    pid = Me.Plan_masterTableAdapter.MaxPlanID(acct).Value + 1
                End If
            Else
                ' An existing plan is replaced, not edited: every row is rebuilt below under the
                ' same pid, and the stored rows are deleted just before the rebuilt rows are written.
                ' Clearing the local tables removes their rows outright rather than marking them
                ' deleted, so the Update calls below only insert the rebuilt rows.
                Me.Data.plan_detail.Rows.Clear()
                Me.Data.plan_master.Rows.Clear()
            End If

            ' Add all blend items
            total = 0
            index = 0
            For Each row As DataRow In Me.Blend.Tables("blend_detail").Rows

                ' A blend row becomes a plan line only when it has a nonzero selected quantity and
                ' its use flag is set. Rows that fail this test are skipped and are not given a
                ' sequence number.
                If row("bd_QS") <> 0 And row("bd_use") = True Then
                    ' Construct row
                    pd = Me.Data.plan_detail.Newplan_detailRow
                    pd.pd_account = acct
                    pd.pd_pid = pid
                    ' index counts only the saved lines, so pd_seq stays contiguous even when
                    ' blend rows are skipped.
                    pd.pd_seq = index
                    ' The line amount is quantity times unit price. For example, 10 units at 5.00
                    ' gives 50.00, which is also added to the plan total.
                    pd.pd_amt = row("bd_QS") * row("bd_price")
                    pd.pd_desc = row("bd_desc")
                    pd.pd_item = row("bd_item")
                    pd.pd_pricetype = ""
                    pd.pd_qty = row("bd_QS")
                    pd.pd_uom = row("bd_US")
                    pd.pd_stage = row("bd_stage")
                    pd.pd_starter = row("bd_starter")
                    pd.pd_upr = row("bd_price")

                    ' Save row
                    Me.Data.plan_detail.Rows.Add(pd)
                    total = total + pd.pd_amt

                    index += 1
                End If
            Next

            ' Build Master Row
            pm = Me.Data.plan_master.Newplan_masterRow
            pm.pm_account = acct
            pm.pm_pid = pid
            pm.pm_acres = acres
            ' Farm, field and crop are stored only when the combo has a selection. Otherwise the
            ' column keeps its default.
            If ComboCrop.SelectedIndex <> -1 Then pm.pm_crop = CType(ComboCrop.SelectedValue, String)
            pm.pm_amt = total
            pm.pm_desc = TextPlanDesc.Text
            If ComboFarm.SelectedIndex <> -1 Then pm.pm_farm = CType(ComboFarm.SelectedValue, String)
            If ComboField.SelectedIndex <> -1 Then pm.pm_field = CType(ComboField.SelectedValue, String)
            pm.pm_modified = 1
            pm.pm_updated = Date.Now
            ' The crop year is converted from the combo text. Non-numeric text throws here, before
            ' anything has been written to the database.
            pm.pm_year = CType(ComboCropYear.Text, Integer)
            pm.pm_yield = bushel
            ' Store Requirement and Soil NPK
            If IsNumeric(TextNeededN.Text) Then pm.pm_reqN = TextNeededN.Text
            If IsNumeric(TextNeededP.Text) Then pm.pm_reqP = TextNeededP.Text
            If IsNumeric(TextNeededK.Text) Then pm.pm_reqK = TextNeededK.Text
            If IsNumeric(TextNppm.Text) Then pm.pm_ssN = TextNppm.Text
            If IsNumeric(TextPppm.Text) Then pm.pm_ssP = TextPppm.Text
            If IsNumeric(TextKppm.Text) Then pm.pm_ssK = TextKppm.Text

            ' Save Master Row
            Me.Data.plan_master.Rows.Add(pm)

            ' Update Database
            If Not essential Then
                ' This runs only for an existing plan. Details are deleted before the master, and
                ' both deletes happen before the rebuilt rows are inserted.
                Me.Plan_detailTableAdapter.Delete_Account_PlanID(acct, pid)
                Me.Plan_masterTableAdapter.Delete_Account_PlanID(acct, pid)
            End If
            ' The master row is written before its detail rows.
            Me.Plan_masterTableAdapter.Update(Me.Data.plan_master)
            Me.Plan_detailTableAdapter.Update(Me.Data.plan_detail)
            ' Printing is enabled once a save succeeds, because pid now refers to a stored plan.
            ButtonPrint.Enabled = True
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Resolves typed item text when the box loses focus, then sets the rate unit and quantity unit
    ''' from the item's balance record.
    ''' </summary>
    Private Sub ComboAddItem_LostFocus(sender As Object, e As System.EventArgs) Handles ComboAddItem.LostFocus
        Dim row1 As DataRow
        Dim row2 As DataRow

        Try
            ' Any earlier error marker on the box is cleared first.
            Call ErrPro.SetError(ComboAddItem, "")

            ' Exit if we are blank or null
            If ComboAddItem.Text = vbNullString Then Exit Sub

            ' Find Item
            row1 = Me.data.item_master.Rows.Find(New Object() {ComboAddItem.Text})
            ' An exact key match in item_master selects that item, so a typed item code works the
            ' same as choosing from the list.
            If Not row1 Is Nothing Then
                ComboAddItem.SelectedValue = ComboAddItem.Text
            End If

            ' Get Numbers
            row2 = Me.Data.item_balance.Rows.Find(New Object() {ComboAddItem.SelectedValue, My.Settings.LocSales})
            ' Balances are keyed by item and location. The sales location from settings is tried
            ' first, then location 0.
            If row2 Is Nothing Then
                ' Only sales location data. If not found use 0 location for all other locations (purchasing)
                row2 = Me.Data.item_balance.Rows.Find(New Object() {ComboAddItem.SelectedValue, 0})
            End If

            ' Set Units
            If Not row2 Is Nothing Then
                ComboRateUOM.SelectedValue = row2("ib_aunit")
                LabelQtyUOM.Text = row2("ib_sunit")
            End If

        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)
        Finally
            row1 = Nothing
            row2 = Nothing
        End Try
    End Sub

    Private Sub ComboAddItem_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboAddItem.SelectedIndexChanged
    End Sub

    Private Sub ComboBlended_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBlended.SelectedIndexChanged
        ' The pounds-per-acre box is editable only for the third blend method (index 2).
        TextPoundsPerAcre.Enabled = ComboBlended.SelectedIndex = 2
    End Sub

    Private Sub ComboCrop_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboCrop.SelectedIndexChanged
        Call CalcNeeds(ComboCrop.SelectedValue, TextNppm.Text, TextPppm.Text, TextKppm.Text, TextYield.Text, TextOM.Text)
    End Sub

    Private Sub ComboLD_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboLD.SelectedIndexChanged
        ' The comparison is exact and case-sensitive, so only the text LIQUID sets liquid to True.
        liquid = ComboLD.Text = "LIQUID"
    End Sub

    Private Sub ComboFarm_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboFarm.SelectedIndexChanged
        Try
            ' Get Fields
            If ComboFarm.SelectedIndex <> -1 Then
                ' The fields are reloaded for the chosen farm, and the field selection is cleared
                ' so that a field from another farm is not kept.
                Me.Field_masterTableAdapter.Fill_Account_Farm(Me.Data.field_master, acct, CType(ComboFarm.SelectedValue, String))
                ComboField.SelectedIndex = -1
            Else
                Me.Data.field_master.Rows.Clear()
                ComboField.SelectedIndex = -1
                ' Clearing the acreage also raises TextAcres_TextChanged. acres is reset to 1 so
                ' per-acre and total quantities stay equal until a field is picked.
                TextAcres.Text = Nothing
                acres = 1
            End If

        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ComboField_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboField.SelectedIndexChanged
        Try
            If ComboField.SelectedIndex <> -1 Then
                ' Load Acres
                If Me.Field_masterTableAdapter.Acres(ComboField.SelectedValue, ComboFarm.SelectedValue, acct) IsNot Nothing Then
                    TextAcres.Text = Me.Field_masterTableAdapter.Acres(ComboField.SelectedValue, ComboFarm.SelectedValue, acct).Value
                    acres = CType(TextAcres.Text, Double)
                End If
                ' Enable Links
                LinkManure.Enabled = True
                LinkPreviousCrop.Enabled = True
                ' Load Field Data
                Call GetFieldData()

            Else
                ' Disable Links
                LinkManure.Enabled = False
                LinkPreviousCrop.Enabled = False
            End If

        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ComboFormula_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboFormula.SelectedIndexChanged
        Call GetFormula(ComboFormula.SelectedValue)
    End Sub

    Private Sub ComboPriceLevel_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboPriceLevel.SelectedIndexChanged
        Call CalcTotals()
        Call CalcPrice()
        Call CalcTotalPrice()
    End Sub
    '###################################################################################
    ' Functions & Subs:  FarmPlanning (Events)
    '###################################################################################
    Private Sub DataGridProducts_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridProducts.CellEndEdit
        ' Recomputes the dependent values of the edited blend row, keyed by the grid column index,
        ' then reruns all the totals.
        Dim row As DataRow

        Try
            ' Get the row
            row = Me.Blend.Tables("blend_detail").Rows.Find(New Object() {DataGridProducts.Item(0, e.RowIndex).Value})

            Select Case e.ColumnIndex
                ' Quantity requested and quantity blended are both recalculated as rate times
                ' acres. For example, a rate of 2 on 40 acres gives 80.
                Case 4 ' bd_QS Quantity Selected
                    ' Update Quantity Requested to match
                    row("bd_QR") = row("bd_rate") * acres
                    row("bd_QB") = row("bd_rate") * acres
                Case 5 ' bd_rate
                    ' Update Rate from the quantity column
                    row("bd_rate") = uc.Convert(row("bd_US"), row("bd_UA"), DataGridProducts.Item(6, e.RowIndex).Value / acres)
                    row("bd_QR") = row("bd_rate") * acres
                    row("bd_QB") = row("bd_rate") * acres
                Case 6 ' bd_QU
                    ' Update Rate to Match
                    If row("bd_code") = "F" Then
                        Select Case row("bd_US")
                            Case "TON"
                                row("bd_rate") = (row("bd_QS") * row("bd_convert")) / acres
                            Case "TN"
                                row("bd_rate") = (row("bd_QS") * row("bd_convert")) / acres
                            Case "GAL"
                                row("bd_rate") = (row("bd_QS") * row("bd_weight")) / acres
                            Case "GA"
                                row("bd_rate") = (row("bd_QS") * row("bd_weight")) / acres
                            Case Else
                                row("bd_rate") = row("bd_QS") / acres
                        End Select
                        row("bd_QR") = row("bd_rate") * acres
                        row("bd_QB") = row("bd_rate") * acres
                    Else
                        ' Update Rate to Match
                        row("bd_rate") = uc.Convert(row("bd_US"), row("bd_UA"), DataGridProducts.Item(6, e.RowIndex).Value / acres)
                        row("bd_QR") = row("bd_rate") * acres
                        row("bd_QB") = row("bd_rate") * acres
                    End If
                Case 9 ' bd_price
                    ' The row is only flagged as having an edited price. The price itself is
                    ' whatever the grid wrote to the cell.
                    row("bd_customprice") = True
            End Select

            ' Update
            Call CalcBlenderAdjustments()
            Call CalcTotals()
            Call CalcPrice()
            Call CalcTotalPrice()

        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' After binding, each formula line's description cell is filled from its item code using the
    ''' internal-only description.
    ''' </summary>
    Private Sub DataGridFormula_DataBindingComplete(sender As System.Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DataGridFormula.DataBindingComplete
        Try
            For Each row As DataGridViewRow In Me.DataGridFormula.Rows
                row.Cells("fd_itemdesc").Value = ItemDescription(row.Cells("fd_item").Value, ItemDescriptionType.InternalOnly)
            Next

        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub FarmPlanning_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim ai As AccountInfo
        Dim year, start, last As Integer

        ' Set Initial Value
        acres = 1
        bushel = 1

        Try
            ' Configure Grid
            Me.DataGridProducts.AutoGenerateColumns = False
            Me.DataGridProducts.Sort(bd_seq, ComponentModel.ListSortDirection.Ascending)

            ' Fix tabcontrol bug
            Me.TabControl1.SelectedIndex = 1
            ' Selecting each tab once makes the controls on every page get created before their
            ' data is loaded.
            Me.TabControl1.SelectedIndex = 2
            Me.TabControl1.SelectedIndex = 0

            ' Configure
            f.Columns.Add("type", System.Type.GetType("System.String"))
            f.Columns.Add("item", System.Type.GetType("System.String"))
            f.Columns.Add("need", System.Type.GetType("System.Double"))
            f.Columns.Add("ordr", System.Type.GetType("System.Int32"))
            f.Columns.Add("reqd", System.Type.GetType("System.Double"))

            ' Load Data
            Me.Crop_masterTableAdapter.Fill(Me.data.crop_master)
            Me.Crop_masterBindingSource.Sort = "cm_crop"

            ' Load Formula_master
            Me.Formula_masterTableAdapter.Fill(Me.Data.formula_master)

            ' Sort
            If My.Settings.FormulaSort Then Me.Formula_masterBindingSource.Sort = "fm_desc"

            ' Set Formula Desc with leading number (1) Stuff
            If My.Settings.FormulaSort = False Then
                ' Sort by Formula
                Me.Formula_masterBindingSource.Sort = "fm_formula"
                For Each row As data.formula_masterRow In Me.Data.formula_master.Rows
                    ' Each description gets a prefix of its formula number padded to two digits,
                    ' and the result is cut to 30 characters. For example, formula 7 "Corn
                    ' Starter" becomes "(07) Corn Starter". The change is made only in the
                    ' in-memory table.
                    If String.Format("({0}) {1}", CType(row.fm_formula, String).PadLeft(2, "0"), row.fm_desc).Length > 30 Then
                        row.fm_desc = String.Format("({0}) {1}", CType(row.fm_formula, String).PadLeft(2, "0"), row.fm_desc).Substring(0, 30)
                    Else
                        row.fm_desc = String.Format("({0}) {1}", CType(row.fm_formula, String).PadLeft(2, "0"), row.fm_desc)
                    End If
                Next
            End If

            Me.Item_masterTableAdapter.Fill(Me.Data.item_master)
            Me.Item_masterBindingSource.Sort = "im_desc"

            Me.Item_balanceTableAdapter.Fill(Me.Data.item_balance)

            ' Load Source data
            Me.Item_sourceTableAdapter.Fill(Me.Data.item_source)

            ' Load Starter And Unit data
            Me.Starter_masterTableAdapter.Fill(Me.Data.starter_master)
            Me.Unit_masterTableAdapter.Fill(Me.Data.unit_master)

            ' Get price levels
            Me.Plevel_masterTableAdapter.Fill(Me.Data.plevel_master)
            ComboPriceLevel.SelectedIndex = -1

            ' Load crop year data, which the first farm's first field reads as it is bound below
            start = Date.Now.Year - 4
            last = Date.Now.Year + 1
            For year = start To last
                ComboCropYear.Items.Add(year)
            Next
            ComboCropYear.SelectedItem = Date.Now.Year

            ' Get Farms
            Me.Farm_masterTableAdapter.Fill_Account(Me.Data.farm_master, acct)
            ' No farm is preselected, so the field list starts empty.
            ComboFarm.SelectedIndex = -1

            ' Set Stage to Leave At Planting
            ComboStage.SelectedIndex = 0
            ComboStarterStage.SelectedIndex = 0
            ComboItemStage.SelectedIndex = 0

            ' Set Blend Sort Order To User Preference
            ComboBlended.SelectedIndex = My.Settings.BlendFormMethod

            ' Get Account Name for display
            ai = New AccountInfo(acct)
            ' The label shows last name, first name and the account number in parentheses.
            LabelAccount.Text = String.Format("{0}, {1} ({2})", ai.LastName.Trim, ai.FirstName.Trim, acct)

            ' Get plan if we have one
            If pid = 0 Then Exit Try
            ' Fetch Plan Header
            Me.Plan_masterTableAdapter.Fill_Account(Me.Data.plan_master, acct)

            ' Set fields
            Dim pm As data.plan_masterRow = Me.Data.plan_master.Rows.Find(New Object() {acct, pid})
            ' A stored year outside the six-year range is added so an older plan still shows its
            ' year.
            If Not ComboCropYear.Items.Contains(CType(pm.pm_year, Integer)) Then ComboCropYear.Items.Add(CType(pm.pm_year, Integer))
            ComboCropYear.SelectedItem = CType(pm.pm_year, Integer)
            ' Setting the farm and then the field fires their change handlers, which reload the
            ' field list, acres and field data. The stored acreage set below then replaces the
            ' field's acreage.
            If pm.pm_farm <> vbNullString Then ComboFarm.SelectedValue = pm.pm_farm
            If pm.pm_field <> vbNullString Then ComboField.SelectedValue = pm.pm_field
            Call GetFieldData()
            TextPlanDesc.Text = pm.pm_desc
            ComboCrop.SelectedValue = pm.pm_crop
            TextAcres.Text = pm.pm_acres
            TextYield.Text = pm.pm_yield
            TextNppm.Text = pm.pm_ssN
            TextPppm.Text = pm.pm_ssP
            TextKppm.Text = pm.pm_ssK
            ' The requirement boxes are filled after the crop, yield and soil-test boxes, whose
            ' change handlers call CalcNeeds.
            TextNeededN.Text = pm.pm_reqN
            TextNeededP.Text = pm.pm_reqP
            TextNeededK.Text = pm.pm_reqK

            ' Fetch Plan Details
            Me.Plan_detailTableAdapter.Fill_Account_Plan(Me.Data.plan_detail, acct, pid)

            ' Sort
            Me.Plan_detailBindingSource.Sort = "pd_seq"

            ' Load Data
            For Each detail As data.plan_detailRow In Me.Data.plan_detail
                ' Each stored line is re-added to the blend with its saved stage, quantity, unit,
                ' starter and unit price.
                AddItem(detail.pd_item, detail.pd_stage, 0, detail.pd_qty, detail.pd_uom, detail.pd_starter, detail.pd_upr)
            Next

            ' Update Starter
            Call CalcStarterCredits()
            Call CalcNeedsAfterCredits()
            Call CalcTotals()
            Call CalcTotalPrice()

            ' Enable printing
            Me.ButtonPrint.Enabled = True

        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)
        Finally
            ai = Nothing
            ' Fix nodes bug
            If Me.Data.formula_master.Rows.Count <> 0 Then
                Call GetFormula(Me.ComboFormula.SelectedValue)
            End If
        End Try
    End Sub

    Private Sub FarmPlanning_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        Me.TextPlanDesc.Focus()
    End Sub

    Private Sub LinkManure_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkManure.LinkClicked
        ' The dialog gets the account, farm and field. After it closes, field data and the needs
        ' after credits are refreshed whatever the dialog result.
        Dim manure As Manure = New Manure

        Try
            ' Provide Data
            manure.Account = Me.acct
            manure.Farm = ComboFarm.SelectedValue
            manure.Field = ComboField.SelectedValue

            ' Present
            manure.ShowDialog()

            ' Update data if necessary
            Call GetFieldData()

            ' Show Recommendations
            Call CalcNeedsAfterCredits()

        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)
        Finally
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            manure.Dispose()
        End Try
    End Sub

    Private Sub LinkPreviousCrop_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkPreviousCrop.LinkClicked
        ' The pattern matches the manure link: the dialog gets account, farm and field, then data
        ' is refreshed after it closes.
        Dim crophist As CropHistory = New CropHistory

        Try
            ' Provide Data
            crophist.Account = Me.acct
            crophist.Farm = ComboFarm.SelectedValue
            crophist.Field = ComboField.SelectedValue

            ' Present
            crophist.ShowDialog()

            ' Update data if necessary
            Call GetFieldData()

            ' Show Recommendations
            Call CalcNeedsAfterCredits()

        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)
        Finally
            crophist.Dispose()
        End Try
    End Sub

    Private Sub LinkStarters_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkStarters.LinkClicked
        Dim se As StarterEditor = New StarterEditor

        Try
            ' Present
            se.Owner = Me
            se.ShowDialog()

            ' Reload starter data if we changed anything
            If se.DialogResult = Windows.Forms.DialogResult.OK Then
                Me.Starter_masterTableAdapter.Fill(Me.Data.starter_master)
            End If

        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)
        Finally
            se.Dispose()
        End Try
    End Sub

    Private Sub TextAcres_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextAcres.TextChanged
        ' Set Input Params in Acres
        If IsNumeric(Me.TextAcres.Text) Then
            acres = CType(TextAcres.Text, Double)
        Else
            acres = 1
        End If
    End Sub

    Private Sub TextNeededN_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextNeededN.TextChanged
        Call CalcNeedsAfterCredits()
    End Sub

    Private Sub TextNeededP_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextNeededP.TextChanged
        Call CalcNeedsAfterCredits()
    End Sub

    Private Sub TextNeededK_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextNeededK.TextChanged
        Call CalcNeedsAfterCredits()
    End Sub

    Private Sub TextNppm_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextNppm.TextChanged
        ' Each soil-test change recomputes needs from the current crop, all three soil values,
        ' yield and organic matter text.
        Call CalcNeeds(ComboCrop.SelectedValue, TextNppm.Text, TextPppm.Text, TextKppm.Text, TextYield.Text, TextOM.Text)
    End Sub

    Private Sub TextPppm_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextPppm.TextChanged
        Call CalcNeeds(ComboCrop.SelectedValue, TextNppm.Text, TextPppm.Text, TextKppm.Text, TextYield.Text, TextOM.Text)
    End Sub

    Private Sub TextKppm_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextKppm.TextChanged
        Call CalcNeeds(ComboCrop.SelectedValue, TextNppm.Text, TextPppm.Text, TextKppm.Text, TextYield.Text, TextOM.Text)
    End Sub

    Private Sub TextYield_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextYield.TextChanged
        ' A numeric yield updates bushel and recomputes needs. Any other text resets bushel to 1
        ' without recalculating.
        If IsNumeric(Me.TextYield.Text) Then
            bushel = CType(TextYield.Text, Double)
            Call CalcNeeds(ComboCrop.SelectedValue, TextNppm.Text, TextPppm.Text, TextKppm.Text, TextYield.Text, TextOM.Text)
        Else
            bushel = 1

        End If
    End Sub

    '###################################################################################
    ' Functions & Subs:  FarmPlanning (Methods)
    '###################################################################################
    Private Sub CalcLbsPerAcre(Optional depth As Double = 3)
        Try
            Dim factor As Double
            Dim inches As Double = depth
            ' factor is the depth relative to 3 inches. For example, a depth of 6 gives 2.
            factor = inches / 3
        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)
        End Try
    End Sub
End Class
