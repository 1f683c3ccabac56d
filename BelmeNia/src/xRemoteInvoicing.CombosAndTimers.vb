' Handles the invoicing form's combo selections, grid edits, invoice-date change, device timers,
' form closing and a keyboard shortcut, with each handler recomputing dependent fields through
' shared helpers such as GetItemData, GetPriceCode, GetTaxCode, GetDueDate and TotalSplits.
' Choosing a tank loads its tank_master row, fills day counts and memo, may switch the transaction
' type to budget, sets the bill-to account and restamps split rows. Changing the transaction type
' then rebuilds tax, splits, due date, price code and transaction codes. The fields _roaMode,
' _tankIsBudget, _lastTranType and _ItemAdd are shared between handlers and decide which of them
' does work. Timers poll the GPS, meter and EMH devices and write the GPS position to a file, and
' closing the form shuts down each enabled device separately before exporting settings.
Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Also runs when the selection is cleared (index -1). In that case only the item, price and
    ''' tax refresh and the button states run, and every step that reads the tank row is skipped.
    ''' </summary>
    Private Sub ComboTank_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTank.SelectedIndexChanged
        Try

            GetItemData(ComboItem.SelectedValue, False)
            GetPriceCode()
            GetTaxCode()


            ' Each button is touched only when its setting allows it; otherwise its enabled state
            ' is left as it was.
            If My.Settings.EnergyAllowTankCheck Then ButtonTankCheck.Enabled = (ComboTank.SelectedIndex >= 0)
            If My.Settings.EnergyAllowTankEdit Then ButtonTankEdit.Enabled = (ComboTank.SelectedIndex >= 0)

            If Not ComboTank.SelectedIndex = -1 Then
                GetTankInfo(ComboAccount.SelectedValue, ComboTank.SelectedValue)
                ' The tank row is found by the pair (account, tank) in that order; if Find returns
                ' Nothing, the first indexer below throws and the handler ends in the Catch.
                Dim fTank As data.tank_masterRow = Data.tank_master.Rows.Find(New Object() {ComboAccount.SelectedValue, ComboTank.SelectedValue})
                ' A null day count shows as "0", so the box is never left blank.
                If Not IsDBNull(fTank("tm_days1")) Then
                    TextPeakDays.Text = fTank("tm_days1")
                Else
                    TextPeakDays.Text = "0"
                End If
                ' The memo box is reset to blank with the normal background before each tank, so a
                ' previous tank's memo never lingers. A memo that is blank after trimming is
                ' treated as missing, and any other memo is shown in coral.
                TextTankMemo.Text = ""
                TextTankMemo.BackColor = Me.TextLastDelivery.BackColor
                If Not IsDBNull(fTank("tm_memo3")) AndAlso Not Trim(fTank("tm_memo3")) = Nothing Then
                    TextTankMemo.Text = Trim(fTank("tm_memo3"))
                    TextTankMemo.BackColor = Color.Coral
                End If
                If Not IsDBNull(fTank("tm_days2")) Then
                    TextNonPeakDays.Text = fTank("tm_days2")
                Else
                    TextNonPeakDays.Text = "0"

                End If

                ' A tank flagged "B" always selects budget (index 0) and loads contracts for the
                ' delivery account. A non-budget tank selects index 1, and contracts for the
                ' bill-to account are reloaded only when bill-to equals the delivery account.
                If My.Settings.EnergyTankforBudget Then
                    If ComboAccount.SelectedValue = ComboBillTo.SelectedValue Then
                        If fTank("tm_budg") = "B" Then
                            ' _tankIsBudget is set before the index changes because changing
                            ' SelectedIndex fires ComboTranType_SelectedIndexChanged, which exits
                            ' at once in ROA mode unless this flag is True.
                            _tankIsBudget = True
                            ComboTranType.SelectedIndex = 0 'set to budget
                            Contract_masterTableAdapter.Fill_Account(Data.contract_master, CInt(ComboAccount.SelectedValue))
                        Else
                            ComboTranType.SelectedIndex = 1 'set to cash/charge
                            Contract_masterTableAdapter.Fill_Account(Data.contract_master, CInt(ComboBillTo.SelectedValue))
                        End If

                    Else
                        If fTank("tm_budg") = "B" Then
                            _tankIsBudget = True
                            ComboTranType.SelectedIndex = 0 'set to budget
                            Contract_masterTableAdapter.Fill_Account(Data.contract_master, CInt(ComboAccount.SelectedValue))
                        Else
                            ComboTranType.SelectedIndex = 1 'set to cash/charge
                        End If

                    End If
                End If

                ' Unless CheckBill2 is checked, the bill-to combo follows the bill-to account
                ' stored for this account and tank.
                If Not Me.CheckBill2.Checked Then
                    Dim AcctNum = CInt(ComboAccount.SelectedValue)
                    Dim tankNum = CInt(ComboTank.SelectedValue)
                    ' Comparing an Integer with Nothing tests for zero, so account 0 skips the
                    ' bill-to lookup.
                    If Not AcctNum = Nothing Then
                        Dim BillAcctNum As Integer = Tank_masterTableAdapter.BillToAcctNum(AcctNum, tankNum).Value

                        ' A stored bill-to of 0 only clears the bill-to selection.
                        If Not BillAcctNum = Nothing Then
                            'set billtonum
                            ComboBillTo.SelectedIndex = -1
                            ' Clearing the filter first lets SelectedValue search the full account
                            ' list.
                            Account_masterBindingSource1.Filter = Nothing
                            Me.HasBillTo = False

                            _billToSet = False
                            Try
                                ' Errors from setting the value are ignored; the check below
                                ' covers a value that did not match any row.
                                ComboBillTo.SelectedValue = BillAcctNum
                            Catch ex As Exception

                            End Try
                            ' When the bill-to differs from the delivery account and was not
                            ' found, the list is filtered to that one account and its only row
                            ' selected. For example, bill-to 4521 gives the filter " am_account =
                            ' 4521" and index 0.
                            If Not BillAcctNum = AcctNum Then
                                If ComboBillTo.SelectedValue = Nothing Then
                                    Account_masterBindingSource1.Filter = " am_account = " & BillAcctNum
                                    ComboBillTo.SelectedIndex = 0
                                End If
                            End If
                        Else
                            ComboBillTo.SelectedIndex = -1
                        End If
                    End If
                End If
                ' Keeps the percent-full tank combo on the same tank.
                ComboPfullTank.SelectedValue = ComboTank.SelectedValue

            End If
            ' Every existing split row is restamped with the current tank, or 0 when the tank
            ' combo is disabled (as in ROA mode), and with the delivery account.
            If Not Invoice.Tables("split_detail").Rows.Count = 0 Then
                If Not ComboTank.SelectedIndex = -1 Then
                    For Each row As DataRow In Invoice.Tables("split_detail").Rows
                        If ComboTank.Enabled And Not ComboTank.SelectedIndex = -1 Then
                            row("sd_seq") = ComboTank.SelectedValue
                        Else
                            row("sd_seq") = 0
                        End If

                        row("sd_ddcno") = ComboAccount.SelectedValue
                    Next 'row
                End If
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)

        Finally
            ' Set even when an exception was caught above.
            IsTankSelect = True
        End Try

    End Sub

    Private Sub ComboTaxCode_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTaxCode.DropDown
        ' Autocomplete is switched off while the list is open, and the list is widened to 195
        ' pixels.
        ComboTaxCode.AutoCompleteMode = AutoCompleteMode.None
        ComboTaxCode.DropDownWidth = 195
    End Sub

    Private Sub ComboTerm_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTerm.SelectedIndexChanged
        Try
            GetDueDate()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Setting ComboTranCode.SelectedValue from the budget path of
    ''' ComboTranType_SelectedIndexChanged also fires this handler.
    ''' </summary>
    Private Sub ComboTranCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTranCode.SelectedIndexChanged
        Try

            ' While _ItemAdd is True a code change leaves every field untouched.
            If _ItemAdd Then Exit Sub
            CheckNoDiscounts.Enabled = True
            CheckNoDiscounts.Checked = False


            ' Codes 1, 2 and 9 clear the line for item entry and reload item data. They differ in
            ' pay type: code 1 enables it, picks the first entry and forces transaction type index
            ' 1, while 2 and 9 disable and clear it. Any other code changes only the discount
            ' checkbox reset above.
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
                    'Tax
                    CheckNoTax.Enabled = True
                    ' This fires ComboTranType_SelectedIndexChanged, which recalculates tax,
                    ' splits, due date and price code.
                    ComboTranType.SelectedIndex = 1
                    'Pay Type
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
                    'Tax
                    CheckNoTax.Enabled = True
                    'Pay Type
                    ComboPayType.Enabled = False
                    ComboPayType.SelectedIndex = -1
                    GetItemData(ComboItem.SelectedValue, True)
                ' Code 3 sets _roaMode and locks item, quantity, price, tank, driver and
                ' percent-full. It forces no tax and no discounts, leaving only amount and pay
                ' type editable.
                Case 3
                    ComboItem.Enabled = False
                    _roaMode = True
                    CheckNoteLine.Enabled = False
                    TextQTY.Enabled = False
                    ComboUPR.Enabled = False
                    TextAMT.Enabled = True
                    TextQTY.Text = 0
                    ComboUPR.SelectedIndex = -1
                    TextAMT.Text = Nothing
                    'Pay Type
                    ComboPayType.Enabled = True
                    ComboPayType.SelectedIndex = 0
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
                    'Tax
                    CheckNoTax.Enabled = True
                    'Pay Type
                    ComboPayType.Enabled = False
                    ComboPayType.SelectedIndex = -1
                    GetItemData(ComboItem.SelectedValue, True)
            End Select

            ' Clears error marks left by the previous code's fields.
            ErrPro.Clear()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ComboTranType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTranType.SelectedIndexChanged
        ' In ROA mode nothing is recalculated unless the selected tank is a budget tank.
        If _roaMode And Not _tankIsBudget Then
            Exit Sub
        End If

        ' _lastTranType holds the previous selection, so these tests flag a move away from budget
        ' (_budgetOverride) and a move to budget (_budgetToOverride). This handler sets those
        ' flags but does not clear them.
        If _lastTranType = "B" And ComboTranType.SelectedValue <> "B" Then
            _budgetOverride = True
        End If

        If Not _lastTranType = "B" And ComboTranType.SelectedValue = "B" Then
            _budgetToOverride = True
        End If

        ' A cleared selection or _overrideTranChange skips all recalculation, and _lastTranType is
        ' then left unchanged.
        If Not ComboTranType.SelectedIndex = -1 And Not _overrideTranChange Then
            ' Budget always forces no discounts and transaction code 2, which runs the code-2
            ' branch of ComboTranCode_SelectedIndexChanged.
            CheckNoDiscounts.Checked = (ComboTranType.SelectedValue = "B")
            If ComboTranType.SelectedValue = "B" Then
                ComboTranCode.SelectedValue = 2
            Else
                ' For other types the code combo stays locked while a COD value is entered.
                If Not TextCOD.Text = vbNullString Then
                    ComboTranCode.Enabled = False
                Else
                    ComboTranCode.Enabled = True
                End If
            End If

            ' Built from the delivery account, then replaced with the bill-to account when one is
            ' selected and differs, before it is passed to TranCodes.
            a = New AccountInfo(ComboAccount.SelectedValue)

            If Not ComboBillTo.SelectedIndex = -1 Then
                If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue Then
                    a = New AccountInfo(ComboBillTo.SelectedValue)
                End If
            End If


            ' lastCustomer is not updated during a reset.
            If Not bReset Then lastCustomer = ComboAccount.SelectedValue

            GetTaxCode()

            ' Splits are reset unless split mode is checked; either way they are retotalled before
            ' the due date and prices are recomputed.
            If Not CheckSplit.Checked Then ResetSplits()
            TotalSplits()
            GetDueDate()

            GetPriceCode()

            TranCodes(a)

            ' Recorded last so the next change compares against this selection.
            _lastTranType = ComboTranType.SelectedValue
        End If
    End Sub

    Private Sub DataGridViewInvoice_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewInvoice.CellContentDoubleClick

    End Sub

    Private Sub DataGridViewInvoice_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridViewInvoice.DataError

    End Sub

    Private Sub DataGridViewSplit_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewSplit.CellValueChanged
        ' Retotals after any split cell edit, as it does after rows are removed below.
        TotalSplits()
    End Sub

    Private Sub DataGridViewSplit_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridViewSplit.RowsRemoved
        TotalSplits()
    End Sub

    Private Sub DateTimeInv_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimeInv.ValueChanged
        Try

            ' Only a change after load and outside a reset marks the date as user-changed.
            If bIsLoaded And Not bReset Then
                isDateChange = True
            End If

            ' Setting MinDate first stops the due date from falling before the invoice date; a
            ' DateTimePicker whose value is below its new MinDate is raised to it.
            DateTimeDue.MinDate = DateTimeInv.Value
            GetDueDate()

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub DiscountList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DiscountList.CellDoubleClick
        'toggle checkbox
        If e.ColumnIndex = 1 AndAlso e.RowIndex >= 0 Then
            ' A double-click in column 1 flips the checkbox in column 0 of that row; header clicks
            ' (row -1) are ignored.
            If DiscountList(0, e.RowIndex).Value = True Then DiscountList(0, e.RowIndex).Value = False _
            Else DiscountList(0, e.RowIndex).Value = True
        End If
    End Sub

    Private Sub DiscountList_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DiscountList.DataBindingComplete
        Try
            'get item description
            For Each row As DataGridViewRow In DiscountList.Rows
                ' Each time binding completes, dl_desc is filled for every row from its dl_item
                ' code.
                row.Cells("dl_desc").Value = ItemDescription(row.Cells("dl_item").Value, ItemDescriptionType.InternalOnly)
            Next
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub DiscountList_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DiscountList.DataError

    End Sub

    Private Sub EMHTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EMHTimer.Tick

        Try
            ' Each tick reads from the EMH device and appends any text received to the buffer box;
            ' any exception leads to GetEMHGallons instead of an error message.
            EMH.Read(15)
            If Not EMH.InputStreamString.Length = 0 Then TextEMHBuffer.Text += EMH.InputStreamString


            Dim dBuffer As Byte() = EMH.InputStream
        Catch ex As Exception
            GetEMHGallons()
        End Try

    End Sub

    Private Sub GPSTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GPSTimer.Tick
        Try
            ' The position goes to the text boxes, which NucommTimer reads, and to iLat and iLong.
            ColorGPSPanels(GPS.Connected, GPS.Satellites)
            TextLat.Text = GPS.Latitude
            TextLong.Text = GPS.Longitude
            iLat = GPS.Latitude
            iLong = GPS.Longitude

            ' A zero in either coordinate counts as no fix, so the title says it is still
            ' searching. Otherwise both coordinates show with six decimals, for example 41.5 as
            ' 41.500000.
            If GPS.Latitude = 0 Or GPS.Longitude = 0 Then
                Me.Text = String.Format("Delivery & Invoicing - GPS Connected | Searching for signal...")
            Else
                Me.Text = String.Format("Delivery & Invoicing - GPS Connected | Lat: {0} Long: {1}", FormatNumber(GPS.Latitude, 6), FormatNumber(GPS.Longitude, 6))
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub LCTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LCTimer.Tick
        Try
            ' While the link is down it is closed and reopened on every tick with the configured
            ' meter count.
            If Not IntL.Connected Then
                IntL.CloseConnection()
                IntL.OpenConnection(1, My.Settings.LCMeters) 'open the connection
            End If
            ' The older path reads meter 1, plus meter 2 when LCMeters is not 1, at one decimal.
            ' With EnergyNewLC an LCRedo form is created with activity "Get Gallons" and the
            ' quantity type, then shown and hidden.
            If Not My.Settings.EnergyNewLC Then
                If My.Settings.LCMeters = 1 Then
                    TextLCQty1.Text = FormatNumber(IntL.GetQuantity(1, LCQtyType), 1)
                Else
                    TextLCQty1.Text = FormatNumber(IntL.GetQuantity(1, LCQtyType), 1)
                    TextLCQty2.Text = FormatNumber(IntL.GetQuantity(2, LCQtyType), 1)
                End If
            Else
                Dim needform As New LCRedo
                With needform
                    .Activity = "Get Gallons"
                    .NorG = LCQtyType
                    .Show()
                    .Hide()
                End With
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub NucommTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NucommTimer.Tick
        ' The file is overwritten (append False), so it holds only the latest position.
        Using sw As New System.IO.StreamWriter(String.Format("{0}\{1}", My.Settings.NucommFolder, "gps_coord.txt"), False)
            Try
                Dim Lat As Double
                Dim Lon As Double
                ' Empty boxes write 0, and text that is not a number throws into the Catch. The
                ' line is longitude, latitude, then quoted time and date, for example -81.7, 41.5,
                ' "time", "date".
                If TextLat.Text = vbNullString Then
                    Lat = 0
                Else
                    Lat = TextLat.Text
                End If
                If TextLong.Text = vbNullString Then
                    Lon = 0
                Else
                    Lon = TextLong.Text
                End If
                With sw
                    .WriteLine(String.Format("{0}, {1}, ""{2}"", ""{3}""", Lon, Lat, DateTime.Now.ToLongTimeString, DateTime.Now.ToShortDateString))
                    .Close()
                End With
            Catch ex As Exception
                ShowEx(ex, False, Nothing)
            End Try
        End Using
    End Sub

    Private Sub RemoteInvoicing_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Each device shutdown has its own empty Try, so one failure does not stop the others or
        ' the settings export.
        Try

            If My.Settings.EnableGPS Then
                GPSTimer.Stop()
                GPS.Close()
            End If
        Catch

        End Try

        Try
            If My.Settings.EnableLC Then
                LCTimer.Stop()
                IntL.CloseConnection()
            End If
        Catch

        End Try

        Try
            If My.Settings.EnableMidcom Then IntM.Close()
        Catch

        End Try

        Try
            If My.Settings.EnableEMH Then EMH.Close()
        Catch

        End Try
        ' Runs outside any Try, so an exception here leaves the handler before the settings
        ' export.
        checkShift(False)

        Try
            ExportMySettings(False, False)
            ExportMySettings2()
        Catch

        End Try

    End Sub

    Private Sub xRemoteInvoicing_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+F2 shows the count status button; Ctrl+F5 sets newComms for a manual refresh.
        If e.Control Then
            If e.KeyCode = Keys.F2 Then
                ButtoneCountStatus.Visible = True
            ElseIf e.KeyCode = Keys.F5 Then
                'Manual refresh
                newComms = True
            End If
        End If
    End Sub
End Class
