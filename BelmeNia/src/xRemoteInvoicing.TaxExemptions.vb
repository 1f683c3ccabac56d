' Works out which tax codes an invoice line is exempt from, loads the lookup data the invoicing
' form binds to, asks for a starting tank percentage, and builds the tracked-item inventory
' summary. fillOperationalData fills the tax_codes table that ExemptionCodes later searches. It
' can also check and lock CheckNoTax, which makes ExemptionCodes return an empty string.
' ExemptionCodes walks the selected tax code and its ten linked code slots, matches each against
' the exemption rows in Data.account_exempt, and may stop to ask the user before exempting one.
' getBegPercentFull writes the shared _beginPercent field from a dialog, and getInventoryBalances
' rebuilds the invBalances table.
Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the tax codes to exempt on the current line as one space-separated string, or an
    ''' empty string when none apply. The selected tax code itself is checked only when its rate is
    ''' nonzero, then tc_code0 through tc_code9 of the same row. Each is compared with every row of
    ''' Data.account_exempt, so a code matched by two exemption rows appears twice and may prompt
    ''' twice. Example: exemptions found for "ST" then "CO" build "ST CO ", which is trimmed to "ST
    ''' CO".
    ''' </summary>
    Private Function ExemptionCodes()
        Dim et As String = Nothing
        Dim tc As data.tax_codesRow
        ' Set by the first matching exemption row that has verify flag 1 and an expiry date, and
        ' not cleared afterward, so it carries across all eleven code checks within one call.
        Dim ET_Prompt As Boolean = False
        ' Needs a tax code picked, the No Tax box clear and exemptions allowed in settings;
        ' otherwise et stays Nothing and the final Trim turns it into an empty string.
        If ComboTaxCode.SelectedValue <> Nothing And CheckNoTax.Checked = False And My.Settings.AllowTaxExempt = True Then ' processing exemptions only if not already exempt and option selected for use of exemptions
            Dim ta As New BelmeNia.dataTableAdapters.item_balanceTableAdapter
            Dim tbl As New data.item_balanceDataTable
            ' Fetches the item's balance row for the selected item at the location typed in
            ' TextLocation; CInt raises an exception if that text cannot be converted to a whole
            ' number.
            ta.Fill_Item_Loc(tbl, ComboItem.SelectedValue, CInt(TextLocation.Text))
            If tbl.Rows.Count <> 0 Then
                Dim itmrow As data.item_balanceRow = tbl.Rows(0)
                Dim exempt_limit As Double = itmrow.ib_exemptOver
                Dim exempt As String = itmrow.ib_qtyExempt
                ' The quantity threshold applies only when the flag is exactly "Y". With
                ' ib_exemptOver 100 and a quantity of 40, the function returns at once with no
                ' exemptions. A quantity of 100 or more goes on to the checks below.
                If exempt = "Y" Then
                    If TextQTY.Text < exempt_limit Then
                        Return ""
                    End If
                End If
            End If

            ' The tax code row is keyed by code and location. Only the first entry of LocInvRange
            ' is used, so "12,15" gives location 12, while a single value such as "7" is used as
            ' it stands.
            Dim loc As Long
            If My.Settings.LocInvRange.Contains(",") Then
                Dim locations() As String
                locations = My.Settings.LocInvRange.Split(",")
                loc = locations(0)
            Else
                loc = My.Settings.LocInvRange
            End If
            tc = Me.Data.tax_codes.Rows.Find(New Object() {ComboTaxCode.SelectedValue, loc})
            ' When the code has no row for that inventory location, the sales location from
            ' settings is tried instead. If both lookups miss, nothing below runs and the result
            ' is empty.
            If tc Is Nothing Then
                tc = Me.Data.tax_codes.Rows.Find(New Object() {ComboTaxCode.SelectedValue, My.Settings.LocSales})
            End If
            If Not tc Is Nothing Then
                ' The main code is matched only when its rate is nonzero; the linked code slots
                ' below are checked whatever that rate is.
                If tc.tc_rate <> 0 Then
                    For Each ae As data.account_exemptRow In Me.Data.account_exempt.Rows
                        If tc.tc_code = ae.ae_taxcode Then
                            ' A row with verify flag 1 must carry an expiry date to set ET_Prompt;
                            ' a flagged row without a date cannot pass the date test that follows.
                            If ae.ae_verifyDate = 1 AndAlso Not IsDBNull(ae("ae_expDate")) Then
                                ET_Prompt = True
                            End If
                            ' An exemption row qualifies when its verify flag is 0, with no date
                            ' check at all, or when ET_Prompt is set and the row's expiry date is
                            ' today or later. An expiry of yesterday fails, and the code stays
                            ' taxed.
                            If (ET_Prompt = True AndAlso Not IsDBNull(ae("ae_expDate")) AndAlso ae.ae_expDate >= Today()) OrElse ae.ae_verifyDate = 0 Then
                                ' With prompt flag 1 the user decides: any answer other than Yes
                                ' adds the code to the exemptions, and Yes leaves it taxed.
                                ' Without the flag, the code is exempted with no prompt.
                                If ae.ae_prompt = 1 Then
                                    ' The prompt names the description of the code being
                                    ' tested.
                                    If MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(tc.tc_code, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                                        et &= ae.ae_taxcode & " "
                                    End If
                                Else
                                    et &= ae.ae_taxcode & " "
                                End If
                            End If
                        End If
                    Next
                End If
                ' Each linked slot is skipped when empty, since Visual Basic treats an empty
                ' string as equal to Nothing. The block then repeats the same match, date and
                ' prompt rules used for the main code.
                If tc.tc_code0 <> Nothing Then
                    For Each ae As data.account_exemptRow In Me.Data.account_exempt.Rows
                        If tc.tc_code0 = ae.ae_taxcode Then
                            If ae.ae_verifyDate = 1 AndAlso Not IsDBNull(ae("ae_expDate")) Then
                                ET_Prompt = True
                            End If
                            If (ET_Prompt = True AndAlso Not IsDBNull(ae("ae_expDate")) AndAlso ae.ae_expDate >= Today()) OrElse ae.ae_verifyDate = 0 Then
                                If ae.ae_prompt = 1 Then
                                    ' The description is looked up by the exemption row's code,
                                    ' which equals tc_code0 here because of the match above, and
                                    ' always against the sales location.
                                    If MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(ae.ae_taxcode, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                                        et &= ae.ae_taxcode & " "
                                    End If
                                Else
                                    et &= ae.ae_taxcode & " "
                                End If
                            End If
                        End If
                    Next
                End If
                If tc.tc_code1 <> Nothing Then
                    For Each ae As data.account_exemptRow In Me.Data.account_exempt.Rows
                        If tc.tc_code1 = ae.ae_taxcode Then
                            If ae.ae_verifyDate = 1 AndAlso Not IsDBNull(ae("ae_expDate")) Then
                                ET_Prompt = True
                            End If
                            If (ET_Prompt = True AndAlso Not IsDBNull(ae("ae_expDate")) AndAlso ae.ae_expDate >= Today()) OrElse ae.ae_verifyDate = 0 Then
                                If ae.ae_prompt = 1 Then
                                    If MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(ae.ae_taxcode, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                                        et &= ae.ae_taxcode & " "
                                    End If
                                Else
                                    et &= ae.ae_taxcode & " "
                                End If
                            End If
                        End If
                    Next
                End If
                If tc.tc_code2 <> Nothing Then
                    For Each ae As data.account_exemptRow In Me.Data.account_exempt.Rows
                        If tc.tc_code2 = ae.ae_taxcode Then
                            If ae.ae_verifyDate = 1 AndAlso Not IsDBNull(ae("ae_expDate")) Then
                                ET_Prompt = True
                            End If
                            If (ET_Prompt = True AndAlso Not IsDBNull(ae("ae_expDate")) AndAlso ae.ae_expDate >= Today()) OrElse ae.ae_verifyDate = 0 Then
                                If ae.ae_prompt = 1 Then
                                    If MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(ae.ae_taxcode, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                                        et &= ae.ae_taxcode & " "
                                    End If
                                Else
                                    et &= ae.ae_taxcode & " "
                                End If
                            End If
                        End If
                    Next
                End If
                If tc.tc_code3 <> Nothing Then
                    For Each ae As data.account_exemptRow In Me.Data.account_exempt.Rows
                        If tc.tc_code3 = ae.ae_taxcode Then
                            If ae.ae_verifyDate = 1 AndAlso Not IsDBNull(ae("ae_expDate")) Then
                                ET_Prompt = True
                            End If
                            If (ET_Prompt = True AndAlso Not IsDBNull(ae("ae_expDate")) AndAlso ae.ae_expDate >= Today()) OrElse ae.ae_verifyDate = 0 Then
                                If ae.ae_prompt = 1 Then
                                    If MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(ae.ae_taxcode, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                                        et &= ae.ae_taxcode & " "
                                    End If
                                Else
                                    et &= ae.ae_taxcode & " "
                                End If
                            End If
                        End If
                    Next
                End If
                If tc.tc_code4 <> Nothing Then
                    For Each ae As data.account_exemptRow In Me.Data.account_exempt.Rows
                        If tc.tc_code4 = ae.ae_taxcode Then
                            If ae.ae_verifyDate = 1 AndAlso Not IsDBNull(ae("ae_expDate")) Then
                                ET_Prompt = True
                            End If
                            If (ET_Prompt = True AndAlso Not IsDBNull(ae("ae_expDate")) AndAlso ae.ae_expDate >= Today()) OrElse ae.ae_verifyDate = 0 Then
                                If ae.ae_prompt = 1 Then
                                    If MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(ae.ae_taxcode, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                                        et &= ae.ae_taxcode & " "
                                    End If
                                Else
                                    et &= ae.ae_taxcode & " "
                                End If
                            End If
                        End If
                    Next
                End If
                If tc.tc_code5 <> Nothing Then
                    For Each ae As data.account_exemptRow In Me.Data.account_exempt.Rows
                        If tc.tc_code5 = ae.ae_taxcode Then
                            If ae.ae_verifyDate = 1 AndAlso Not IsDBNull(ae("ae_expDate")) Then
                                ET_Prompt = True
                            End If
                            If (ET_Prompt = True AndAlso Not IsDBNull(ae("ae_expDate")) AndAlso ae.ae_expDate >= Today()) OrElse ae.ae_verifyDate = 0 Then
                                If ae.ae_prompt = 1 Then
                                    If MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(ae.ae_taxcode, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                                        et &= ae.ae_taxcode & " "
                                    End If
                                Else
                                    et &= ae.ae_taxcode & " "
                                End If
                            End If
                        End If
                    Next
                End If
                If tc.tc_code6 <> Nothing Then
                    For Each ae As data.account_exemptRow In Me.Data.account_exempt.Rows
                        If tc.tc_code6 = ae.ae_taxcode Then
                            If ae.ae_verifyDate = 1 AndAlso Not IsDBNull(ae("ae_expDate")) Then
                                ET_Prompt = True
                            End If
                            If (ET_Prompt = True AndAlso Not IsDBNull(ae("ae_expDate")) AndAlso ae.ae_expDate >= Today()) OrElse ae.ae_verifyDate = 0 Then
                                If ae.ae_prompt = 1 Then
                                    If MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(ae.ae_taxcode, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                                        et &= ae.ae_taxcode & " "
                                    End If
                                Else
                                    et &= ae.ae_taxcode & " "
                                End If
                            End If
                        End If
                    Next
                End If
                If tc.tc_code7 <> Nothing Then
                    For Each ae As data.account_exemptRow In Me.Data.account_exempt.Rows
                        If tc.tc_code7 = ae.ae_taxcode Then
                            If ae.ae_verifyDate = 1 AndAlso Not IsDBNull(ae("ae_expDate")) Then
                                ET_Prompt = True
                            End If
                            If (ET_Prompt = True AndAlso Not IsDBNull(ae("ae_expDate")) AndAlso ae.ae_expDate >= Today()) OrElse ae.ae_verifyDate = 0 Then
                                If ae.ae_prompt = 1 Then
                                    If MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(ae.ae_taxcode, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                                        et &= ae.ae_taxcode & " "
                                    End If
                                Else
                                    et &= ae.ae_taxcode & " "
                                End If
                            End If
                        End If
                    Next
                End If
                If tc.tc_code8 <> Nothing Then
                    For Each ae As data.account_exemptRow In Me.Data.account_exempt.Rows
                        If tc.tc_code8 = ae.ae_taxcode Then
                            If ae.ae_verifyDate = 1 AndAlso Not IsDBNull(ae("ae_expDate")) Then
                                ET_Prompt = True
                            End If
                            If (ET_Prompt = True AndAlso Not IsDBNull(ae("ae_expDate")) AndAlso ae.ae_expDate >= Today()) OrElse ae.ae_verifyDate = 0 Then
                                If ae.ae_prompt = 1 Then
                                    If MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(ae.ae_taxcode, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                                        et &= ae.ae_taxcode & " "
                                    End If
                                Else
                                    et &= ae.ae_taxcode & " "
                                End If
                            End If
                        End If
                    Next
                End If
                ' This is the last of the ten linked slots; every exempt code found so far has
                ' been appended with a trailing space.
                If tc.tc_code9 <> Nothing Then
                    For Each ae As data.account_exemptRow In Me.Data.account_exempt.Rows
                        If tc.tc_code9 = ae.ae_taxcode Then
                            If ae.ae_verifyDate = 1 AndAlso Not IsDBNull(ae("ae_expDate")) Then
                                ET_Prompt = True
                            End If
                            If (ET_Prompt = True AndAlso Not IsDBNull(ae("ae_expDate")) AndAlso ae.ae_expDate >= Today()) OrElse ae.ae_verifyDate = 0 Then
                                If ae.ae_prompt = 1 Then
                                    If MessageBox.Show("Do you want to charge " & Tax_codesTableAdapter.TaxDescription(ae.ae_taxcode, My.Settings.LocSales), "Charge Tax?", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                                        et &= ae.ae_taxcode & " "
                                    End If
                                Else
                                    et &= ae.ae_taxcode & " "
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        End If
        ' Trim removes the trailing separator and turns a Nothing accumulator into an empty
        ' string, so callers never receive Nothing.
        Return Trim(et)
    End Function
    ''' <summary>
    ''' Loads the lookup tables the form binds to and wires the account, item, tax, term, pay and
    ''' discount lists. The fasterDI setting chooses between account_master and Display_Accounts as
    ''' the source for the three account combos.
    ''' </summary>
    Private Sub fillOperationalData()
        If My.Settings.fasterDI = False Then
            ' ComboAccount and ComboPfullAcct share Account_masterBindingSource, so moving the
            ' selection in one also moves it in the other.
            ComboAccount.DataSource = Account_masterBindingSource
            Account_masterTableAdapter.Fill(Me.Data.account_master)
            Account_masterBindingSource.Sort = "am_display"
            ComboAccount.DataSource = Account_masterBindingSource
            ComboAccount.DisplayMember = "am_display"
            ComboAccount.ValueMember = "am_account"

            ' Bill-to uses its own binding source over a separately filled table, dt2, so its
            ' selection moves independently of the account combo.
            ComboBillTo.DataSource = Account_masterBindingSource1
            ComboBillTo.DisplayMember = "am_display"
            ComboBillTo.ValueMember = "am_account"
            Account_masterTableAdapter.Fill(dt2)
            Account_masterBindingSource1.DataSource = dt2
            Account_masterBindingSource1.Sort = "am_display"

            ComboPfullAcct.DataSource = Account_masterBindingSource
            ComboPfullAcct.DisplayMember = "am_display"
            ComboPfullAcct.ValueMember = "am_account"
        Else
            ' The same sharing holds on this path: ComboAccount and ComboPfullAcct use one binding
            ' source, while ComboBillTo uses another.
            Display_AccountsTableAdapter.Fill(Data.Display_Accounts)
            ComboAccount.DisplayMember = "da_lookup"
            ComboAccount.ValueMember = "da_account"
            ComboBillTo.DisplayMember = "da_lookup"
            ComboBillTo.ValueMember = "da_account"
            ComboPfullAcct.DisplayMember = "da_lookup"
            ComboPfullAcct.ValueMember = "da_account"

            ComboAccount.DataSource = Display_AccountsBindingSource
            ComboBillTo.DataSource = Display_AccountsBindingSource1
            ComboPfullAcct.DataSource = Display_AccountsBindingSource
        End If
        Item_masterTableAdapter.Fill(Me.Data.item_master)
        ' Rows sort by im_favorite descending, so higher favorite values list at the top, then by
        ' display text.
        Item_masterBindingSource.Sort = "im_favorite desc, im_display"

        ' With this setting only tax codes for the sales location are loaded. That is also the
        ' location ExemptionCodes falls back to when the inventory location has no row.
        If My.Settings.EnergyShowOnlyLocTaxes = True Then
            Tax_codesTableAdapter.Fill_LocationOnlySales(Me.Data.tax_codes, My.Settings.LocSales)
        Else
            Tax_codesTableAdapter.Fill(Me.Data.tax_codes)
        End If
        Tax_codesBindingSource.Sort = "tc_desc"
        ' With no tax codes at all, No Tax is forced on and locked, which makes ExemptionCodes
        ' return an empty string at once.
        If Data.tax_codes.Rows.Count = 0 Then
            CheckNoTax.Checked = True
            CheckNoTax.Enabled = False


        End If

        Term_codesTableAdapter.Fill(Me.Data.term_codes)
        Term_codesBindingSource.Sort = "tc_code"

        Tran_typesTableAdapter.Fill(Me.Data.tran_types)
        Pay_typesTableAdapter.Fill(Me.Data.pay_types)
        PaytypesBindingSource.Sort = "pt_type"
        ' The tran codes come after the types and pay types: the first code selected sets them.
        Tran_codesTableAdapter.Fill(Me.Data.tran_codes)

        Discount_codesTableAdapter.Fill(Me.Data.discount_codes)
        Discount_codesBindingSource.Sort = "dc_discount"

        Discount_linesTableAdapter.Fill(Me.Data.discount_lines)
        Discount_linesBindingSource.Sort = "dl_item"
        ' Visibility follows the freshly loaded table each time this runs, so the list reappears
        ' on a later run once discount lines exist.
        If Data.discount_lines.Rows.Count = 0 Then
            DiscountList.Visible = False
        Else
            DiscountList.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Shows the starting tank percentage dialog and stores its value in the shared _beginPercent
    ''' field only when the user presses OK. On any other result, _beginPercent keeps whatever value
    ''' it already held.
    ''' </summary>
    Private Function getBegPercentFull() As Double
        Dim beg As BegPercentFull
        beg = New BegPercentFull
        With beg
            If .ShowDialog() = DialogResult.OK Then
                _beginPercent = ._beginTankPercent
            End If
        End With
        ' A form shown with ShowDialog is hidden rather than disposed when it closes, so it is
        ' disposed here after its value has been read.
        beg.Dispose()
        beg = Nothing

    End Function
    ''' <summary>
    ''' Fills the inventory tab with each tracked item's figures since the last end of day: what is
    ''' on the truck (the end-of-day balance and what was received since), what came off it
    ''' (deliveries and unloads), and the balance left.
    ''' </summary>
    Private Sub getInventoryBalances()
        Dim items As New data.item_masterDataTable
        Try
            ' Rows are cleared first so that a refresh replaces the list instead of adding a
            ' second copy of every item.
            invBalances.Rows.Clear()
            Item_masterTableAdapter.Fill_TrackedItems(items)
            For Each item As data.item_masterRow In items.Rows
                Dim inv As New EnergyItemInv(item.im_item, Today)
                Dim row As DataRow = invBalances.NewRow
                row("iritem") = item.im_item
                row("description") = item.im_desc
                ' Example: an end-of-day balance of 500, received 200, deliveries 300 and unloaded
                ' 50 give loaded 700, unloaded 350 and balance 350. The balance always equals
                ' loaded minus unloaded.
                row("loaded") = inv.InvBalance + inv.InvReceived
                row("unloaded") = inv.InvDeliveries + inv.InvUnloaded
                row("balance") = inv.InvBalance + inv.InvReceived - inv.InvDeliveries - inv.InvUnloaded
                invBalances.Rows.Add(row)
            Next
        Catch ex As Exception
            ' Any failure, whether in the fill or for a single item, ends the loop. Rows added
            ' before the failure stay in invBalances, and the exception is handed to ShowEx.
            ShowEx(ex, False, Nothing)
        Finally
            ' The temporary item table is disposed whether or not the loop completed.
            items.Dispose()
        End Try
    End Sub
End Class
