' Event handlers on the remote invoicing form that keep its combo boxes, check boxes and grids in
' step as the user picks an account, bill-to, tank, item, transaction code, transaction type or
' split group. Most handlers enable or disable dependent controls and then call shared form
' routines such as GetItemData, GetCustomerinfo, GetTaxCode, GetDueDate, TotalSplits and
' CalcInvAmounts, which do the lookups and totals. Account, bill-to and item entries are checked
' against their master tables when their combos lose focus. The form-level flags bIsLoaded,
' bReset, sAcctAction, _ItemAdd and IsTankSelect control or record what the handlers do. Setting
' one combo's selection in code often raises another handler here, so handlers run nested inside
' each other, and most of them pass exceptions to ShowEx.
Partial Public Class RemoteInvoicing
   Inherits Form

   ''' <summary>
   ''' Opens the TankCheck dialog modally for the selected account and tank, and only when the tank
   ''' combo is enabled and has a selection. The dialog is disposed after ShowDialog returns because
   ''' WinForms does not dispose a form shown with ShowDialog when it closes.
   ''' </summary>
   Private Sub ButtonTankCheck_Click(sender As Object, e As EventArgs) Handles ButtonTankCheck.Click
      If ComboTank.Enabled = True And ComboTank.SelectedIndex >= 0 Then
         Dim tc As New TankCheck
         With tc
            .AccountNumber = ComboAccount.SelectedValue
            .AccountName = ComboAccount.Text
            .TankNumber = ComboTank.SelectedValue
            .TankDescription = ComboTank.Text
            .ShowDialog()
         End With
         tc.Dispose()
      End If
   End Sub

   ''' <summary>
   ''' Same pattern as the tank check button, but opens TankEditor with the account and tank numbers
   ''' and descriptions taken from the two combos.
   ''' </summary>
   Private Sub ButtonTankEdit_Click(sender As Object, e As EventArgs) Handles ButtonTankEdit.Click
      If ComboTank.Enabled = True And ComboTank.SelectedIndex >= 0 Then
         Dim te As New TankEditor
         With te
            .AccountNumber = ComboAccount.SelectedValue
            .AccountName = ComboAccount.Text
            .TankNumber = ComboTank.SelectedValue
            .TankDescription = ComboTank.Text
            .ShowDialog()
         End With
         te.Dispose()
      End If
   End Sub

   ''' <summary>
   ''' The second bill-to combo is usable only while CheckBill2 is ticked; the bill-to selection
   ''' handler also reads this box to decide how to load the customer.
   ''' </summary>
   Private Sub CheckBill2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBill2.CheckedChanged
      ComboBillTo.Enabled = CheckBill2.Checked
   End Sub

   ''' <summary>
   ''' Toggling the cash discount recalculates the invoice amounts straight away through
   ''' CalcInvAmounts.
   ''' </summary>
   Private Sub CheckCashDiscount_CheckedChanged(sender As Object, e As EventArgs) Handles CheckCashDiscount.CheckedChanged
      CalcInvAmounts()
   End Sub

   Private Sub CheckNoDiscounts_CheckedChanged(sender As Object, e As EventArgs) Handles CheckNoDiscounts.CheckedChanged
      Try
         With CheckNoDiscounts
            ' Ticking this box clears and locks the discount choice, so an earlier discount cannot
            ' carry into the line; unticking only re-enables the combo and leaves it empty.
            If .Checked = True Then
               ComboDiscounts.Enabled = False
               ComboDiscounts.SelectedIndex = -1
            Else
               ComboDiscounts.Enabled = True
            End If
         End With
      Catch ex As Exception
         ShowEx(ex, False, Nothing)
      End Try

   End Sub

   ''' <summary>
   ''' This handler is also wired to CheckDeliveryDocument but reads only CheckNoTax, so changing
   ''' the delivery document box just reapplies the current no-tax state to the tax code combo.
   ''' </summary>
   Private Sub CheckNoTax_CheckedChanged(sender As Object, e As EventArgs) Handles CheckNoTax.CheckedChanged, CheckDeliveryDocument.CheckedChanged
      Try
         ComboTaxCode.Enabled = Not CheckNoTax.Checked
      Catch ex As Exception
         ShowEx(ex, False, Nothing)
      End Try

   End Sub

   Private Sub CheckNoteLine_CheckedChanged(sender As Object, e As EventArgs) Handles CheckNoteLine.CheckedChanged
      Try
         ' A note line carries no quantity, price, amount or discount, so those fields are zeroed
         ' and then disabled below. Unticking calls ResetItem to restore the item fields before
         ' they are re-enabled.
         If CheckNoteLine.Checked Then
            TextQTY.Text = 0
            ComboUPR.Text = 0
            TextAMT.Text = "$ 0.00"
            ComboDiscounts.SelectedIndex = -1
         Else
            ResetItem()
         End If
         ' Both branches end here, so within this handler the four pricing controls are locked
         ' while the note-line box is ticked and unlocked when it is cleared.
         TextQTY.Enabled = Not CheckNoteLine.Checked
         ComboUPR.Enabled = Not CheckNoteLine.Checked
         TextAMT.Enabled = Not CheckNoteLine.Checked
         ComboDiscounts.Enabled = Not CheckNoteLine.Checked
      Catch ex As Exception
         ShowEx(ex, False, Nothing)
      End Try
   End Sub


   ''' <summary>
   ''' Overriding the tank disables tank, driver and percent-full entry and removes any error marks
   ''' on them, so old validation errors do not stay on fields the user can no longer edit.
   ''' </summary>
   Private Sub CheckOverrideTank_CheckedChanged(sender As Object, e As EventArgs) Handles CheckOverrideTank.CheckedChanged
      Try
         ComboTank.Enabled = Not CheckOverrideTank.Checked
         ErrPro.SetError(ComboTank, Nothing)
         TextDriver.Enabled = Not CheckOverrideTank.Checked
         ErrPro.SetError(TextDriver, Nothing)
         TextPercentFull.Enabled = Not CheckOverrideTank.Checked
         ErrPro.SetError(TextPercentFull, Nothing)

         ' Reloads the current item's data with False so item values follow the new override
         ' state; this is skipped when no item is selected.
         If ComboItem.SelectedIndex <> -1 Then GetItemData(ComboItem.SelectedValue, False)

      Catch ex As Exception
         ShowEx(ex, False, Nothing)
      End Try
   End Sub

   ''' <summary>
   ''' The split controls and the invoice grid's "split" column are shown and usable only while
   ''' CheckSplit is ticked.
   ''' </summary>
   Private Sub CheckSplit_CheckedChanged(sender As Object, e As EventArgs) Handles CheckSplit.CheckedChanged
      Try
         ComboSplitGroups.Enabled = CheckSplit.Checked
         DataGridViewSplit.Enabled = CheckSplit.Checked
         ButtonEvenSplit.Enabled = CheckSplit.Checked
         ButtonAddSplit.Enabled = CheckSplit.Checked
         ButtonClearSplit.Enabled = CheckSplit.Checked
         DataGridViewInvoice.Columns("split").Visible = CheckSplit.Checked
      Catch ex As Exception
         ShowEx(ex, False, Nothing)
      End Try
   End Sub

   ''' <summary>
   ''' Checks a typed account number when focus leaves the account combo. A numeric entry is looked
   ''' up with Fill_Account. If no row comes back, the combo gets an error and ButtonAdd is
   ''' disabled. Otherwise the typed number is assigned to SelectedValue, which can raise
   ''' SelectedIndexChanged and load the customer. Non-numeric text is looked up by the current
   ''' SelectedValue instead.
   ''' </summary>
   Private Sub ComboAccount_LostFocus(sender As Object, e As EventArgs) Handles ComboAccount.LostFocus
      Dim dt As New data.account_masterDataTable
      Try
         ' Marks this as the focus path. If assigning SelectedValue below runs
         ' SelectedIndexChanged, that handler sets the flag to "Index" and moves focus itself, so
         ' the Finally block here then skips a second ComboItem.Focus call.
         sAcctAction = "Focus"
         ErrPro.SetError(ComboAccount, "")
         If IsNumeric(ComboAccount.Text) Then
            Account_masterTableAdapter.Fill_Account(dt, ComboAccount.Text)
            If dt.Rows.Count = 0 Then
               ErrPro.SetError(ComboAccount, "The account number you entered could not be found.")
               ButtonAdd.Enabled = False
            Else
               ComboAccount.SelectedValue = ComboAccount.Text
            End If
         Else
            Account_masterTableAdapter.Fill_Account(dt, ComboAccount.SelectedValue)
         End If
      Catch ex As Exception
         ShowEx(ex, False, Nothing)
      Finally
         ' Once the form is loaded and not resetting, a chosen account is locked: the combo is
         ' disabled, its text is copied to TextAccount and the combo is sent behind that text box.
         If bIsLoaded And Not bReset And ComboAccount.SelectedIndex <> -1 Then
            ComboAccount.Enabled = False
            TextAccount.Text = ComboAccount.Text
            ComboAccount.SendToBack()
            If sAcctAction <> "Index" Then ComboItem.Focus()
         End If
         dt.Dispose()
      End Try
   End Sub

   ''' <summary>
   ''' Loads customer info for the newly selected account through GetCustomerinfo with False. The
   ''' Finally block still runs after the early exit on -1, but its own index check then makes it do
   ''' nothing.
   ''' </summary>
   Private Sub ComboAccount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboAccount.SelectedIndexChanged
      Try
         sAcctAction = "Index"
         If ComboAccount.SelectedIndex = -1 Then Exit Sub
         GetCustomerinfo(ComboAccount.SelectedValue, False)
      Catch ex As Exception
         ShowEx(ex, False, Nothing)
      Finally
         ' Same locking as in the LostFocus handler. Because this handler set sAcctAction to
         ' "Index", focus moves to ComboItem unless something run during GetCustomerinfo changed
         ' the flag to "Focus".
         If bIsLoaded And Not bReset And ComboAccount.SelectedIndex <> -1 Then
            ComboAccount.Enabled = False
            TextAccount.Text = ComboAccount.Text
            ComboAccount.SendToBack()
            If sAcctAction <> "Focus" Then ComboItem.Focus()
         End If

      End Try
   End Sub

   ''' <summary>
   ''' Checks a typed bill-to number on leaving the combo. An unknown number gets an error mark; a
   ''' known one is selected, which raises SelectedIndexChanged. Unlike the account combo,
   ''' non-numeric text is not looked up and ButtonAdd is left alone.
   ''' </summary>
   Private Sub ComboBillTo_LostFocus(sender As Object, e As EventArgs) Handles ComboBillTo.LostFocus
      Dim dt As New data.account_masterDataTable
      Try
         ErrPro.SetError(ComboBillTo, "")

         If IsNumeric(ComboBillTo.Text) Then
            Account_masterTableAdapter.Fill_Account(dt, ComboBillTo.Text)
            If dt.Rows.Count = 0 Then
               ErrPro.SetError(ComboBillTo, "The account number you entered could not be found.")
            Else
               ComboBillTo.SelectedValue = ComboBillTo.Text
            End If
         End If
      Catch ex As Exception
         ShowEx(ex, False, Nothing)
      Finally
         dt.Dispose()
      End Try
   End Sub

   Private Sub ComboBillTo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBillTo.SelectedIndexChanged

      ' When bill-to on the fly is allowed and CheckBill2 is ticked, a real selection sets
      ' HasBillTo and keeps the bill-to number in bAccount before the customer load below.
      If My.Settings.EnergyAllowBillToOnFly = True Then
         If CheckBill2.Checked = True Then
            If ComboBillTo.SelectedIndex <> -1 Then
               HasBillTo = True
               bAccount = ComboBillTo.SelectedValue
            End If
         End If
      End If

      If ComboBillTo.SelectedIndex <> -1 Then
         ' With bill-to on the fly and CheckBill2 ticked, the bill-to customer is always loaded
         ' with GetCustomerinfo(..., True). Otherwise a bill-to equal to the account is loaded
         ' directly. A different bill-to is loaded unless bill-thru is enabled and its number
         ' matches a company prefix.
         If My.Settings.EnergyAllowBillToOnFly = True And CheckBill2.Checked = True Then
            GetCustomerinfo(ComboBillTo.SelectedValue, True)

         Else
            If ComboBillTo.SelectedValue <> ComboAccount.SelectedValue Then
               If My.Settings.EnergyEnableBillThru Then
                  ' Bill-thru prefixes: the leading digits of the bill-to number are compared with
                  ' each ci_billthru. For example, ci_billthru 12 checks two digits, so bill-to
                  ' 12345 matches and is not loaded, while 45678 is loaded. The load runs once,
                  ' only when no company row matches.
                  Dim isBillThru As Boolean = False
                  For Each drci As data.company_infoRow In dtCI
                     ' Converting ci_billthru to Integer makes its digit count set the prefix
                     ' length. VB compares the Substring result with this Integer as numbers.
                     Dim ciBT As Integer = drci.ci_billthru
                     Dim l As Integer = ciBT.ToString.Length
                     ' AndAlso keeps Substring from running on a bill-to number shorter than the
                     ' prefix, which would throw ArgumentOutOfRangeException.
                     If ComboBillTo.SelectedValue.ToString.Length >= l AndAlso ComboBillTo.SelectedValue.ToString.Substring(0, l) = ciBT Then
                        isBillThru = True
                     End If
                  Next
                  If Not isBillThru Then GetCustomerinfo(ComboBillTo.SelectedValue, True)
               Else
                  GetCustomerinfo(ComboBillTo.SelectedValue, True)
               End If
            Else
               GetCustomerinfo(ComboBillTo.SelectedValue, True)
            End If
         End If
      End If

   End Sub

   ''' <summary>
   ''' Checks the item once the form is loaded and not resetting, and skips note lines. ItemExists
   ''' is tried with the typed text first. A hit loads item_master and selects that item, which can
   ''' raise SelectedIndexChanged and GetItemData. A miss falls back to the current SelectedValue
   ''' and loads its item data when item_master has it; otherwise an error is set and ButtonAdd is
   ''' disabled.
   ''' </summary>
   Private Sub ComboItem_LostFocus(sender As Object, e As EventArgs) Handles ComboItem.LostFocus
      Dim dt As New data.item_masterDataTable
      Try
         If bIsLoaded = True And bReset = False Then
            ErrPro.SetError(ComboItem, "")
            ' Nothing compares equal to an empty string here, so a blank combo with no selection
            ' is not checked at all.
            If ComboItem.Text <> Nothing Or ComboItem.SelectedValue <> Nothing Then
               ' bExists holds the Integer returned by ItemExists, and any value above zero counts
               ' as found.
               Dim bExists As Integer = Item_balanceTableAdapter.ItemExists(ComboItem.Text)

               If Not CheckNoteLine.Checked Then
                  If bExists > 0 Then
                     Item_masterTableAdapter.Fill_item(dt, ComboItem.Text)
                     ComboItem.SelectedValue = ComboItem.Text
                     ButtonAdd.Enabled = True
                  Else
                     If ComboItem.SelectedValue <> Nothing Then
                        Item_masterTableAdapter.Fill_item(dt, ComboItem.SelectedValue)
                        If dt.Rows.Count <> 0 Then
                           GetItemData(ComboItem.SelectedValue, True)
                           ButtonAdd.Enabled = True
                        Else
                           ErrPro.SetError(ComboItem, "The item number you entered could not be found.")
                           ButtonAdd.Enabled = False
                        End If
                     Else
                        ErrPro.SetError(ComboItem, "The item number you entered could not be found.")
                        ButtonAdd.Enabled = False
                     End If
                  End If
               End If
            End If
         End If

      Catch ex As Exception
         ShowEx(ex, False, Nothing)
      Finally
         dt.Dispose()
      End Try
   End Sub

   Private Sub ComboItem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboItem.SelectedIndexChanged
      Try
         ' Each item pick loads item data with True unless the note-line box is ticked, in which
         ' case the zeroed pricing fields are left as they are.
         If CheckNoteLine.Checked = False Then GetItemData(ComboItem.SelectedValue, True)

      Catch ex As Exception
         ShowEx(ex, False, Nothing)
      End Try

   End Sub

   ''' <summary>
   ''' Replaces the invoice's split_detail rows with the members of the chosen split group and
   ''' copies their account, name and percent. Each row is tagged with the current account in
   ''' sd_ddcno and with the selected tank in sd_seq, or 0 when no tank is usable. Clearing the
   ''' group selection empties the table. TotalSplits runs in both cases so the totals match the
   ''' table.
   ''' </summary>
   Private Sub ComboSplitGroups_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboSplitGroups.SelectedIndexChanged
      Dim sdta As New BelmeNia.dataTableAdapters.splits_detailTableAdapter
      Dim sdt As New data.splits_detailDataTable

      Try
         If ComboSplitGroups.SelectedIndex >= 0 Then
            Invoice.Tables("split_detail").Clear()
            sdta.Fill_Group(sdt, ComboSplitGroups.SelectedValue)

            For Each drsd As data.splits_detailRow In sdt.Rows
               Dim nSplit As DataRow = Invoice.Tables("split_detail").NewRow
               nSplit.Item("sd_account") = drsd.sd_account
               nSplit.Item("sd_name") = drsd.sd_name
               nSplit.Item("sd_percent") = drsd.sd_percent
               If ComboTank.Enabled = True And ComboTank.SelectedIndex <> -1 Then
                  nSplit.Item("sd_seq") = ComboTank.SelectedValue
               Else
                  nSplit.Item("sd_seq") = 0
               End If
               nSplit.Item("sd_ddcno") = ComboAccount.SelectedValue
               Invoice.Tables("split_detail").Rows.Add(nSplit)
            Next
         Else
            Invoice.Tables("split_detail").Clear()
         End If
         TotalSplits()
      Catch ex As Exception
         ShowEx(ex, False, Nothing)
      Finally
         sdt.Dispose()
         sdta.Dispose()
      End Try
   End Sub

   Private Sub ComboTank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboTank.SelectedIndexChanged
      Try
         ' Item data, price code and tax code are refreshed on every tank change, before the tank
         ' buttons are enabled to match the selection when their settings allow it.
         GetItemData(ComboItem.SelectedValue, False)
         GetPriceCode()
         GetTaxCode()

         If My.Settings.EnergyAllowTankCheck = True Then ButtonTankCheck.Enabled = (ComboTank.SelectedIndex >= 0)
         If My.Settings.EnergyAllowTankEdit = True Then ButtonTankEdit.Enabled = (ComboTank.SelectedIndex >= 0)

         If ComboTank.SelectedIndex <> -1 Then
            ' Tank details, the budget type and the bill-to lookup are handled only for a real
            ' tank selection and only while _ItemAdd is False.
            If _ItemAdd = False Then
               GetTankInfo(ComboAccount.SelectedValue, ComboTank.SelectedValue)

               ' Finds the tank_master row by the composite key of account and tank number, after
               ' GetTankInfo above. Each tm_days column falls back to "0" when it is DBNull.
               Dim drTM As data.tank_masterRow = Data.tank_master.Rows.Find(New Object() {ComboAccount.SelectedValue, ComboTank.SelectedValue})

               If Not IsDBNull(drTM("tm_days1")) Then
                  TextPeakDays.Text = drTM("tm_days1")
               Else
                  TextPeakDays.Text = "0"
               End If
               If Not IsDBNull(drTM("tm_days2")) Then
                  TextNonPeakDays.Text = drTM("tm_days2")
               Else
                  TextNonPeakDays.Text = "0"
               End If

               ' With EnergyTankforBudget on, a tank whose tm_budg is "B" selects the first
               ' transaction type and loads contracts for the account. Any other tank selects the
               ' second type and loads contracts only when the bill-to equals the account. Setting
               ' SelectedIndex raises ComboTranType_SelectedIndexChanged, which reloads account
               ' info, terms and COD state.
               If My.Settings.EnergyTankforBudget = True Then
                  If ComboAccount.SelectedValue = ComboBillTo.SelectedValue Then
                     If drTM("tm_budg") = "B" Then
                        ComboTranType.SelectedIndex = 0
                        Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboAccount.SelectedValue)
                     Else
                        ComboTranType.SelectedIndex = 1
                        Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboBillTo.SelectedValue)
                     End If
                  Else
                     If drTM("tm_budg") = "B" Then
                        ComboTranType.SelectedIndex = 0
                        Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboAccount.SelectedValue)
                     Else
                        ComboTranType.SelectedIndex = 1
                     End If
                  End If
               End If
               ' The bill-to comes from the tank's BillToAcctNum unless bill-to on the fly is
               ' allowed and CheckBill2 is ticked; the two branches do the same work. No lookup
               ' runs for account 0, and a result of 0 clears the bill-to. For example, account
               ' 500 with tank 2 and BillToAcctNum 800 selects 800, which raises the bill-to
               ' handler.
               If Not My.Settings.EnergyAllowBillToOnFly Then
                  Dim custnum As Integer = ComboAccount.SelectedValue
                  Dim tanknum As Integer = ComboTank.SelectedValue
                  If custnum <> 0 Then
                     Dim billto As Integer
                     billto = Tank_masterTableAdapter.BillToAcctNum(custnum, tanknum)
                     If billto <> 0 Then
                        ComboBillTo.SelectedValue = billto
                     Else
                        ComboBillTo.SelectedIndex = -1
                     End If
                  End If
               ElseIf My.Settings.EnergyAllowBillToOnFly And CheckBill2.Checked = False Then
                  Dim custnum As Integer = ComboAccount.SelectedValue
                  Dim tanknum As Integer = ComboTank.SelectedValue
                  If custnum <> 0 Then
                     Dim billto As Integer
                     billto = Tank_masterTableAdapter.BillToAcctNum(custnum, tanknum)
                     If billto <> 0 Then
                        ComboBillTo.SelectedValue = billto
                     Else
                        ComboBillTo.SelectedIndex = -1
                     End If
                  End If
               End If
            End If
         End If
         ' Existing split rows are re-tagged with the new tank and the current account so they
         ' stay in step with the header. The inner enabled check writes 0 to sd_seq when the tank
         ' combo is disabled.
         If Invoice.Tables("split_detail").Rows.Count <> 0 Then
            If ComboTank.SelectedIndex <> -1 Then
               For Each row As DataRow In Invoice.Tables("split_detail").Rows
                  If ComboTank.Enabled = True And ComboTank.SelectedIndex <> -1 Then
                     row.Item("sd_seq") = ComboTank.SelectedValue
                  Else
                     row.Item("sd_seq") = 0
                  End If
                  row.Item("sd_ddcno") = ComboAccount.SelectedValue
               Next
            End If
         End If

      Catch ex As Exception
         ShowEx(ex, False, Nothing)
      Finally
         ' IsTankSelect is set in Finally, so it becomes True even when the selection was cleared
         ' or an exception was shown.
         IsTankSelect = True
      End Try

   End Sub

   Private Sub ComboTerm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboTerm.SelectedIndexChanged
      Try
         ' Changing the terms recomputes the due date through GetDueDate.
         GetDueDate()
      Catch ex As Exception
         ShowEx(ex, False, Nothing)
      End Try
   End Sub

   Private Sub ComboTranCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboTranCode.SelectedIndexChanged
      ' The discount box is re-enabled and cleared before each code sets up the line fields. Codes
      ' 1, 2 and 9 enable item, quantity, price and amount entry, blank those fields and reload
      ' item data. Only code 1 also enables the payment type, selects its first entry and sets the
      ' second transaction type. Any code not listed keeps just the discount reset before
      ' ErrPro.Clear removes every error mark.
      Try
         CheckNoDiscounts.Enabled = True
         CheckNoDiscounts.Checked = False
         Select Case ComboTranCode.SelectedValue
            Case 1
               ComboItem.Enabled = True
               CheckNoteLine.Enabled = True
               TextQTY.Enabled = True
               ComboUPR.Enabled = True
               TextAMT.Enabled = True
               TextQTY.Text = ""
               ComboUPR.Text = ""
               TextAMT.Text = "$ 0.00"
               CheckNoTax.Enabled = True
               ' Setting the transaction type raises ComboTranType_SelectedIndexChanged, which can
               ' itself set ComboTranCode, so this handler may run again nested inside itself.
               ComboTranType.SelectedIndex = 1
               ComboPayType.Enabled = True
               ComboPayType.SelectedIndex = 0
               GetItemData(ComboItem.SelectedValue, True)
            Case 2
               ComboItem.Enabled = True
               CheckNoteLine.Enabled = True
               TextQTY.Enabled = True
               ComboUPR.Enabled = True
               TextAMT.Enabled = True
               TextQTY.Text = ""
               ComboUPR.Text = ""
               TextAMT.Text = "$ 0.00"
               CheckNoTax.Enabled = True
               ComboPayType.Enabled = False
               ComboPayType.SelectedIndex = -1
               GetItemData(ComboItem.SelectedValue, True)
            Case 3
               ' Code 3 takes an amount only: item, note line, quantity, price, tank, driver and
               ' percent-full are disabled, and quantity and price are set to 0.
               ComboItem.Enabled = False
               CheckNoteLine.Enabled = False
               TextQTY.Enabled = False
               ComboUPR.Enabled = False
               TextAMT.Enabled = True
               TextQTY.Text = 0
               ComboUPR.Text = 0
               TextAMT.Text = Nothing
               ComboPayType.Enabled = True
               ComboPayType.SelectedIndex = 0
               ' Ticking CheckNoTax and CheckNoDiscounts raises their handlers, which disable the
               ' tax code combo and clear and lock the discount combo.
               CheckNoTax.Enabled = False
               CheckNoTax.Checked = True
               ComboTank.Enabled = False
               TextDriver.Enabled = False
               TextPercentFull.Enabled = False
               CheckNoDiscounts.Enabled = False
               CheckNoDiscounts.Checked = True
            Case 9
               ComboItem.Enabled = True
               CheckNoteLine.Enabled = True
               TextQTY.Enabled = True
               ComboUPR.Enabled = True
               TextAMT.Enabled = True
               TextQTY.Text = ""
               ComboUPR.Text = ""
               TextAMT.Text = "$ 0.00"
               CheckNoTax.Enabled = True
               ComboPayType.Enabled = False
               ComboPayType.SelectedIndex = -1
               GetItemData(ComboItem.SelectedValue, True)
         End Select

         ErrPro.Clear()
      Catch ex As Exception
         ShowEx(ex, False, Nothing)
      End Try

   End Sub

   ''' <summary>
   ''' Applies the chosen transaction type. Type "B" turns discounts off and forces transaction code
   ''' 2. Any other type locks the transaction code while a COD text is shown. Account info then
   ''' drives the terms, address, info and COD display.
   ''' </summary>
   Private Sub ComboTranType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboTranType.SelectedIndexChanged
      If ComboTranType.SelectedIndex <> -1 Then
         CheckNoDiscounts.Checked = (ComboTranType.SelectedValue = "B")
         If ComboTranType.SelectedValue = "B" Then
            ComboTranCode.SelectedValue = 2
         ElseIf TextCOD.Text <> Nothing Then
            ComboTranCode.Enabled = False
         Else
            ComboTranCode.Enabled = True
         End If

         ' a describes the account, and it is replaced by the bill-to's info when a different
         ' bill-to is selected, so the code below uses the billed party's terms, address and COD.
         a = New AccountInfo(ComboAccount.SelectedValue)

         If ComboBillTo.SelectedIndex <> -1 Then
            If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue Then a = New AccountInfo(ComboBillTo.SelectedValue)
         End If
         ' lastCustomer is updated only when the form is not resetting.
         If Not bReset Then lastCustomer = ComboAccount.SelectedValue

         ' Tax, splits and due date are refreshed first. ResetSplits runs only when splitting is
         ' off, and TotalSplits runs either way. Setting ComboTerm below raises its handler, which
         ' calls GetDueDate again with the new term.
         GetTaxCode()
         If CheckSplit.Checked = False Then ResetSplits()
         TotalSplits()
         GetDueDate()

         With a

            ' A term code of 0 falls back to the TermCode setting.
            If .TermCode <> 0 Then ComboTerm.SelectedValue = .TermCode Else ComboTerm.SelectedValue = My.Settings.TermCode
            GetItemData(ComboItem.SelectedValue, True)

            TextAIAddress.Text = a.TextAddress
            TextAIInfo.Text = a.TextInfo

            ' A COD code is shown as "code (description)", with "No Description" when the COD
            ' record has none.
            If a.CODCode <> Nothing Then
               Dim codInfo As New COD(a.CODCode)
               If codInfo.CODDesc = Nothing Then
                  TextCOD.Text = String.Format("{0} ({1})", a.CODCode, "No Description")
               Else
                  TextCOD.Text = String.Format("{0} ({1})", a.CODCode, codInfo.CODDesc)
               End If
               ' For override levels above 1 the COD box flashes three times between salmon and
               ' white, 250 ms per phase. DoEvents repaints between the sleeps, and the UI thread
               ' is busy for about 1.5 seconds (3 × 2 × 250 ms).
               If codInfo.Override > 1 Then

                  For i = 0 To 2
                     With TextCOD
                        .BackColor = System.Drawing.Color.LightSalmon
                        System.Windows.Forms.Application.DoEvents()
                        System.Threading.Thread.Sleep(250)
                        .BackColor = System.Drawing.Color.White
                        System.Windows.Forms.Application.DoEvents()
                        System.Threading.Thread.Sleep(250)
                     End With
                  Next
               End If
               ' Type "B" again forces code 2 and skips the override handling. Otherwise override
               ' 1 leaves the code free with a white box, and 2 selects the first code but keeps
               ' it editable. Override 3 leaves it editable only when EnergyOverrideCOD is set.
               ' Override 4 and any other value select the first code and lock it, with red shown
               ' for 4.
               If ComboTranType.SelectedValue = "B" Then
                  ComboTranCode.SelectedValue = 2
               Else
                  Select Case codInfo.Override
                     Case 1
                        TextCOD.BackColor = Color.White
                        ComboTranCode.Enabled = True
                     Case 2
                        ComboTranCode.SelectedIndex = 0
                        TextCOD.BackColor = Color.MistyRose
                        ComboTranCode.Enabled = True
                     Case 3
                        ComboTranCode.SelectedIndex = 0
                        TextCOD.BackColor = Color.LightSalmon
                        ComboTranCode.Enabled = My.Settings.EnergyOverrideCOD
                     Case 4
                        ComboTranCode.SelectedIndex = 0
                        TextCOD.BackColor = Color.Red
                        ComboTranCode.Enabled = False
                     Case Else
                        ComboTranCode.SelectedIndex = 0
                        TextCOD.BackColor = Color.LightSalmon
                        ComboTranCode.Enabled = False
                  End Select

                  ' With FarmPlanAutoSelect on, COD code "F" also selects the first transaction
                  ' code, type "R" and the fourth payment type. Setting type "R" can raise this
                  ' handler again, nested inside itself.
                  If a.CODCode = "F" And My.Settings.FarmPlanAutoSelect = True Then
                     ComboTranCode.SelectedIndex = 0
                     ComboTranType.SelectedValue = "R"
                     ComboPayType.SelectedIndex = 3
                  End If
               End If

            End If

         End With

      End If

   End Sub



End Class
