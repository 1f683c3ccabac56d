' Click handlers for the blending ticket form's buttons. They read the form's text boxes and
' combos and pass the values to load and calculation routines elsewhere in the partial class.
' Handlers that change the product list then rerun the chain CalcTotals, CalcAnalysis,
' CalcPrice(True) and CalcBatches in that order. Handlers that pick a blend or plan from another
' dialog call ResetTicket before loading into the cleared ticket, and most then move to tab 1 with
' product filter 1. State is shared through class fields such as liquid, acres, loc, blendtype and
' formula, and through the Blend dataset's blend_detail table.
Imports CTIWrappers
Imports SharedFunc
Partial Public Class FertilizerBlending
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the chosen item to the blend grid. A numeric rate and a numeric quantity each produce
    ''' their own AddItem call, so filling both adds two entries. With neither, the item is still
    ''' added once with zeros. Without a selection the handler exits before any recalculation.
    ''' </summary>
    Private Sub ButtonAddItem_Click(sender As Object, e As EventArgs) Handles ButtonAddItem.Click
        Try
            'load up the grid
            Dim newitem As Boolean
            If ComboAddItem.SelectedIndex < 0 Then
                MessageBox.Show("Please select a valid item.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            Else
                'we can accept the following combinations:
                '    rate only
                '    quantity w/ measure and total area
                '    rate w/ total area
                '    weight (only works for items that are working off of weight)
                If IsNumeric(TextRate.Text) Then
                    ' Rate is passed with the rate unit from ComboRateUOM and a zero quantity; the
                    ' rate still travels as the raw text.
                    AddItem(ComboAddItem.SelectedValue, TextRate.Text, 0.0#, ComboRateUOM.SelectedValue)
                    newitem = True
                End If
                If IsNumeric(TextQuantity.Text) Then
                    ' Quantity is passed with a zero rate and no unit, so any unit comes from
                    ' AddItem itself.
                    AddItem(ComboAddItem.SelectedValue, 0.0#, TextQuantity.Text, Nothing)
                    newitem = True
                End If

                ' Fallback so a selected item with no numbers still appears as a zero row.
                If newitem = False Then AddItem(ComboAddItem.SelectedValue, 0.0#, 0.0#, Nothing)
                ' Inputs are cleared only after a successful add, so the next item starts from
                ' blank fields.
                ComboAddItem.SelectedIndex = -1
                ComboRateUOM.SelectedIndex = -1
                LabelQtyUOM.Text = Nothing
                TextQuantity.Text = Nothing
                TextRate.Text = Nothing
            End If
            'recalculate the load
            CalcTotals()
            ' Analysis follows totals and precedes pricing and batch counts, the same order the
            ' other recalculating handlers use.
            CalcAnalysis()
            CalcPrice(True)
            CalcBatches()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' A non-numeric value leaves the text box focused and fully selected so it can be retyped, and
    ''' nothing is adjusted.
    ''' </summary>
    Private Sub ButtonAdjust_Click(sender As Object, e As EventArgs) Handles ButtonAdjust.Click
        If Not IsNumeric(TextAdjustWF.Text) Then
            TextAdjustWF.Focus()
            TextAdjustWF.SelectAll()
            Exit Sub
        End If
        ' The same number goes to water for liquid blends and to filler for dry ones, chosen by
        ' the class-wide liquid flag.
        If liquid Then
            AdjustWater(CType(TextAdjustWF.Text, Double))
        Else
            AdjustFiller(CType(TextAdjustWF.Text, Double))
        End If
        ' Cleared only after an adjustment, so a rejected entry stays visible.
        TextAdjustWF.Text = Nothing
    End Sub
    ''' <summary>
    ''' Opens the blend history for the current account with pulled blends hidden and loads the
    ''' choice with LoadBlend's third argument True. The blend number stays in TextBlendNumber,
    ''' unlike ButtonBlendNew.
    ''' </summary>
    Private Sub ButtonBlendChange_Click(sender As Object, e As EventArgs) Handles ButtonBlendChange.Click
        Dim fb As New BlendHistory
        With fb
            .Account = CLng(ComboAccount.SelectedValue)
            .RecFilter = 0
            .ShowPulled = False
            .ShowDialog()
        End With
        If fb.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The ticket is reset before the account is set, so the loaded blend does not mix with
            ' earlier data.
            ResetTicket()
            ComboAccount.SelectedValue = fb.Account
            LoadBlend(fb.BlendID, fb.Account, True)
            TextBlendNumber.Text = fb.BlendID
            ComboProductFilter.SelectedIndex = 1
            TabControl.SelectedIndex = 1
        End If

    End Sub
    ''' <summary>
    ''' Same flow as ButtonBlendChange, but pulled blends are listed, LoadBlend gets False and the
    ''' blend number box is not filled.
    ''' </summary>
    Private Sub ButtonBlendNew_Click(sender As Object, e As EventArgs) Handles ButtonBlendNew.Click
        Dim fb As New BlendHistory
        With fb
            .Account = CLng(ComboAccount.SelectedValue)
            .RecFilter = 0
            .ShowPulled = True
            .ShowDialog()
        End With
        If fb.DialogResult = Windows.Forms.DialogResult.OK Then
            ResetTicket()
            ComboAccount.SelectedValue = fb.Account
            LoadBlend(fb.BlendID, fb.Account, False)
            ComboProductFilter.SelectedIndex = 1
            TabControl.SelectedIndex = 1
        End If

    End Sub
    Private Sub ButtonCalc_Click(sender As Object, e As EventArgs) Handles ButtonCalc.Click

        ' Validates input, turns the twelve recommendation boxes into numbers and runs
        ' CalculateBlend. Any conversion failure ends in the Catch and ShowEx.
        Try
            'parse out all the rec values and put them in an array
            'check for required data
            If ComboBlended.SelectedIndex = 2 _
        And Not IsNumeric(TextPoundsPerAcre.Text) Then
                ' Only blend mode index 2 (guaranteed analysis) needs pounds per acre. The other
                ' modes skip both checks.
                MessageBox.Show("LBS/acre is required when blending by guaranteed analysis.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                TextPoundsPerAcre.Focus()
                Exit Sub
            ElseIf ComboBlended.SelectedIndex = 2 Then
                ' Zero or negative values are refused. For example, "0" is numeric and passes the
                ' first check but stops here.
                If CType(TextPoundsPerAcre.Text, Double) <= 0.0# Then
                    MessageBox.Show("LBS/acre must be greater than zero when blending by guaranteed analysis.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TextPoundsPerAcre.Focus()
                    Exit Sub
                End If
            End If

            'parse the values from the recommendation fields
            Dim s00 As Double
            ' In VB a string compared with Nothing equals an empty string, so blank boxes read as
            ' 0. Non-numeric text makes CType throw instead.
            If TextRec0.Text = Nothing Then
                s00 = 0.0#
            Else
                s00 = CType(TextRec0.Text, Double)
            End If
            Dim s01 As Double
            If TextRec1.Text = Nothing Then
                s01 = 0.0#
            Else
                s01 = CType(TextRec1.Text, Double)
            End If
            Dim s02 As Double
            If TextRec2.Text = Nothing Then
                s02 = 0.0#
            Else
                s02 = CType(TextRec2.Text, Double)
            End If
            Dim s03 As Double
            If TextRec3.Text = Nothing Then
                s03 = 0.0#
            Else
                s03 = CType(TextRec3.Text, Double)
            End If
            Dim s04 As Double
            If TextRec4.Text = Nothing Then
                s04 = 0.0#
            Else
                s04 = CType(TextRec4.Text, Double)
            End If
            Dim s05 As Double
            If TextRec5.Text = Nothing Then
                s05 = 0.0#
            Else
                s05 = CType(TextRec5.Text, Double)
            End If
            Dim s06 As Double
            If TextRec6.Text = Nothing Then
                s06 = 0.0#
            Else
                s06 = CType(TextRec6.Text, Double)
            End If
            Dim s07 As Double
            If TextRec7.Text = Nothing Then
                s07 = 0.0#
            Else
                s07 = CType(TextRec7.Text, Double)
            End If
            Dim s08 As Double
            If TextRec8.Text = Nothing Then
                s08 = 0.0#
            Else
                s08 = CType(TextRec8.Text, Double)
            End If
            Dim s09 As Double
            If TextRec9.Text = Nothing Then
                s09 = 0.0#
            Else
                s09 = CType(TextRec9.Text, Double)
            End If
            Dim s10 As Double
            If TextRec10.Text = Nothing Then
                s10 = 0.0#
            Else
                s10 = CType(TextRec10.Text, Double)
            End If
            Dim s11 As Double
            If TextRec11.Text = Nothing Then
                s11 = 0.0#
            Else
                s11 = CType(TextRec11.Text, Double)
            End If


            Select ComboBlended.SelectedIndex
                ' The combo index maps to the codes U, P and A. Any other index leaves blendtype
                ' holding its previous value.
                Case 0
                    blendtype = "U"
                Case 1
                    blendtype = "P"
                Case 2
                    blendtype = "A"
            End Select
            ' Formula is read from the combo just before the calculation so CalculateBlend sees
            ' the current choice.
            formula = ComboFormula.SelectedValue

            ' The twelve values go in the order of TextRec0 through TextRec11.
            CalculateBlend(s00, s01, s02, s03, s04, s05,
                         s06, s07, s08, s09, s10, s11)
            ComboProductFilter.SelectedIndex = 1
            TabControl.SelectedIndex = 1
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' The expiry date returns to the current date instead of staying blank.
    ''' </summary>
    Private Sub ButtonClearApplicator_Click(sender As Object, e As EventArgs) Handles ButtonClearApplicator.Click
        ComboApplicator.SelectedIndex = -1
        TextLicenseNumber.Text = Nothing
        DateExpires.Value = Date.Now
    End Sub
    Private Sub ButtonClearCrop_Click(sender As Object, e As EventArgs) Handles ButtonClearCrop.Click
        ComboCrop.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' The field selection and acres are cleared with the farm, and the field combo is disabled.
    ''' </summary>
    Private Sub ButtonClearFarm_Click(sender As Object, e As EventArgs) Handles ButtonClearFarm.Click
        ComboField.SelectedIndex = -1
        ComboFarm.SelectedIndex = -1
        TextAcres.Text = Nothing
        ComboField.Enabled = False
    End Sub
    ''' <summary>
    ''' Acres are cleared with the field.
    ''' </summary>
    Private Sub ButtonClearField_Click(sender As Object, e As EventArgs) Handles ButtonClearField.Click
        ComboField.SelectedIndex = -1
        TextAcres.Text = Nothing
    End Sub
    ''' <summary>
    ''' Pricing reruns at once so the shown price drops the removed price level.
    ''' </summary>
    Private Sub ButtonClearPriceLevel_Click(sender As Object, e As EventArgs) Handles ButtonClearPriceLevel.Click
        ComboPriceLevel.SelectedIndex = -1
        CalcPrice(True)
    End Sub
    Private Sub ButtonClearSplits_Click(sender As Object, e As EventArgs) Handles ButtonClearSplits.Click
        ComboSplitGroups.SelectedIndex = -1
    End Sub
    Private Sub ButtonClearMachine_Click(sender As Object, e As EventArgs) Handles ButtonClearMachine.Click
        ComboMachine.SelectedIndex = -1
        ComboMachine.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Each selected grid row is found in blend_detail by its bd_seq value, which Rows.Find
    ''' requires to be the table's primary key, and marked deleted.
    ''' </summary>
    Private Sub ButtonDeleteItem_Click(sender As Object, e As EventArgs) Handles ButtonDeleteItem.Click
        Try
            Dim r As DataGridViewRow
            For Each r In DataGridProducts.SelectedRows
                Blend.Tables("blend_detail").Rows.Find(r.Cells("bd_seq").Value).Delete()
            Next
            'resequence the items in the grid
            Dim r2 As DataRow
            Dim i As Integer = 0
            ' Renumbers bd_seq from 0 in the table's row order, so later lookups by sequence match
            ' the current rows.
            For Each r2 In Blend.Tables("blend_detail").Rows
                r2.Item("bd_seq") = i
                i = i + 1
            Next
            ' Blender adjustments run before the totals chain here, as in ButtonRecalcBlend but
            ' not in ButtonAddItem.
            CalcBlenderAdjustments()
            CalcTotals()
            CalcAnalysis()
            CalcPrice(True)
            CalcBatches()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Lets the user choose a dispatched blend for the location in TextLocation. CType throws if
    ''' that text is not a number, and no Try catches it here.
    ''' </summary>
    Private Sub ButtonDispatchBlend_Click(sender As Object, e As EventArgs) Handles ButtonDispatchBlend.Click
        Dim d As New BlendingDispatch
        With d
            .Chooser = True
            .Loc = CType(TextLocation.Text, Integer)
            .ShowDialog()
            If d.DialogResult = Windows.Forms.DialogResult.OK Then
                ResetTicket()
                ComboAccount.SelectedValue = .Account
                LoadBlend(.Blend, .Account, True)
                TextBlendNumber.Text = .Blend
                ' An Oper of 0 means no operator came with the dispatch, so the applicator combo
                ' keeps its current value.
                If Not .Oper = 0 Then
                    ComboApplicator.SelectedValue = .Oper
                End If
                ComboMachine.SelectedValue = .Machine
                ComboProductFilter.SelectedIndex = 1
                TabControl.SelectedIndex = 1
            End If
        End With
    End Sub
    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
    Private Sub ButtonGetMachSize_Click(sender As Object, e As EventArgs) Handles ButtonGetMachSize.Click
        Try
            ' GetCapacity returns a nullable value; HasValue is false when the machine has no
            ' capacity at location loc, and the query then runs again to read the value.
            If MachinesTableAdapter.GetCapacity(CType(ComboMachine.SelectedValue, Integer), loc).HasValue Then
                TextBatchSize.Text = MachinesTableAdapter.GetCapacity(CType(ComboMachine.SelectedValue, Integer), loc).Value
            Else
                MessageBox.Show("The selected machine was not found in your location.  Please manually enter the machine capacity.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Acres default to 1 when blank, non-numeric or zero, so InventoryBlend never receives zero
    ''' acres. For example, "0" becomes 1.0. The class-wide acres field is set here.
    ''' </summary>
    Private Sub ButtonInventoryBlend_Click(sender As Object, e As EventArgs) Handles ButtonInventoryBlend.Click
        'get the acres if available
        If IsNumeric(TextAcres.Text) Then
            acres = CType(TextAcres.Text, Double)
        Else
            acres = 1.0#
        End If

        If acres = 0.0# Then
            acres = 1.0#
        End If


        Dim i As New InventoryBlend
        With i
            .InventoryLocation = CType(TextLocation.Text, Integer)
            .Acres = acres
            .ShowDialog()
            If i.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Liquid inventory blends switch the form to liquid, load with a fixed weight of
                ' 2000 and then rescale through RecalculateFerts with the blend's quantity and 0
                ' acres. Dry blends load with their real quantity directly.
                TextBlendItem.Text = .BlendID
                If .IsLiquidBlend = True Then
                    'we have to choose liquid--that's the choice that 
                    'activates the code to build the blend screen right
                    ComboLD.SelectedIndex = 1
                    liquid = True
                    'give the dry material some weight--this is the
                    'only way the calculation works.
                    'load ferts from the inventory blend
                    LoadInventoryBlend(i.BlendID, 2000, .InventoryLocation)
                    'recalc liquid amount based on the inventory blend quantity
                    RecalculateFerts(.Quantity, 0.0#)
                Else
                    'need to select dry
                    ComboLD.SelectedIndex = 0
                    liquid = False
                    ' Dry path: ComboLD index 0 and liquid False keep the form and the flag in
                    ' step before loading.
                    LoadInventoryBlend(i.BlendID, .Quantity, .InventoryLocation)
                End If
                ComboProductFilter.SelectedIndex = 1
                TabControl.SelectedIndex = 1
            End If
        End With
    End Sub
    Private Sub ButtonLookupAccount_Click(sender As Object, e As EventArgs) Handles ButtonLookupAccount.Click
        Dim a As New LookupAccount
        With a
            .ShowDialog()
            If .DialogResult = Windows.Forms.DialogResult.OK Then
                ComboAccount.SelectedValue = .AcctNumber
            End If
        End With
    End Sub
    Private Sub ButtonPrintPrice_Click(sender As Object, e As EventArgs) Handles ButtonPrintPrice.Click
        PrintPrice()
    End Sub
    ''' <summary>
    ''' Unlike the add and delete handlers, ServiceDefaults runs between totals and analysis.
    ''' </summary>
    Private Sub ButtonRecalcBlend_Click(sender As Object, e As EventArgs) Handles ButtonRecalcBlend.Click
        CalcBlenderAdjustments()
        CalcTotals()
        ServiceDefaults()
        CalcAnalysis()
        CalcPrice(True)
        CalcBatches()
    End Sub
    ''' <summary>
    ''' The local acres hides the class field of the same name, so this handler leaves the form-wide
    ''' acres alone. A blank or non-numeric box passes 0 to RecalculateFerts.
    ''' </summary>
    Private Sub ButtonRecalculate_Click(sender As Object, e As EventArgs) Handles ButtonRecalculate.Click
        Dim lbsgal As Double = 0.0#
        Dim acres As Double = 0.0#
        If IsNumeric(TextRecalcLBSGAL.Text) Then
            lbsgal = TextRecalcLBSGAL.Text
        End If
        If IsNumeric(TextRecalcACRES.Text) Then
            acres = TextRecalcACRES.Text
        End If
        RecalculateFerts(lbsgal, acres)
        TextRecalcLBSGAL.Text = Nothing
        TextRecalcACRES.Text = Nothing
    End Sub
    ''' <summary>
    ''' Loads the chosen recommendation plan and stage for the returned account after a reset. It
    ''' does not switch tabs, unlike the blend handlers.
    ''' </summary>
    Private Sub ButtonRecChange_Click(sender As Object, e As EventArgs) Handles ButtonRecChange.Click
        Dim r As New Recommendations
        With r
            .Account = ComboAccount.SelectedValue
            .ShowDialog()
            If r.DialogResult = System.Windows.Forms.DialogResult.OK Then
                ResetTicket()
                ComboAccount.SelectedValue = .Account
                LoadPlan(.PlanID, .Account, .SelectedStage)

            End If
        End With
    End Sub
    Private Sub ButtonRecNew_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub ButtonReset_Click(sender As Object, e As EventArgs) Handles ButtonReset.Click
        Try
            ' The ticket is reset only on Yes, since unsaved data is lost.
            If MessageBox.Show("Are you sure you want to reset this ticket?  Any unsaved data will be lost.", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                ResetTicket()

            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
End Class
