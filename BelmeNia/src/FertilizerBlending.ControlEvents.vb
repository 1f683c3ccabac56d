' Handles the control events of the blend-entry form. They check typed account, farm, field and
' item entries, create farms and fields from new descriptions, and switch unit, blend-type and
' filter settings. Edits in the product and price grids write back into blend_detail rows and then
' rerun the form's calculation routines. Saving checks the blend, writes changed acreage back to
' field_master and screens for restricted items when no license is entered. It then saves
' wholesale batches or saves and prints a single blend, resets the ticket and starts an upload on
' a background thread. The handlers share form-level state such as the Blend and Data datasets,
' acres, account, liquid and blendtype.
Imports System.ComponentModel
Imports System.Threading
Imports MtGc.ComboBoxAutoComplete

Partial Public Class FertilizerBlending
    Inherits System.Windows.Forms.Form

#Region " Control & Button Events"


    ''' <summary>
    ''' The guards run in order: an empty blend_detail table, then no selected account, then the
    ''' weight limit. Any failed guard exits before anything is written.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click

        If Blend.Tables("blend_detail").Rows.Count = 0 Then
            MessageBox.Show("You must add one or more items to this blend before you can save and print.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim _restricted As Boolean

        If ComboAccount.SelectedIndex < 0 Then
            MessageBox.Show("You must first select an account before you can save and print this blend.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf LabelTP.Text >= 1000000 Then
                MessageBox.Show("The total blend weight cannot exceed 1,000,000.00 pounds.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
        Else
            'Update the acres in the field file if they have changed
            If ComboFarm.SelectedIndex <> -1 And ComboField.SelectedIndex <> -1 Then
                ' The key values are passed as field, farm and then account to match the composite
                ' key that Find expects on field_master.
                Dim _field As data.field_masterRow = CType(Data.field_master.Rows.Find(New Object() {ComboField.SelectedValue, ComboFarm.SelectedValue, ComboAccount.SelectedValue}), data.field_masterRow)
                If _field IsNot Nothing Then
                    ' The modified flag and timestamp are set only when the acreage actually
                    ' changed. The TableAdapter Update sends only rows whose state changed, so an
                    ' unchanged row produces no write.
                    If _field.fd_acres <> acres Then
                        _field.fd_acres = acres
                        _field.fd_modified = 1
                        _field.fd_updated = DateTime.Now
                    End If
                    ' Any failure in the acreage write is caught here so that saving the blend
                    ' itself still goes ahead.
                    Try
                        Me.Field_masterTableAdapter.Update(Data.field_master)
                    Catch ex As Exception
                    End Try
                End If
            End If

            'Restricted use items cannot be printed on just plain paper without a SDS or a mix-load orders.
            _restricted = False
            'If there is no license number provided then we will check to see if restricted materials exist
            If TextLicenseNumber.Text = Nothing Then
                ' Only rows marked in use with a nonzero bd_QS count. A single restricted item
                ' sets the flag, and later rows cannot clear it.
                For Each _row As DataRow In Blend.Tables("blend_detail").Rows
                    If _row("bd_QS") <> 0 And _row("bd_use") = True Then
                        Dim _item As New HazardousItem(_row("bd_item"))
                        If _item.Restricted Then _restricted = True
                    End If
                Next
                ' When the AgronomyNoRUCPrompt setting is on, a restricted blend is saved without
                ' a license. Otherwise the user is taken to the first tab with the license text
                ' selected.
                If _restricted And My.Settings.AgronomyNoRUCPrompt = False Then
                    MessageBox.Show("This blend contains one or more restricted use items and requires a valid applicator license number and expiration date.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TabControl.SelectedIndex = 0
                    TextLicenseNumber.SelectAll()
                    TextLicenseNumber.Focus()
                    Exit Sub
                End If
            End If

            'Save the blend
            If CheckWholesale.Checked Then
                ' Each batch gets an equal share, so 4 batches give a factor of 0.25. The from and
                ' to numbers are read once before the loop, so a blend number of 500 with 4
                ' batches reports 500 through 503.
                Dim _factor As Double = 1 / TextBatches.Text
                Dim _numFrom As Integer = TextBlendNumber.Text
                Dim _numTo As Integer = TextBlendNumber.Text
                Dim _count As Integer = TextBatches.Text
                For i = 1 To _count
                    SaveBlend(_factor, i, TextBatches.Text)
                    _numTo += 1
                Next
                MessageBox.Show(String.Format("Wholesale work order numbers {0} through {1} have been created successfully." & vbCrLf & "Individual work orders can be printed using 'change' mode.", _numFrom, _numTo - 1), My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
            ' A non-wholesale blend is saved at full quantity with no batch index. The printer is
            ' then filled from the current form values and bid, which is read after SaveBlend.
            If Not CheckWholesale.Checked Then
                SaveBlend(1, 0, 0)
                Dim _printer As New BlendPrinter
                _printer.BlendNumber = bid
                _printer.Account = ComboAccount.SelectedValue
                _printer.Analysis = ga.FormattedData
                _printer.BatchSize = TextBatchSize.Text
                _printer.BatchType = ComboBatchType.SelectedIndex
                _printer.BatchUnit = ComboBatchUnit.SelectedIndex
                _printer.MultiSheetFactors = factors
                _printer.WeightPerGallon = LabelWeight.Text
                _printer.ShowDialog()
            End If

            'Reset fields and calculations
            ResetTicket()

            'Upload results
            If My.Computer.Network.IsAvailable Then
                ' The upload runs on its own thread so the form stays responsive. Nothing waits
                ' for it or checks its result.
                Dim nThread As Thread = New Thread(New ThreadStart(AddressOf AgronomyHelpers.UploadAgronomy))
                nThread.Start()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Toggles the price grid's cost column and the per-acre cost labels together, and flips the
    ''' button caption and its access key between W and H.
    ''' </summary>
    Private Sub ButtonShowCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShowCost.Click
        If DataGridPrices.Columns("bd_cost").Visible = True Then
            DataGridPrices.Columns("bd_cost").Visible = False
            LabelCostPerAcre.Visible = False
            Label43.Visible = False
            ButtonShowCost.Text = "Sho&w Cost"
        Else
            DataGridPrices.Columns("bd_cost").Visible = True
            LabelCostPerAcre.Visible = True
            Label43.Visible = True
            ButtonShowCost.Text = "&Hide Cost"
        End If
    End Sub

    Private Sub ButtonViewFormulaCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewFormulaCost.Click
        ' showFCost records whether the formula cost column is shown, and each click flips both
        ' the flag and the column.
        Select Case showFCost
            Case False
                showFCost = True
                DataGridFormula.Columns("fd_cost").Visible = True
            Case True
                showFCost = False
                DataGridFormula.Columns("fd_cost").Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Checking the box disables the applicator list and copies the account's pesticide license and
    ''' expiry date, when the account has them. Unchecking clears the license fields again, so they
    ''' hold account data only while the box is checked.
    ''' </summary>
    Private Sub CheckGrowerApplied_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckGrowerApplied.CheckedChanged
        ComboApplicator.Enabled = Not CheckGrowerApplied.Checked
        ComboApplicator.SelectedIndex = -1
        TextLicenseNumber.Text = Nothing
        DateExpires.Value = DateTime.Now
        If account.PesticideLicense <> Nothing Then
            TextLicenseNumber.Text = account.PesticideLicense
            If IsDBNull(account.PesticideExpDate) = False Then DateExpires.Value = account.PesticideExpDate
        End If
        If CheckGrowerApplied.Checked = False Then
            TextLicenseNumber.Text = Nothing
            DateExpires.Value = DateTime.Now
        End If
    End Sub

    ''' <summary>
    ''' Typed account text is looked up only when it is numeric. Non-numeric text leaves the error
    ''' cleared and the selection unchanged.
    ''' </summary>
    Private Sub ComboAccount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboAccount.LostFocus

        'Verify that the account entered by the user is actually in the system

        Dim _accountTable As New data.account_masterDataTable

        Try
            'Always start with a clean slate
            ErrPro.SetError(ComboAccount, "")


            ' Text too large for an Integer makes CInt throw, and the catch below reports it
            ' through ShowEx.
            If IsNumeric(ComboAccount.Text) Then
                Account_masterTableAdapter.Fill_Account(_accountTable, CInt(ComboAccount.Text))

                ' A match selects the list entry whose value equals the typed text. No match shows
                ' an error icon beside the combo.
                If _accountTable.Rows.Count <> 0 Then
                    'Account is valid, set it
                    ComboAccount.SelectedValue = ComboAccount.Text

                Else
                    'Account is not valid
                    ErrPro.SetError(ComboAccount, "The account number you entered could not be found.")
                End If

            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)

        Finally
            ' The temporary lookup table is disposed whether or not the lookup throws.
            _accountTable.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' The blend number resets from the BlendNext setting on every selection change, including a
    ''' change to no selection.
    ''' </summary>
    Private Sub ComboAccount_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboAccount.SelectedIndexChanged
        Dim _taCod As New BelmeNia.dataTableAdapters.cod_codesTableAdapter
        Dim _tCod As New data.cod_codesDataTable

        Try
            TextBlendNumber.Text = My.Settings.BlendNext
            ' A valid selection loads the account, enables the farm list and blend group, and
            ' fills the splits and farm list before any COD warning appears.
            If ComboAccount.SelectedIndex >= 0 Then
                account = New AccountInfo(ComboAccount.SelectedValue)
                TextCOD.Text = account.CODCode
                ComboFarm.Enabled = True
                GroupBlend.Enabled = True

                'Populate the splits for this blend
                GetSplits()
                'Populate the farm and field comboboxes with data
                GetFarms()

                ' The whole cod_codes table is loaded and searched by the account's COD code. The
                ' warnings only inform the user; the selection is never cancelled.
                If account.CODCode <> Nothing Then
                    _taCod.Fill(_tCod)
                    Dim CodRow As data.cod_codesRow = CType(_tCod.Rows.Find(account.CODCode), data.cod_codesRow)
                    ' Level 4 and level 3 each get their own exclamation message, and anything
                    ' below 3 gets an information message. Values above 4 show nothing.
                    If CodRow.cc_override = 4 Then
                        MessageBox.Show("The selected account is marked as COD (level 4).  Blends should NOT be created for this account.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    If CodRow.cc_override = 3 Then
                        MessageBox.Show("The selected account is marked as COD (level 3).  Please make sure you have cleared this account with credit personnel.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    If CodRow.cc_override < 3 Then
                        MessageBox.Show("The selected account is marked as COD (level 1 or 2).  Make sure you follow and credit procedures before creating a blend for this account.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                End If

            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)

        Finally
            _taCod.Dispose()
            _tCod.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Text that matches an item_master key selects that item. The balance lookup then uses
    ''' SelectedValue, so unmatched text falls back to whatever item was already selected.
    ''' </summary>
    Private Sub ComboAddItem_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboAddItem.LostFocus
        Dim _row, _brow As DataRow
        Try
            ErrPro.SetError(ComboAddItem, "")
            If ComboAddItem.Text <> Nothing Then
                _row = Data.item_master.Rows.Find(New Object() {ComboAddItem.Text})
                If _row IsNot Nothing Then
                    ComboAddItem.SelectedValue = ComboAddItem.Text
                End If

                'Locate the item balance row for the newly selected item
                _brow = Data.item_balance.Rows.Find(New Object() {ComboAddItem.SelectedValue, My.Settings.LocSales})
                If _brow Is Nothing Then
                    _brow = Data.item_balance.Rows.Find(New Object() {ComboAddItem.SelectedValue, 0})
                End If

                If _brow IsNot Nothing Then
                    ComboRateUOM.SelectedValue = _brow.Item("ib_aunit")
                    LabelQtyUOM.Text = _brow.Item("ib_sunit")
                End If

            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)

        Finally
            _row = Nothing
            _brow = Nothing

        End Try
    End Sub

    Private Sub ComboAddItem_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboAddItem.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' GetApplicator is called only when an entry is selected, so clearing the list leaves the
    ''' license fields as they are.
    ''' </summary>
    Private Sub ComboApplicator_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboApplicator.SelectedIndexChanged

        Try
            If ComboApplicator.SelectedIndex >= 0 Then
                GetApplicator()
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Index 0 loads the BatchSize setting and index 1 loads the BatchGals setting. Any other index
    ''' leaves the batch size text unchanged.
    ''' </summary>
    Private Sub ComboBatchUnit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBatchUnit.SelectedIndexChanged
        Select Case ComboBatchUnit.SelectedIndex
            Case 0
                TextBatchSize.Text = My.Settings.BatchSize
            Case 1
                TextBatchSize.Text = My.Settings.BatchGals
        End Select
    End Sub

    ''' <summary>
    ''' Maps index 0, 1 and 2 to the codes U, P and A. Any other index keeps the previous blendtype,
    ''' and pounds per acre can be entered only for index 2.
    ''' </summary>
    Private Sub ComboBlended_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBlended.SelectedIndexChanged
        Select Case ComboBlended.SelectedIndex
            Case 0
                blendtype = "U"
            Case 1
                blendtype = "P"
            Case 2
                blendtype = "A"
        End Select
        TextPoundsPerAcre.Enabled = ComboBlended.SelectedIndex = 2
    End Sub

    Private Sub ComboLD_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboLD.SelectedIndexChanged
        ' The liquid flag is set only when the text exactly equals LIQUID.
        liquid = ComboLD.Text = "LIQUID"

        If liquid Then
            ComboBatchUnit.Enabled = True
            DataGridProducts.Columns("bd_GPA").Visible = True
            DataGridProducts.Columns("bd_gallons").Visible = True

        Else
            ' A dry blend forces batch unit 0, which raises that combo's change handler and
            ' reloads the batch size from settings, before the combo is locked.
            ComboBatchUnit.SelectedIndex = 0
            ComboBatchUnit.Enabled = False
            DataGridProducts.Columns("bd_GPA").Visible = False
            DataGridProducts.Columns("bd_gallons").Visible = False

        End If

        'Handle round/no round for liquids
        If My.Settings.AgronomyLiquidNoRound Then
            If liquid Then
                CheckNoRound.Checked = True
            Else
                CheckNoRound.Checked = False
            End If
        End If

    End Sub

    Private Sub ComboFarm_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboFarm.LostFocus

        ' Runs only for text that matches no existing farm. The id replaces & with "and", trims,
        ' keeps at most five characters and trims again, so "Hill & Dale" becomes "Hill".
        If ComboFarm.SelectedIndex = -1 And ComboFarm.Text <> Nothing Then
            'Check for duplicate id
            Dim _id As String = ComboFarm.Text.Replace("&", "and").Trim
            If _id.Length >= 5 Then _id = _id.Substring(0, 5).Trim
            Dim _farmrow As DataRow = Data.farm_master.Rows.Find(New Object() {_id, ComboAccount.SelectedValue})
            'If duplicate found tack on some numbers at the end of the farm id
            If _farmrow IsNot Nothing Then
                ' The suffix digits accumulate instead of replacing each other, so a taken "Hill"
                ' is retried as "Hill0", then "Hill01", and so on up to "Hill0123456789".
                For i = 0 To 9
                    _id += CStr(i)
                    _farmrow = Data.farm_master.Rows.Find(New Object() {_id, ComboAccount.SelectedValue})
                    If _farmrow Is Nothing Then
                        ' The new farm keeps the full description, with & replaced and trimmed,
                        ' while the id is the shortened form.
                        AddFarm(ComboAccount.SelectedValue, _id, ComboFarm.Text.Replace("&", "and").Trim)
                        Exit Sub
                    End If
                Next
                'Duplicate id and could not create unique id
                MessageBox.Show("A suitable Farm ID could not be found.  Please try another description.", My.Application.Info.Title, MessageBoxButtons.OK)

            Else
                AddFarm(ComboAccount.SelectedValue, _id, ComboFarm.Text.Replace("&", "and").Trim)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Acres are cleared on every farm change, even when no farm is selected. The field list is
    ''' enabled and refilled only for a real selection.
    ''' </summary>
    Private Sub ComboFarm_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboFarm.SelectedIndexChanged

        Try
            TextAcres.Text = Nothing
            If ComboFarm.SelectedIndex >= 0 Then
                ComboField.Enabled = True
                'Populate the field combobox with data
                GetFields()
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub ComboField_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboField.LostFocus
        ' Uses the same id rules as farms, but uniqueness is checked within the selected farm and
        ' account.
        If ComboField.SelectedIndex = -1 And ComboField.Text <> Nothing Then
            'Check for duplicate id
            Dim _id As String = ComboField.Text.Replace("&", "and").Trim
            If _id.Length >= 5 Then _id = _id.Substring(0, 5).Trim
            Dim _fieldrow As DataRow = Data.field_master.Rows.Find(New Object() {_id, ComboFarm.SelectedValue, ComboAccount.SelectedValue})
            'If duplicate found tack on some numbers at the end of the field id
            If _fieldrow IsNot Nothing Then
                For i = 0 To 9
                    _id += CStr(i)
                    _fieldrow = Data.field_master.Rows.Find(New Object() {_id, ComboFarm.SelectedValue, ComboAccount.SelectedValue})
                    If _fieldrow Is Nothing Then
                        ' The field is added under the selected farm, with the full description
                        ' and the first free id.
                        AddField(ComboAccount.SelectedValue, _id, ComboFarm.SelectedValue, ComboField.Text.Replace("&", "and").Trim)
                        Exit Sub
                    End If
                Next
                'Duplicate id and could not create unique id
                MessageBox.Show("A suitable Field ID could not be found.  Please try another description.", My.Application.Info.Title, MessageBoxButtons.OK)

            Else
                AddField(ComboAccount.SelectedValue, _id, ComboFarm.SelectedValue, ComboField.Text.Replace("&", "and").Trim)

            End If

        End If
    End Sub

    Private Sub ComboField_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboField.SelectedIndexChanged

        Try
            If ComboField.SelectedIndex >= 0 Then
                ' Acres are shown only when the query returns a value. Otherwise the text keeps
                ' whatever it held, which is empty after a farm change.
                If Field_masterTableAdapter.Acres(ComboField.SelectedValue, ComboFarm.SelectedValue, ComboAccount.SelectedValue) IsNot Nothing Then
                    TextAcres.Text = Field_masterTableAdapter.Acres(ComboField.SelectedValue, ComboFarm.SelectedValue, ComboAccount.SelectedValue).Value
                End If
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub ComboFormula_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboFormula.SelectedIndexChanged
        Try
            If ComboFormula.SelectedIndex >= 0 Then
                ' GetFormula is called only for a real selection, so clearing the list leaves the
                ' loaded formula in place.
                GetFormula(ComboFormula.SelectedValue)
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ComboMachine_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboMachine.SelectedIndexChanged
        ' The machine size button is usable only while a machine is selected.
        ButtonGetMachSize.Enabled = ComboMachine.SelectedIndex >= 0
    End Sub

    Private Sub ComboPriceLevel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPriceLevel.SelectedIndexChanged
        CalcPrice(True)
    End Sub

    ''' <summary>
    ''' Each index sets a DataView-style row filter. Index 1 shows rows in use with a nonzero
    ''' quantity, and indexes 2 to 4 narrow that further by bd_code. Indexes 0 and any unknown index
    ''' clear the filter.
    ''' </summary>
    Private Sub ComboProductFilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboProductFilter.SelectedIndexChanged

        Try
            Select Case ComboProductFilter.SelectedIndex
                Case 0
                    Blend_BindingSource.Filter = Nothing
                Case 1
                    Blend_BindingSource.Filter = "bd_use = 1 AND bd_QS <> 0"
                Case 2
                    Blend_BindingSource.Filter = "bd_use = 1 AND bd_QS <> 0 AND bd_code = 'F'"
                Case 3
                    Blend_BindingSource.Filter = "bd_use = 1 AND bd_QS <> 0 AND (bd_code = 'C' or bd_code = 'A')"
                Case 4
                    Blend_BindingSource.Filter = "bd_use = 1 AND bd_QS <> 0 AND bd_code = 'S'"
                Case Else
                    Blend_BindingSource.Filter = Nothing
            End Select

        Catch ex As Exception
            ShowEx(ex, False, Nothing)

        End Try

    End Sub

#End Region

#Region " DataGridPrices Events"

    Private Sub DataGridPrices_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridPrices.CellEndEdit
        ' Editing column 9 recomputes the row amount as bd_price times bs_QS_price and sets
        ' bd_customprice on the row. Prices are recalculated after any edit in this grid.
        If e.ColumnIndex = 9 Then  'this is the actual service quantity
            DataGridPrices("bd_amount", e.RowIndex).Value = DataGridPrices("bd_price", e.RowIndex).Value * DataGridPrices("bs_QS_price", e.RowIndex).Value
            DataGridPrices("bd_customprice", e.RowIndex).Value = True
        End If
        CalcPrice(True)
    End Sub

#End Region

#Region " DataGridProducts"

    Private Sub DataGridProducts_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridProducts.CellEndEdit
        Dim _row As DataRow

        Try
            ' The blend_detail row is found by the key shown in the grid's first column. Each
            ' branch sets bd_QR and bd_QB to the same quantity, rate times acres, so a rate of 2
            ' on 40 acres gives 80.
            _row = Blend.Tables("blend_detail").Rows.Find(New Object() {DataGridProducts(0, e.RowIndex).Value})
            Select Case e.ColumnIndex
                Case 4 'Per acre rate in total 'TON, GAL' for example
                    _row("bd_QR") = _row("bd_rate") * acres
                    _row("bd_QB") = _row("bd_rate") * acres
                    CalcBlenderAdjustments()
                Case 5 'Per acre rate in actual unit 'LB, OZ' for example
                    ' The column 7 amount is divided by acres and passed through uc.Convert with
                    ' the row's bd_US and bd_UA to give the new rate.
                    _row("bd_rate") = uc.Convert(_row("bd_US"), _row("bd_UA"), (DataGridProducts(7, e.RowIndex).Value / acres))
                    _row("bd_QR") = _row("bd_rate") * acres
                    _row("bd_QB") = _row("bd_rate") * acres
                    CalcBlenderAdjustments()
                Case 6 'Gallons per acre for liquid only
                    ' Gallons per acre times bd_weight times acres gives the quantity, so 5
                    ' gallons at 10 on 40 acres gives 2000. The cell is then cleared, so the
                    ' column acts only as an input.
                    _row("bd_QR") = DataGridProducts(6, e.RowIndex).Value * _row("bd_weight") * acres
                    _row("bd_QB") = DataGridProducts(6, e.RowIndex).Value * _row("bd_weight") * acres
                    CalcBlenderAdjustments()
                    DataGridProducts(6, e.RowIndex).Value = Nothing
                Case 7 'Total amount per acre
                    ' For formula rows the rate comes from bd_QS rather than the grid value. TON
                    ' and TN use bd_convert, GAL and GA use bd_weight, and other units use bd_QS
                    ' alone; 4 TON with convert 2000 on 40 acres gives a rate of 200.
                    If _row("bd_code") = "F" Then 'user entered amount for formula
                        Select Case _row("bd_US")
                            Case "TON"
                                _row("bd_rate") = (_row("bd_QS") * _row("bd_convert")) / acres
                            Case "TN"
                                _row("bd_rate") = (_row("bd_QS") * _row("bd_convert")) / acres
                            Case "GAL"
                                _row("bd_rate") = (_row("bd_QS") * _row("bd_weight")) / acres
                            Case "GA"
                                _row("bd_rate") = (_row("bd_QS") * _row("bd_weight")) / acres
                            Case Else
                                _row("bd_rate") = _row("bd_QS") / acres
                        End Select
                        _row("bd_QR") = _row("bd_rate") * acres
                        _row("bd_QB") = _row("bd_rate") * acres
                    Else 'user entered amount for single fertilizer, insecticide, or foliar
                        _row("bd_rate") = uc.Convert(_row("bd_US"), _row("bd_UA"), (DataGridProducts(7, e.RowIndex).Value / acres))
                        _row("bd_QR") = _row("bd_rate") * acres
                        _row("bd_QB") = _row("bd_rate") * acres
                    End If
                    CalcBlenderAdjustments()
                Case 11 'Blend rollup
                    ' The blend checkbox moves code C to A and A back to C. Other codes are
                    ' unchanged, and service defaults are recomputed afterwards.
                    If _row("bd_blend") = True Then
                        If _row("bd_code") = "C" Then _row("bd_code") = "A"
                    Else
                        If _row("bd_code") = "A" Then _row("bd_code") = "C"
                    End If
                    ServiceDefaults()
                Case 12 'Product rollup
                    ' The rollup checkbox moves code R to F and F back to R, leaving other codes
                    ' alone.
                    If _row("bd_rollup") = True Then
                        If _row("bd_code") = "R" Then _row("bd_code") = "F"
                    Else
                        If _row("bd_code") = "F" Then _row("bd_code") = "R"
                    End If
            End Select

            ' The totals, analysis, price and batch routines run in this order after every edit,
            ' including edits to columns that have no case above.
            CalcTotals()
            CalcAnalysis()
            CalcPrice(True)
            CalcBatches()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

#End Region

End Class
