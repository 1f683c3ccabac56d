' Account-driven setup and tank-check invoicing for the remote invoicing form. setBillTo and
' TranCodes push the chosen account's bill-to, term, PO, COD and budget settings into the ticket
' controls, flashing fields to draw attention by blocking the UI thread briefly. TotalSplits and
' TotalTaxOnTax keep running totals in in-memory tables. ButtonUpdatePercentFull writes an invoice
' header and a single detail line recording a tank's percent full with no delivery, optionally
' closes the matching fuel call, then clears shared ticket state. Most steps depend on form-level
' flags such as bIsLoaded, bReset, HasBillTo and the various override flags, which these methods
' read and change.
Imports BelmeNia.EnergyHelpers
Imports MySql.Data.MySqlClient
Imports System.Threading
Imports BelmeNia.Helpers


Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' HasBillTo is only turned on here, never off; it is cleared in ButtonUpdatePercentFull's
    ''' cleanup. When it is set, bAccount becomes the bill-to account, splits are reset and customer
    ''' info is reloaded for it. _billToSet then records that the switch happened.
    ''' </summary>
    Private Sub setBillTo()
        ' And does not short-circuit, so both tests run. The flag turns on only for a selected
        ' bill-to that differs from the main account.
        If Not ComboBillTo.SelectedIndex = -1 And ComboBillTo.SelectedValue <> ComboAccount.SelectedValue Then
            HasBillTo = True
        End If
        If HasBillTo Then
            bAccount = ComboBillTo.SelectedValue
            ResetSplits()

            ' HasBillTo can still be True from an earlier call after the combo was cleared, so
            ' customer info is reloaded only when a bill-to is actually selected.
            If Not ComboBillTo.SelectedIndex = -1 Then
                GetCustomerinfo(ComboBillTo.SelectedValue, True)
            End If

        End If
        If HasBillTo Then _billToSet = True
    End Sub

    ''' <summary>
    ''' Sums sd_percent over every split_detail row and flags the total unless it is exactly 100.
    ''' The check reads back the four-place text, so 33.33333 + 33.33333 + 33.33334 shows "100.0000"
    ''' and passes. An empty table totals 0 and is flagged. Deleted rows and null percents are
    ''' skipped; any other error is swallowed and leaves the previous total and flag in place.
    ''' Nothing runs before the form is loaded.
    ''' </summary>
    Private Sub TotalSplits()
        Dim total As Double
        If bIsLoaded Then
            Try
                Try
                    For Each r As DataRow In Invoice.Tables("split_detail").Rows
                        If r.RowState <> DataRowState.Deleted AndAlso Not IsDBNull(r.Item("sd_percent")) Then total += r.Item("sd_percent")
                    Next

                    TextSplitTotal.Text = FormatNumber(total, 4)
                    If CDbl(TextSplitTotal.Text) <> 100 Then
                        ErrPro.SetError(TextSplitTotal, "Total percent must be equal to 100.")
                    Else
                        ErrPro.SetError(TextSplitTotal, Nothing)
                    End If

                Catch ex As Exception

                End Try
            Finally
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Keeps one running amount per tax item, found through the table's primary key, which
    ''' Rows.Find requires. A new item gets a row with the amount rounded to five places; a known
    ''' item has the rounded amount added to it. Example: 1.234567 is stored as 1.23457, and a
    ''' further 2.0 for the same item gives 3.23457.
    ''' </summary>
    Private Sub TotalTaxOnTax(ByVal item As String, ByVal amt As Double)
        Dim row As DataRow = taxontax_data.Rows.Find(New Object() {item})
        If IsNothing(row) Then
            row = taxontax_data.NewRow
            row("tot_item") = item
            row("tot_amt") = FormatNumber(amt, 5)
            taxontax_data.Rows.Add(row)
        Else
            With row
                .Item("tot_amt") += FormatNumber(amt, 5)
            End With
            ' AcceptChanges commits every pending change in taxontax_data, not only this row, so
            ' all its rows read Unchanged afterwards.
            taxontax_data.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Applies the account to the ticket in a fixed order: member and term, item data, address and
    ''' contract text, PO requirement, COD rules, then budget. Later steps can overwrite earlier
    ''' ones. For example, COD may set the tran code to index 0, and the budget step may then set it
    ''' to 1 with tran type B. It runs only after load and outside a reset, and a Nothing account
    ''' changes nothing.
    ''' </summary>
    Private Sub TranCodes(ByVal a As AccountInfo)
        Dim i As Integer = 0
        Try
            If bIsLoaded And Not bReset Then
                If IsNothing(a) Then Exit Sub
                With a
                    If My.Settings.ShowMember Then TextMember.Text = .csmber
                    ' A term chosen from the tank is kept. Otherwise a TermCode of 0 falls back to
                    ' the default term in settings.
                    If _termSetByTank = False Then
                        If .TermCode <> 0 Then
                            ComboTerm.SelectedValue = .TermCode
                        Else
                            ComboTerm.SelectedValue = My.Settings.TermCode
                        End If
                    End If

                    GetItemData(ComboItem.SelectedValue, True)

                    TextAIAddress.Text = a.TextAddress
                    TextAIInfo.Text = a.TextInfo
                    TextContracts.Text = a.ContractInfo

                    If My.Settings.EnforcePORequirements Then
                        TextPORequired.Text = a.POREQ

                        If a.POREQ = "Y" Then
                            POReq = True
                            ' Each flash is three salmon/white cycles of 150 ms per phase, about
                            ' 0.9 s with the UI thread blocked. DoEvents lets each colour paint
                            ' before the sleep.
                            For i = 0 To 2
                                With TextPORequired
                                    .BackColor = Color.LightSalmon
                                    Application.DoEvents()
                                    Thread.Sleep(150)
                                    .BackColor = Color.White
                                    Application.DoEvents()
                                    Thread.Sleep(150)
                                End With
                            Next
                        End If
                    End If

                    ' A string compared with Nothing equals "", so an empty COD code counts as
                    ' none. _codMessage is built even when _overrideCOD keeps it out of the block
                    ' below, so the later else branch can still show it.
                    If a.CODCode <> Nothing Then
                        Dim c As New COD(a.CODCode)
                        If c.CODDesc = Nothing Then
                            _codMessage = String.Format("{0} ({1})", a.CODCode, "No Description")
                        Else
                            _codMessage = String.Format("{0} ({1})", a.CODCode, c.CODDesc)
                        End If
                    End If

                    If a.CODCode <> Nothing And Not _overrideCOD Then
                        Dim c As New COD(a.CODCode)
                        If c.CODDesc = Nothing Then
                            TextCOD.Text = String.Format("{0} ({1})", a.CODCode, "No Description")
                        Else
                            TextCOD.Text = String.Format("{0} ({1})", a.CODCode, c.CODDesc)
                        End If

                        ' An override level above 1 flashes the COD box; the Select below then
                        ' sets its resting colour.
                        If c.Override > 1 Then
                            For i = 0 To 2
                                With TextCOD
                                    .BackColor = Color.LightSalmon
                                    Application.DoEvents()
                                    Thread.Sleep(150)
                                    .BackColor = Color.White
                                    Application.DoEvents()
                                    Thread.Sleep(150)
                                End With
                            Next
                        End If

                        ' On a budget (B) ticket the COD override rules are skipped, and the tran
                        ' code whose value is 2 is selected directly.
                        If ComboTranType.SelectedValue = "B" Then
                            ComboTranCode.SelectedValue = 2
                        Else
                            ' The filter is cleared first, so only level 4 leaves a restriction.
                            ' It hides tran codes 2 and 4 and reselects index 0 of the filtered
                            ' list.
                            TrancodesBindingSource.Filter = Nothing
                            ' Level 1 leaves the tran code free. Levels 2 and 3 preset index 0,
                            ' and level 3 allows changing it only when EnergyOverrideCOD is on,
                            ' enabling pay type at its first entry. Level 4 restricts as noted,
                            ' and any other value, including 0, just presets index 0.
                            Select Case c.Override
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
                                    ComboPayType.Enabled = True
                                    ComboPayType.SelectedIndex = 0
                                Case 4

                                    ComboTranCode.SelectedIndex = 0
                                    TextCOD.BackColor = Color.Red
                                    TrancodesBindingSource.Filter = " tc_code not in(2,4)"
                                    ComboTranCode.SelectedIndex = 0
                                    ComboPayType.Enabled = True
                                    ComboPayType.SelectedIndex = 0
                                Case Else
                                    ComboTranCode.SelectedIndex = 0
                                    TextCOD.BackColor = Color.LightSalmon

                            End Select
                            ' For COD code "F" with FarmPlanAutoSelect on, the ticket is forced to
                            ' tran type R with the configured pay type after the override rules
                            ' ran.
                            If a.CODCode = "F" And My.Settings.FarmPlanAutoSelect Then
                                ComboTranCode.SelectedIndex = 0
                                ComboTranType.SelectedValue = "R"
                                ComboPayType.SelectedValue = My.Settings.EnergyFarmPlanPtype
                            End If
                        End If
                    Else
                        TrancodesBindingSource.Filter = Nothing
                        ' With _overrideCOD set, the COD text still shows from _codMessage in
                        ' salmon, but no tran code or pay type control is restricted.
                        If _overrideCOD And a.CODCode <> "" Then
                            TextCOD.Text = _codMessage
                            TextCOD.BackColor = Color.LightSalmon
                        Else
                            TextCOD.Text = Nothing
                            TextCOD.BackColor = Color.White
                        End If
                    End If

                    ' Budget status comes from the tank flag when EnergyTankforBudget is on.
                    ' Otherwise it comes from any nonzero budget balance or payment, and only that
                    ' path clears the tran code filter.
                    Dim setBudget As Boolean = False
                    If My.Settings.EnergyTankforBudget Then
                        If _tankIsBudget Then setBudget = True
                    Else
                        If a.BudgetBalance <> 0 Or a.BudgetPayment <> 0 Then
                            setBudget = True
                            TrancodesBindingSource.Filter = Nothing
                        End If
                    End If

                    ' _budgetToOverride skips this whole step. Otherwise a budget account gets
                    ' tran code index 1 and type B with a flash, and any other account gets type
                    ' R. On OS major version 6 or later the term is also set to 1, and the combo
                    ' switches to flat style during the flash and back to standard afterwards.
                    If Not _budgetToOverride Then
                        If Environment.OSVersion.Version.Major >= 6 Then
                            If setBudget And Not _budgetOverride Then
                                ComboTranCode.SelectedIndex = 1
                                ComboTranType.SelectedValue = "B"
                                ComboTerm.SelectedValue = 1
                                For i = 0 To 2
                                    With ComboTranType
                                        .FlatStyle = FlatStyle.Flat
                                        .BackColor = Color.LightSalmon
                                        Application.DoEvents()
                                        Thread.Sleep(150)
                                        .BackColor = Color.White
                                        Application.DoEvents()
                                        Thread.Sleep(150)
                                        .FlatStyle = FlatStyle.Standard
                                    End With

                                Next
                            Else
                                ComboTranType.SelectedValue = "R"

                            End If
                        Else
                            If setBudget And Not _budgetOverride Then
                                ComboTranCode.SelectedIndex = 1
                                ComboTranType.SelectedValue = "B"

                                For i = 0 To 2
                                    With ComboTranType
                                        .BackColor = Color.LightSalmon
                                        Application.DoEvents()
                                        Thread.Sleep(150)
                                        .BackColor = Color.White
                                        Application.DoEvents()
                                        Thread.Sleep(150)
                                    End With

                                Next
                            Else
                                ComboTranType.SelectedValue = "R"

                            End If

                        End If

                    End If
                End With
                ' This check runs even when _budgetToOverride skipped the block above, so a budget
                ' tank still forces index 1 unless _budgetOverride is set. _overrideTranChange is
                ' True only while the index is assigned, so any handler it triggers sees it set.
                If _tankIsBudget And Not _budgetOverride Then

                    If ComboTranCode.SelectedIndex <> 1 Then
                        _overrideTranChange = True
                        ComboTranCode.SelectedIndex = 1
                        _overrideTranChange = False
                    End If
                End If
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the account's contracts, rebuilds used_contracts, and lowers each matching
    ''' contract's amount and quantity balances by the used amounts. Both are clamped at zero and
    ''' each row is saved at once. Example: a quantity balance of 100 with 120 used is stored as 0.
    ''' Each used row reduces only the first contract with the same number; used rows for other
    ''' accounts are ignored.
    ''' </summary>
    Private Sub UpdateUsedContracts(acct As Long)
        Try
            Dim c As New dataTableAdapters.contract_masterTableAdapter
            Dim r As data.contract_masterRow
            c.Fill_Account(Data.contract_master, acct)
            CreateUsedContracts()
            For Each row As DataRow In used_contracts.Rows
                For Each r In Data.contract_master.Rows
                    If acct = row.Item("acct") And r.cm_contract = row.Item("contract") Then
                        r.cm_amtbalance -= row.Item("amt")
                        r.cm_balance -= row.Item("qty")
                        If r.cm_balance < 0 Then r.cm_balance = 0
                        If r.cm_amtbalance < 0 Then r.cm_amtbalance = 0
                        Contract_masterTableAdapter.Update(r)
                        Exit For
                    End If
                Next
            Next
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Drives IntE through a test sequence: one mode-1 call, five text lines in mode 2 spaced 850
    ''' ms apart, one mode-3 call, then it closes the channel. The UI thread sleeps about 4.35 s in
    ''' all.
    ''' </summary>
    Private Sub ButtonTesteCount_Click(sender As Object, e As EventArgs) Handles ButtonTesteCount.Click
        Try
            IntE.AddLineNoDelivery(Nothing, 1)
            Threading.Thread.Sleep(50)
            For i = 0 To 4
                IntE.AddLineNoDelivery("testing invoice print wit", 2)
                Threading.Thread.Sleep(850)
            Next
            IntE.AddLineNoDelivery(Nothing, 3)
            Threading.Thread.Sleep(50)

            IntE.CloseChannel()
        Catch ex As Exception
            ShowEx(ex, False, "eCount Testing")
        End Try
    End Sub
    ''' <summary>
    ''' While _importPending is True, text changes leave sAcctAction and the customer panel
    ''' untouched.
    ''' </summary>
    Private Sub ComboAccount_TextChanged(sender As Object, e As EventArgs) Handles ComboAccount.TextChanged
        If _importPending = True Then Exit Sub
        sAcctAction = ""
        PanelCustInfo.Visible = True
        PanelCustInfo.BringToFront()
        TextKeyedCustomer.Text = ComboAccount.Text.Trim
    End Sub
    ''' <summary>
    ''' Records a tank check with no delivery. It parses the percent, takes the next invoice number,
    ''' saves a header and then one detail line for the selected tank, and optionally closes the
    ''' fuel call. The Finally block resets bill-to, term, item, deposit and ticket state and calls
    ''' UpdateNextInvoice even when a write failed. A bad percent exits earlier, before any number
    ''' is taken.
    ''' </summary>
    Private Sub ButtonUpdatePercentFull_Click(sender As Object, e As EventArgs) Handles ButtonUpdatePercentFull.Click

        Dim adapter As New dataTableAdapters.invoice_detailTableAdapter
        Dim adapter2 As New dataTableAdapters.invoice_detail2TableAdapter
        Dim adapter3 As New dataTableAdapters.invoice_headerTableAdapter
        Dim invoice_detail As data.invoice_detailRow
        Dim invoice_detail2 As data.invoice_detail2Row
        Dim irow As data.invoice_headerRow
        Dim aID As New dataTableAdapters.invoice_rangesTableAdapter
        Dim pFull As Integer
        Try
            ' Non-numeric or out-of-range text is reported, and the method stops before an invoice
            ' number is consumed.
            pFull = CInt(TextPfullPercent.Text)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
            Exit Sub
        End Try
        ' The header and the detail line share this single invoice number.
        Dim iNewID As Long = aID.NextInvoiceNumber("I")
        Try
            irow = Data.invoice_header.Newinvoice_headerRow
            irow.ih_invoice = iNewID
            irow.ih_account = ComboPfullAcct.SelectedValue
            irow.ih_invdate = DateTimeInv.Value.ToShortDateString
            irow.ih_modified = 1
            irow.ih_updated = Date.Now
            irow.ih_loc = TextLocation.Text
            irow.ih_duedate = DateTimeDue.Value.ToShortDateString
            If ForceUpperCase Then
                irow.ih_comment1 = UCase(TextComment1.Text)
                irow.ih_comment2 = UCase(TextComment2.Text)
                irow.ih_comment3 = UCase(TextComment3.Text)
            Else
                irow.ih_comment1 = TextComment1.Text
                irow.ih_comment2 = TextComment2.Text
                irow.ih_comment3 = TextComment3.Text
            End If


            irow.ih_check = _checkNumber
            irow.ih_amount = itotal
            irow.ih_balance = itotal
            irow.ih_billthru = billthru
            irow.ih_driver = TextDriver.Text
            If My.Settings.EnforcePORequirements Then irow.ih_po = PO
            If _driverPulled Then
                irow.ih_pulled = 1
            Else
                irow.ih_pulled = 0
            End If
            If _isRunOut Then
                irow.ih_runout = "Y"
            Else
                irow.ih_runout = "N"
            End If

            ' Each row is added to its in-memory table before its adapter Update, which writes
            ' just that row. The header is saved before the detail line.
            Data.invoice_header.Rows.Add(irow)
            adapter3.Update(irow)

            invoice_detail = Data.invoice_detail.Newinvoice_detailRow
            invoice_detail.id_invoice = iNewID
            invoice_detail.id_account = ComboPfullAcct.SelectedValue
            invoice_detail.id_trancode = ComboTranCode.SelectedValue
            invoice_detail.id_tank = ComboPfullTank.SelectedValue
            invoice_detail.id_trantype = "T"
            invoice_detail.id_driver = TextDriver.Text
            invoice_detail.id_loc = TextLocation.Text
            invoice_detail.id_invdate = DateTimeInv.Value.ToShortDateString
            invoice_detail.id_duedate = DateTimeDue.Value.ToShortDateString
            invoice_detail.id_seq = 1
            invoice_detail.id_lat = iLat
            invoice_detail.id_long = iLong
            invoice_detail.id_desc = "Tank Check, no delivery required"
            ' The percent was converted before any write. CInt rounds halves to even, so 72.5 stores 72.
            invoice_detail.id_full = pFull

            _lastTranCode = invoice_detail.id_trancode
            Data.invoice_detail.Rows.Add(invoice_detail)


            adapter.Update(invoice_detail)

            ' The fuel call is looked up by account, tank, _callDate and _callTime. Only when
            ' exactly one row matches and it already has fc_commentBack is that comment extended.
            ' The call is then closed by _callID when one is set, otherwise by account, tank, date
            ' and time.
            If My.Settings.EnergyAutoUpdateFuelCalls Then

                ' open call
                Dim comment As String = String.Format("Driver: {0} Invoice: {1} Date: {2} Tank Percent Full Updated To: {3}", TextDriver.Text.Trim, iNewID, Now.ToString, TextPfullPercent.Text.Trim)
                ' ddate is the current day as eight digits: year, month, day.
                Dim ddate As String = Now.ToString("yyyyMMdd")
                Dim username As String = My.Settings.user

                Dim adapt As New dataTableAdapters.fuel_callsTableAdapter
                Dim dt As New data.fuel_callsDataTable
                adapt.Fill_One_Call(dt, ComboPfullAcct.SelectedValue, ComboPfullTank.SelectedValue, _callDate, _callTime)

                Dim acallrow As data.fuel_callsRow


                If dt.Rows.Count = 1 Then
                    acallrow = dt.Rows(0)
                End If

                If Not IsNothing(acallrow) Then

                    If Not acallrow.fc_commentBack = "" Then
                        ' The inner format uses only {1} and {2}, giving "<existing> - Invoice: n
                        ' Date: <now>". Because comment is replaced here, the closing call below
                        ' receives this combined text instead of the driver message built above.
                        comment = String.Format("{0} - {1}", acallrow.fc_commentBack, String.Format("Invoice: {1} Date: {2}", TextDriver.Text.Trim, iNewID, Now.ToString))
                        acallrow.fc_commentBack = comment
                        adapt.Update(acallrow)

                    End If

                End If


                If _callID.Trim = "" Then
                    Fuel_callsTableAdapter.MarkCallClosedTankCheck(comment, ddate, username, ComboPfullAcct.SelectedValue, ComboPfullTank.SelectedValue, _callDate, _callTime)
                Else
                    Fuel_callsTableAdapter.MarkCallClosedTankCheckCallID(comment.Trim, ddate, username, ComboPfullAcct.SelectedValue, ComboPfullTank.SelectedValue, _callID.Trim)
                End If

            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            adapter.Dispose()
            adapter3.Dispose()

            invoice_detail = Nothing
            irow = Nothing
            PO = Nothing

            HasBillTo = False
            ComboBillTo.SelectedIndex = -1
            CheckBill2.Checked = False
            ComboAccount.Enabled = True
            iTerm = 0
            sItem = Nothing
            bMoneyDown = False
            dUPR = 0
            depUPR = 0
            depchg = False

            ' This runs even when the header or detail write failed. _invoiceUpdated records
            ' whether UpdateNextInvoice succeeded for the number taken above.
            If UpdateNextInvoice(iNewID, False) Then
                _invoiceUpdated = True
            Else
                _invoiceUpdated = False
            End If

            ' ResetTicket(False) comes last, after all shared ticket fields have been cleared.
            ResetTicket(False)
        End Try

    End Sub

    Private Sub ButtoneCountStatus_Click(sender As Object, e As EventArgs) Handles ButtoneCountStatus.Click
        Dim c As Integer, m As Integer
        If RadioMeter01.Checked Then
            c = 1
            m = 1
        End If
        If RadioMeter02.Checked Then
            c = 2
            m = 2
        End If

        MsgBox(IntE.GetStatus())
    End Sub
End Class
