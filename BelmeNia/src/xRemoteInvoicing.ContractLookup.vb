Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the item on the form to the invoice once for each row of split_detail, giving each
    ''' account its percentage of the quantity. For each account it loads that account's contracts
    ''' and may offer a contract through LookupContract. When a contract covers only part of the
    ''' quantity, it jumps back to New_Item for the remainder, so one account can produce several
    ''' lines. Discount lines, the fuel surcharge and the delivery fee are added after the item
    ''' lines. An Exit Sub or an exception part way through leaves the lines already added on the
    ''' invoice.
    ''' </summary>
    Private Sub LookupContracts()
        '---------------------------------------------------------------------------------
        ' Look for contracts associated with account for item
        '---------------------------------------------------------------------------------
        Dim foundCont As Boolean
        Dim item As String
        Dim itemDesc As String
        Dim tranCode As String
        Dim tranTyp As String
        Dim payTyp As String
        Dim contractType As String
        Dim autoGroup As String
        Dim UnitPrice As Double
        Dim amt As Double
        Dim prevamt As Double
        Dim prevUPR As Double
        Dim prevqty As Double
        Dim PPprice As Double
        Dim tax As Double
        Dim depAmt As Double
        Dim termCode As Integer
        Dim loc As Integer
        Dim bDeposit As Boolean
        Dim tankNumber As Integer
        Dim driver As Integer
        Dim percentFull As Integer
        Dim meter As Double
        Dim taxCode As String
        Dim cd As data.contract_masterRow
        Dim cCont As Integer
        Dim upr As Double
        Dim lat As Double
        Dim [long] As Double
        Dim qty As Double
        Dim taxontax As Double
        Dim dt As Date
        Dim dtd As Date
        Dim bDep As Boolean
        Dim fCont As Boolean
        Dim baseTaxCode As String
        Dim noTax As Boolean
        Dim origItem As String
        Dim loop_index As Integer = 0
        Dim trow As data.item_masterRow
        Dim otherTaxCode As String
        Dim itemTaxCode As String
        Dim acctNumber As Long = 0
        Dim fPrice As String = ""
        Dim discCode As Long
        Dim blTaxCalculated As Boolean = False
        Dim bEnableDeliveryFee As Boolean = False
        Dim bNoCap As Boolean
        Dim excludeDisc As Integer
        Dim GLNo As String
        Dim ExemptCheck As String
        Dim itemflc As Integer

        ' supress dont care errors
        Try
            ' Allow Delivery Fee - Truck only
            ' must be Truck
            ' Delivery Fee Item must be found
            ' Delivery Amount
            ' Delivery Threshold
            If My.Settings.DeliveryFeeItem <> "" Then
                If IsNumeric(My.Settings.DeliveryFeeAmt) And IsNumeric(My.Settings.DeliveryFeeThreshold) Then
                    ' Item Amt > Threshold, add Delivery Fee
                    If CDbl(TextAMT.Text) > CDbl(My.Settings.DeliveryFeeThreshold) Then bEnableDeliveryFee = True
                End If ' IsNumeric(DeliveryFeeAmt)
            End If ' DeliveryFeeItem <> ""
            '
            ' Make sure prepay gets whole item sold before invoicing
            '
            ' gather all variables necessary to add item to invoice
            ' when qty is split up between accounts add whole amount first and then subtract
            ' this way if there is change the new price will apply to the total and not the
            ' price from each tank
            If ComboTranCode.SelectedValue <> 3 Then
                amt = CDbl(TextQTY.Text)
                qty = TextQTY.Text
            End If
            item = ComboItem.SelectedValue
            itemDesc = ItemDescription(item, ItemDescriptionType.InternalOnly)
            termCode = ComboTerm.SelectedValue
            loc = TextLocation.Text
            noTax = CheckNoTax.Checked

            ' check for multiple account coding - Truck

            ' preserve item for changes to item due to cap contracts, etc
            origItem = item
            If Not noTax And (Not ComboTaxCode.SelectedIndex = -1) Then
                baseTaxCode = ComboTaxCode.SelectedValue
            Else
                baseTaxCode = ""
            End If
            If Not ComboDiscounts.SelectedIndex = -1 Then
                discCode = ComboDiscounts.SelectedValue
            Else
                discCode = 0
            End If
            ' Check to see if invoicing multiple accounts
            If split_detail.Rows.Count > 1 Then
                isSplitInvoice = True
            End If

            ' This resolves the entered unit price. Text containing "-" is a price-level list
            ' entry, so the selected value is used. Otherwise a typed price that differs from the
            ' selected value takes precedence. When nothing is selected, the text is used unless
            ' it contains "-". Prices that are zero or missing leave upr at 0.
            If CDbl(ComboUPR.SelectedValue) <> 0 Then
                If Not ComboUPR.Text.Contains("-") Then
                    If ComboUPR.Text = ComboUPR.SelectedValue Then
                        upr = ComboUPR.SelectedValue
                    Else
                        upr = ComboUPR.Text
                    End If
                Else
                    upr = ComboUPR.SelectedValue
                End If
            End If
            If IsNothing(ComboUPR.SelectedValue) Then
                If Not ComboUPR.Text.Contains("-") Then upr = ComboUPR.Text
            End If
            '
            ' go back for each account to add item
            For Each dr As DataRow In Invoice.Tables("split_detail").Rows
                UnitPrice = upr
                CheckNoTax.Checked = noTax
                Dim splitAcct As Long = ComboAccount.SelectedValue
                If dr("sd_account") <> "" Then splitAcct = dr("sd_account")
                _splitLoop = True
                a = New AccountInfo(splitAcct)
                '
                ' Handle code/pay/tran type switches if 2nd customer
                ' SAME MESSAGE IS IN THE MAIN FORM - DO NOT MAKE CHANGES WITHOUT CHANGING ADDITEM CODE
                ' IN MAIN FORM ALSO
                '
                If acctNumber <> 0 Then
                    Dim splitCust As New SplitCustomer
                    With splitCust
                        .CustomerNumber = splitAcct
                        If .ShowDialog() = DialogResult.OK Then
                            tranCode = .TranCode
                            payTyp = .PayType
                            tranTyp = .TranType
                            termCode = .TermCode
                        End If
                    End With
                End If
                Data.account_exempt.Rows.Clear()
                Account_exemptTableAdapter.Fill_Account(Data.account_exempt, splitAcct)
                Data.contract_master.Rows.Clear()
                ' A single-account invoice takes its contracts from the bill-to account when one
                ' is set and differs from the account. A split invoice takes them from each split
                ' account. The table is cleared first so contracts from the previous account do
                ' not remain.
                If split_detail.Rows.Count = 1 Then
                    If Not ComboBillTo.SelectedIndex = -1 Then
                        If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue Then
                            Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboBillTo.SelectedValue)
                        Else
                            Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboAccount.SelectedValue)
                        End If
                    Else
                        Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboAccount.SelectedValue)
                    End If
                Else
                    Contract_masterTableAdapter.Fill_Account(Data.contract_master, splitAcct)
                End If
                Contract_masterBindingSource.Sort = "cm_item, cm_created"
                If upr = 0 And My.Settings.EnergyPromptZeroPrice And ComboTranCode.SelectedValue <> 3 Then
                    If MessageBox.Show("You are attempting to add an item without a unit price." & vbCrLf & "Are you sure you want to do this?", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
                End If
                If ComboItem.SelectedIndex < 0 Then
                    ErrPro.SetError(ComboItem, "A valid item is required.")
                    InvalidInput()
                    Exit Sub
                End If
                ErrPro.SetError(ComboItem, Nothing)
                ' From here on each Fill adds to the contract table instead of replacing it. This
                ' lets the contract customers and the bill-to contracts below be offered together
                ' with the account's own contracts.
                Contract_masterTableAdapter.ClearBeforeFill = False

                'check to see if customer has billto set - 3621
                Dim multicust As New BelmeNia.dataTableAdapters.multiple_customerTableAdapter
                Dim dtmult As New data.multiple_customerDataTable
                multicust.Fill_ContractCustomers_InvoiceCustomer(dtmult, splitAcct)
                If dtmult.Rows.Count Then
                    For Each mult As data.multiple_customerRow In dtmult.Rows
                        Contract_masterTableAdapter.Fill_Account(Data.contract_master, mult.mc_contractCust)
                    Next
                End If

                trow = Data.item_master.Rows.Find(ComboItem.SelectedValue)
                If trow Is Nothing Then
                    MessageBox.Show("Invalid item; please try again.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                ' The energy quantity is taken before the percentage split below, so on the first
                ' account it is the full entered quantity.
                If Not trow.Isim_energyNull Then
                    If trow.im_energy = 1 Then
                        meter = qty
                    Else
                        meter = 0
                    End If
                Else
                    meter = 0
                End If

                ' Tank, driver, percent-full and position are read only for the first account.
                ' Later accounts keep those values, but billthru is set to zero so only the first
                ' account bills through.
                If loop_index = 0 Then
                    ' Tank installed
                    If ComboTank.Enabled Then
                        tankNumber = ComboTank.SelectedValue
                        driver = TextDriver.Text
                        percentFull = TextPercentFull.Text
                        lat = iLat
                        [long] = iLong
                        If Not My.Settings.EnergyAllowBillToOnFly Then
                            Dim val As Long
                            ' With bill-to on the fly turned off, the bill-thru account comes from
                            ' the tank setup. A zero result leaves billthru as it was.
                            val = Tank_masterTableAdapter.BillThru(ComboAccount.SelectedValue, tankNumber).Value
                            If val <> 0 Then billthru = val
                        Else
                            billthru = ComboBillTo.SelectedValue
                        End If
                    Else
                        tankNumber = 0
                        driver = TextDriver.Text
                        percentFull = 0
                        lat = 0
                        [long] = 0
                    End If
                    ' Tank not installed or not bill thru set up
                Else
                    billthru = 0
                End If
                '
                ' if non-prepay and more than 1 account with 50/50 then foreach acct amt is 
                ' qty * 50%
                '
                If acctNumber <> splitAcct Then
                    ' This is the account's share of the whole entered quantity. amt is read once
                    ' before the loop, so each share comes from the full amount and not from an
                    ' earlier share. For example, 500 units split 60/40 gives 300 and then 200.
                    ' The Else branch is taken only when the same account follows itself, and it
                    ' scales the current qty instead.
                    qty = amt * (dr("sd_percent") / 100)
                    prevqty = qty
                Else
                    qty = qty * (dr("sd_percent") / 100)
                    prevqty = qty
                End If
                ' The invoice and due dates are turned into date-only values by going through the
                ' short date string.
                dtd = CDate(DateTimeInv.Value.ToShortDateString)
                dt = CDate(DateTimeDue.Value.ToShortDateString)
                bDep = CheckDeposit.Checked
                GLNo = ""
                ExemptCheck = ExemptionCodes()
                '
                ' end QTY logic
                '
New_Item:
                '
                ' Items that are posted in bulk from external sources and items
                ' that are serviced directly into the tank are put into Pre pay contracts automatically
                '
                ' default to no contract found
                foundCont = False
                ' Both flags are reset each time control returns to New_Item for remaining
                ' quantity, so one contract's outcome does not carry into the next.
                fCont = False
                '

                ' Too many adds to invoice - put up own form for item selection
                ' and only do one row at a time so these items go to contracts AFTER
                'the main data has been posted to the database
                '
                ' add the first item
                '
                ' Used to add more than one item
                If acctNumber = 0 Then
                    ' The header codes are read only for the first account. A prepay contract
                    ' below changes tranCode, tranTyp and payTyp, and those values stay in force
                    ' for later accounts unless the split dialog returns OK.
                    tranTyp = ComboTranType.SelectedValue
                    tranCode = ComboTranCode.SelectedValue
                    payTyp = ""
                    ' TFS 3572 - process pay type switch
                    If ComboPayType.Enabled Then
                        payTyp = ComboPayType.SelectedValue
                    End If
                    If IsDBNull(payTyp) Then
                        payTyp = ""
                    End If
                End If
                ' don't add credits to cap contracts
                If CDbl(tranCode) = 3 Then addSurcharge = False
                If CheckNoDiscounts.Checked Or isConsumptive Then
                    excludeDisc = 0
                Else
                    If ComboDiscounts.Text <> Nothing Then
                        excludeDisc = ComboDiscounts.Text
                    End If
                End If
                '
                ' If item sold does not fall under the terms of a contract, usually 
                ' because of location set in the contract, then process item as a
                ' normal invoice item
                If isConsumptive Then GoTo no_contract_for_item
                ' A contract counts as matching if any one of these tests passes. The tests are:
                ' the same item with a quantity or amount balance; the item's FLC inside the
                ' contract's FLC range; the location inside the location range; or any range bound
                ' of zero, which means the range is open. The first match stops the search.
                ' itemflc is not reset for each contract, so a contract whose item is not found
                ' keeps the previous contract's FLC.
                If Data.contract_master.Rows.Count Then
                    ' Don't find contracts without balances
                    For Each cd In Data.contract_master
                        If cd.cm_item = ComboItem.SelectedValue And (cd.cm_balance <> 0 Or cd.cm_amtbalance <> 0) Then foundCont = True
                        ' Extended Item/Location Check
                        ' if new item has a different FLC the old item we are supposed to find another to replace it if possible
                        Dim itemtable As New BelmeNia.dataTableAdapters.item_masterTableAdapter
                        ' check that item flc in range
                        If itemtable.ItemExists(cd.cm_item) = 1 Then itemflc = itemtable.ItemFLC(cd.cm_item).Value
                        If itemflc <> 0 Then
                            If itemflc >= cd.cm_bflc And itemflc <= cd.cm_eflc Then foundCont = True
                        End If
                        ' item in range, step into the logic
                        If loc >= cd.cm_bloc And loc <= cd.cm_eloc Then foundCont = True
                        ' A zero in any FLC or location bound makes every contract pass this test.
                        If cd.cm_eflc = 0 Or cd.cm_bflc = 0 Or cd.cm_eloc = 0 Or cd.cm_bloc = 0 Then foundCont = True
                        If foundCont Then Exit For
                    Next
                    ' Check for null first column - Item Nbr
                    If Data.contract_master.Rows.Count <> 0 And My.Settings.EnforceContractItem = False Then foundCont = True
                    ' When no contract applies, the deposit flag is dropped and the item is posted
                    ' as a plain sale.
                    If Not foundCont Then
                        bDep = False
                        GoTo no_contract_for_item
                    End If
                    ' prompt to use contract or other item
                    ' NOTE use of oldCheckCount to get the exact item, loc and flc of the tank
                    ' the way it is in the database otherwise, the test may not find it
                    Using dLookup As New LookupContract

                    ' Keep track of the contracts being used
                    Call CreateUsedContracts()

                    Dim usedRow As DataRow
                    With dLookup
                        '  New stuff - 3567
                        .ItemNumber = item
                        ' used_contracts goes to the dialog and is read back after OK, so
                        ' contracts drawn on earlier passes and for earlier accounts stay known
                        ' while the lines are built.
                        .TankContract = tankContract
                        .ItemLocation = TextLocation.Text
                        .UsedContracts = used_contracts
                        ' acctnum might not be the account we want - 3568
                        ' need original acct number used to call this method
                        ' if billto set up default to showing bill to
                        ' cedit contracts are keyed on bill to account
                        ' debit is on the account itself
                        Select Case My.Settings.EnergyEnableBillThru
                            ' With bill-thru disabled, the first account can draw on the bill-to
                            ' account's contracts when bill-to on the fly is allowed. Those
                            ' contracts are added to the table that is already loaded. Later
                            ' accounts always use their own account.
                            Case False
                                If loop_index = 0 Then
                                    If My.Settings.EnergyAllowBillToOnFly Then
                                        If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue And ComboBillTo.SelectedValue <> Nothing Then
                                            .AcctNumber = ComboBillTo.SelectedValue
                                            .AcctName = ComboBillTo.Text
                                            Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboBillTo.SelectedValue)
                                        Else
                                            .AcctNumber = splitAcct
                                            .AcctName = Account_masterTableAdapter.LookupName(splitAcct)
                                        End If
                                    Else
                                        .AcctNumber = splitAcct
                                        .AcctName = Account_masterTableAdapter.LookupName(splitAcct)
                                    End If
                                Else
                                    .AcctNumber = splitAcct
                                    .AcctName = Account_masterTableAdapter.LookupName(splitAcct)
                                End If
                            ' With bill-thru enabled, a company row that bills through the chosen
                            ' bill-to sends the dialog to the ship-to account's contracts.
                            ' Otherwise the bill-to is used only when bill-to on the fly is
                            ' allowed and the bill-to differs.
                            Case True
                                'No contracts found for bill to account check for them under ship to
                                Dim bContractsOnShipToAcct As Boolean = False
                                For Each dr1 As data.company_infoRow In dtCI
                                    If dr1.ci_billthru = ComboBillTo.SelectedValue Then
                                        bContractsOnShipToAcct = True
                                        Exit For
                                    End If
                                Next
                                If bContractsOnShipToAcct Then
                                    .AcctNumber = ComboAccount.SelectedValue
                                    .AcctName = ComboAccount.Text
                                    Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboAccount.SelectedValue)
                                    Contract_masterBindingSource.Sort = "cm_item, cm_created"
                                Else
                                    'Debit contract on bill to account
                                    If My.Settings.EnergyAllowBillToOnFly Then
                                        If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue And ComboBillTo.SelectedValue <> Nothing Then
                                            .AcctNumber = ComboBillTo.SelectedValue
                                            .AcctName = ComboBillTo.Text
                                            Contract_masterTableAdapter.Fill_Account(Data.contract_master, ComboBillTo.SelectedValue)
                                            Contract_masterBindingSource.Sort = "cm_item, cm_created"
                                        Else
                                            .AcctNumber = ComboAccount.SelectedValue
                                            .AcctName = ComboAccount.Text
                                        End If
                                    Else
                                        .AcctNumber = ComboAccount.SelectedValue
                                        .AcctName = ComboAccount.Text
                                    End If
                                End If
                        End Select
                        ' The item is taken again from the combo after the account choice. The
                        ' original item is used when the combo has no selection.
                        .ItemNumber = ComboItem.SelectedValue
                        If Not IsNothing(origItem) And ComboItem.SelectedIndex = -1 Then .ItemNumber = origItem
                        .InvoiceDate = DateTimeInv.Value
                        .Contracts = Data.contract_master
                        .Quantity = qty
                        ' Calculate UPR based on prior splits
                        ' 3654 - if price edited by clerk, no need to recalc
                        If split_detail.Rows.Count > 1 Then
                            UnitPrice = upr
                        Else
                            UnitPrice = upr
                        End If
                        ' set price level locks to prevent prepay from changing - 3715
                        If My.Settings.AllowPriceLevelChanges Then
                            fPrice = findPriceLevel()
                        Else
                            fPrice = ""
                        End If

                        ' Strip upr of price level with minus in upr midway
                        ' truck version
                        ' sale price posting only happens when my.settings.EnergyStockChangeOK is false
                        If ComboUPR.Text.Contains("-") And Not My.Settings.AllowPriceLevelChanges Then
                            Dim iIndex As Integer
                            Dim strUPR As String

                            iIndex = ComboUPR.Text.IndexOf(" ")
                            If iIndex <> -1 Then
                                strUPR = ComboUPR.Text.Substring(0, iIndex)
                                If strUPR <> UnitPrice Then UnitPrice = strUPR
                            End If
                        End If
                        ' Checked to determine whether UPR was override flag set on item - don't change Prepay
                        If PPprice <> 0 Then UnitPrice = PPprice
                        .Price = UnitPrice
                        ' The dialog is offered the amount for this share. For example, 200 units
                        ' at 3.10 gives 620.00.
                        .Amount = qty * UnitPrice
                        .ShowPrepays = True
                        .DepositRefund = CheckDeposit.Checked
                        .ShowDialog()
                        If .DialogResult = DialogResult.OK Then

                            used_contracts = .UsedContracts

                            usedRow = used_contracts.Rows.Find(New Object() {.ContractNumber, .AcctNumber})
                            ' Logic obsolete if allowing users to change contract being used
                            bDep = .DepositRefund
                            ' value in moneydowncontract is set before switching items
                            bMoneyDown = .MoneyDownContract
                            ' The money-down values are kept on the form for later use, and the
                            ' term is kept only when MoneyDownNoTerm is off.
                            If bMoneyDown Then
                                sItem = .ItemNumber
                                If My.Settings.MoneyDownNoTerm = False Then iTerm = .TermCode
                                dUPR = .Price
                                depUPR = .DepPrice
                                depUPR2 = .DepPrice
                            End If

                            Dim itemtosearch As String
                            itemtosearch = item
                            ' With item replacement allowed, the invoice line takes the contract's
                            ' item, and the base tax code is selected again after the item change.
                            ' Otherwise fCont marks a contract whose item differs from the sold
                            ' item, unless forceContractPrice is set. fCont makes the invoice
                            ' price apply instead of the contract price.
                            If My.Settings.EnergyNoItemReplace = False Then
                                item = .ItemNumber
                                itemDesc = ItemDescription(item, ItemDescriptionType.InternalOnly)
                                ComboItem.SelectedValue = item
                                If Not IsNothing(baseTaxCode) And Not noTax Then
                                    ComboTaxCode.SelectedValue = baseTaxCode
                                    CheckNoTax.Checked = noTax
                                End If
                            Else
                                If My.Settings.forceContractPrice = False Then
                                    fCont = item <> .ItemNumber
                                Else
                                    fCont = False
                                End If
                            End If
                            ' The contract's description is kept only when the item did not
                            ' change. The itemDescOnContracts setting always takes the description
                            ' from the item file.
                            If itemtosearch = .ItemNumber Then itemDesc = .ItemDesc
                            ' force item description to be from item file instead of contract file
                            If My.Settings.itemDescOnContracts Then
                                itemDesc = ItemDescription(item, ItemDescriptionType.InternalOnly)
                            End If

                            Dim cAcct As Boolean = False

                            ' This searches for the chosen contract's first sequence row, first
                            ' under the bill-to account (only when bill-thru is off and the
                            ' bill-to differs) and then under the split account. If that fails,
                            ' the search uses the account the dialog returned. _contractAcct is
                            ' overwritten with the dialog's account right after the search.
                            If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue And ComboBillTo.SelectedValue <> Nothing And Not My.Settings.EnergyEnableBillThru Then
                                _contractAcct = ComboBillTo.SelectedValue
                            Else
                                _contractAcct = splitAcct
                            End If
                            ' don't just default to the first set of contracts put in
                            ' the customer selected
                            For Each cd In Data.contract_master.Rows
                                If cd.cm_account = _contractAcct And cd.cm_contract = .ContractNumber And cd.cm_seq = 1 Then
                                    cAcct = True
                                    Exit For
                                End If
                            Next
                            ' necessary to disable the auto-population of UPR below if this flag is false
                            If Not cAcct Then
                                ' set the contract to look at the account associated with contract number
                                _contractAcct = .SelectedAccount
                                For Each cd In Data.contract_master.Rows
                                    If cd.cm_account = _contractAcct And cd.cm_contract = .ContractNumber And cd.cm_seq = 1 Then
                                        cAcct = True
                                        Exit For
                                    End If
                                Next
                            End If
                            ' If nothing matched, For Each leaves cd on the last row it visited.
                            ' Clearing it keeps that row from being taken as the chosen contract.
                            ' The pricing and deposit branches below read fields of cd, so they
                            ' depend on a matching row being found here.
                            If Not cAcct Then cd = Nothing
                            ' Do not change contracts to that of the bill to - set contract to look at the account associated with contract number
                            _contractAcct = .SelectedAccount
                            contractType = .ContractType
                            ' Any contract type other than "Booked" is handled as a prepay.
                            Select Case contractType
                                Case "Booked"
                                    autoGroup = "BK"
                                Case Else
                                    autoGroup = "PP"
                                    _foundPPContract = True
                            End Select
                            cCont = .ContractNumber
                            bNoCap = .CapContract
                            Select Case autoGroup
                                Case "PP"
                                    ' A prepay line is always posted with tran code 9, tran type
                                    ' R, term 1 and no pay type. The header combos are changed
                                    ' too, so later lines and accounts start from these values.
                                    isPrepay = True
                                    ' need to change the tran code of the item to a "9" if it hits a prepay 
                                    ' or book bill contract
                                    tranCode = 9
                                    payTyp = ""
                                    tranTyp = "R"
                                    ComboTranType.SelectedValue = "R"
                                    ComboTerm.SelectedValue = 1
                                    If Not My.Settings.AllowPPDisc Then excludeDisc = 0
                                Case "BK"
                                    tranCode = ComboTranCode.SelectedValue
                                    If Not My.Settings.AllowBKDisc Then excludeDisc = 0
                                    ' A deposit refund line is added only for the interface type
                                    ' tested here, and only when a deposit item is set. The
                                    ' deposit price and the price level come from the contract
                                    ' row.
                                    If My.Settings.InterfaceType = "Agris 9" And My.Settings.DepositItem <> Nothing Then
                                        bDeposit = True
                                        depAmt = cd.cm_deposit
                                        ' set price level locks to prevent prepay from changing - 3715
                                        fPrice = cd.cm_plevel
                                    End If
                            End Select

                            ' For this interface type, the price offered to the dialog stands. A
                            ' cap contract switches to the invoice price only when that price is
                            ' lower than the contract price.
                            If My.Settings.InterfaceType = "Agris 9" Then
                                ' Book Billing
                                If .CapContract And upr < cd.cm_upr Then UnitPrice = upr
                            Else
                                ' When the contract item differs and the sale is not money down,
                                ' the invoice price is used. That is upr if nonzero, then the text
                                ' before the first space of a price-level entry, then numeric
                                ' text, and finally the dialog's price.
                                If fCont And Not bMoneyDown Then
                                    If upr = 0 Then
                                        ' Enter delivery ticket - account has both cost lev A and B pricing
                                        ' different numbers for each - we strip the number midway in the string and
                                        ' use that as the price
                                        If ComboUPR.Text.Contains("-") Then
                                            Dim iIndex As Integer
                                            Dim strUPR As String

                                            ' truck version
                                            iIndex = ComboUPR.Text.IndexOf(" ")
                                            If iIndex <> -1 Then
                                                strUPR = ComboUPR.Text.Substring(0, iIndex)
                                                UnitPrice = strUPR
                                            End If
                                        ElseIf IsNumeric(ComboUPR.Text) Then
                                            UnitPrice = ComboUPR.Text
                                        Else
                                            UnitPrice = .Price
                                        End If
                                    Else
                                        UnitPrice = upr
                                    End If
                                Else
                                    ' Otherwise the contract price applies: the dialog's price, or
                                    ' the contract row's price when the dialog returned zero. The
                                    ' price level comes from the contract.
                                    If .Price <> 0 Then
                                        UnitPrice = .Price
                                        If Not cd.Iscm_plevelNull Then
                                            fPrice = cd.cm_plevel
                                        End If
                                    Else
                                        UnitPrice = cd.cm_upr
                                        fPrice = cd.cm_plevel
                                    End If
                                    ' next if is for AgAccount implementation of book billing
                                    If autoGroup = "BK" And My.Settings.EnergyCapContracts Then
                                        If cd.cm_upr > upr Then
                                            If split_detail.Rows.Count > 1 Then
                                                UnitPrice = upr
                                            Else
                                                UnitPrice = upr
                                            End If
                                        Else
                                            UnitPrice = cd.cm_upr
                                            fPrice = cd.cm_plevel
                                        End If
                                    End If
                                    ' Energy Cap Contracts
                                    ' Cap contracts is an option to cap any contract so if the unit price
                                    ' of the booked item is higher than the contract item then set the
                                    ' unit price to the manual price instantiated by driver
                                    If bNoCap And cd.cm_upr > upr Then
                                        If split_detail.Rows.Count > 1 Then
                                            UnitPrice = upr
                                        Else
                                            If IsNumeric(upr) Then
                                                UnitPrice = upr
                                            Else
                                                UnitPrice = .Price
                                            End If
                                        End If
                                    End If
                                End If

                                ' A zero price falls back to the invoice price. fCont is set so
                                ' the quantity below is worked from the contract's dollars.
                                If UnitPrice = 0 Then
                                    If split_detail.Rows.Count > 1 Then
                                        UnitPrice = upr
                                    Else
                                        If IsNumeric(upr) Then
                                            UnitPrice = upr
                                        Else
                                            UnitPrice = .Price
                                        End If
                                    End If
                                    fCont = True
                                End If
                            End If
                        Else
                            ' if the user cancels don't post the item as they may intend to use
                            ' the contract fully later
                            ' turn off the deposit on switch
                            bDep = False
                            GoTo no_contract_for_item
                        End If
                        ' Unless TaxOpenPriced is set, a zero-priced line is marked no-tax. That
                        ' setting then applies to the rest of the lines.
                        If Not My.Settings.TaxOpenPriced Then
                            If UnitPrice = 0 Then
                                CheckNoTax.Checked = True
                            End If
                        End If

                        ' check to make sure that no more is being withdrawn than there is allowed
                        ' in the contract

                        'if qty greater than balance
                        If .MultiLine Then
                            UnitPrice = .Price
                        End If
                        prevamt = qty * UnitPrice
                        ' This stops the line from drawing more than the contract allows. If the
                        ' quantity or the amount is over what the dialog reports as available,
                        ' only the covered part is posted here. The rest goes back through
                        ' New_Item.
                        If qty > .Quantity Or prevamt > .Amount Then
                            ' tfs 2306/3918 - use balance first
                            ' tfs 2306 required to allow this to work the right way
                            If cd.cm_balance <> 0 Then
                                qty = cd.cm_balance
                            End If

                            'if change required change the total amt and set the item qty and price
                            prevamt = qty * UnitPrice
                            If fCont Then
                                'this is cash sale when unit price is overridden
                                'set cash sale amount from contract and set the qty so that the amount is the remaining dollar value of the contract...ex..if 100 gals @ $3 is on the contract and the unit price is changed to $5  the amount we want back is $300 so qty=300/5=60 gallons 
                                ' in this case we want the qty to be the AmtCash amount * price/upr
                                prevamt = .Amount
                                qty = .Amount / UnitPrice
                            Else
                                'otherwise AmtCash would be based on applied fields this deals with applying by dollar values and getting the right amt back if changed unit price.
                                If .AppliedQTY = 0 Then
                                    ' Change in UPR required!  Qty * UPR is the change dollar - amount used in ticket (applies to invoice date)
                                    ' note that the amt entered by user on a dollar value contract IS the change dollars in this scenario
                                    prevamt = FormatNumber(.AppliedAMT, 2)
                                    qty = FormatNumber(.AppliedAMT / UnitPrice, 5)
                                Else
                                    ' straight contract - no UPR change with possible change in invoice date
                                    ' qty to post is amount amount
                                    prevamt = FormatNumber(.AppliedQTY * UnitPrice, 2)
                                    qty = .AppliedQTY
                                End If
                            End If
                            ' TFS 3431 - added code for deposit refund
                            ' only apply tax when depositrefund checkbox is clear and the contract is not prepay
                            ' NOTE: For non-EFT settings taxes should apply to deposit refund because the tax was
                            'added to the original debit and if the debit isn't taxed the taxoff will offset 
                            'the tax paid on invoice - so taxes paid normally apply for non-EFT settings
                            'in the event a contract was written for a product and tax code when there is no tax
                            'the taxcode will need to be entered at the header level (setting it to Ignore Header Tax)
                            If Not blTaxCalculated Then
                                If CheckNoTax.Checked = True Then
                                    taxCode = ""
                                    otherTaxCode = ""
                                    tax = 0
                                    taxontax = 0
                                Else
                                    taxCode = ComboTaxCode.SelectedValue

                                    Dim tx As New oldTax(taxCode, qty, prevamt, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                                    tax = tx.TaxAmount
                                    otherTaxCode = tx.TaxOnTaxItem
                                    taxontax = tx.TaxOnTaxAmount
                                    ttamt += tx.TaxOnTaxAmount
                                    ttqty += tx.TaxOnTaxQty
                                    taxontax_data = tx.TaxOnTaxTable
                                End If
                            Else
                                If Not blTaxCalculated Then taxCode = ComboTaxCode.SelectedValue

                                Dim tx As New oldTax(taxCode, qty, prevamt, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                                tax = tx.TaxAmount
                                otherTaxCode = tx.TaxOnTaxItem
                                taxontax = tx.TaxOnTaxAmount
                                ttamt += tx.TaxOnTaxAmount
                                ttqty += tx.TaxOnTaxQty
                                taxontax_data = tx.TaxOnTaxTable

                            End If

                            AddItem(item, itemDesc, qty, UnitPrice, prevamt, cCont, autoGroup, taxCode, "", tax, tranCode, tranTyp, payTyp, _
                                    dtd, dt, termCode, loc, tankNumber, driver, percentFull, excludeDisc, bDep, lat, [long], meter, GLNo, ExemptCheck, otherTaxCode, taxontax, splitAcct, fPrice)
                            itemTaxCode = taxCode

                            ' The refund line has a negative quantity at the deposit price. For
                            ' example, 200 units at 0.10 gives -20.00. The flag is cleared so a
                            ' later pass adds it only if a contract sets it again.
                            If bDeposit = True Then
                                AddItem(My.Settings.DepositItem, "Deposit Refund", qty * -1, depAmt, FormatNumber(qty * -1 * depAmt, 2), 0, "", "", "", 0, tranCode, tranTyp, payTyp, _
                                        dtd, dt, termCode, loc, 0, 0, 0, excludeDisc, bDep, 0, 0, meter, "", ExemptCheck, "", 0, splitAcct, fPrice)
                                bDeposit = False
                            End If
                            '
                            ' if book bill is the contract type break down the item's discounts to the bill
                            '
                            If autoGroup = "BK" And My.Settings.AllowBKDisc Then
                                For Each rowx As DataGridViewRow In DiscountList.Rows
                                    If rowx.Cells("dl_checked").Value = True Then
                                        GLNo = ""
                                        If My.Settings.DiscountXover Then
                                            GLNo = GLNumber(item)
                                        End If
                                        If CheckNoTax.Checked = True Then
                                            taxCode = ""
                                            otherTaxCode = ""
                                            tax = 0
                                            taxontax = 0
                                        Else
                                            taxCode = ComboTaxCode.SelectedValue
                                            If rowx.Cells("dl_rate").Value <> 0 Then
                                                'discs have to apply to the amount in invoice line item becuase   
                                                '100 sold at 5.00 tax exempt setup as cap contract, passed upr from invoice becuse it was larger
                                                'upr from contract...promo disc is .10 per gal but real unit price on invoice was 4.5
                                                'since disc amt/gals*qty could be larger than amt sold on ticket this will provide a discount amount that applies to the invoice item and not the contract item
                                                Dim tx As New oldTax(taxCode, 0, qty * rowx.Cells("dl_rate").Value * -1, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                                                tax = tx.TaxAmount
                                                otherTaxCode = tx.TaxOnTaxItem
                                                taxontax = tx.TaxOnTaxAmount
                                                ttamt += tx.TaxOnTaxAmount
                                                ttqty += tx.TaxOnTaxQty
                                                taxontax_data = tx.TaxOnTaxTable
                                            End If
                                            If rowx.Cells("dl_percent").Value <> 0 And rowx.Cells("dl_rate").Value = 0 Then
                                                'discs have to apply to the amount in invoice line item becuase   
                                                '100 sold at 5.00 tax exempt setup as cap contract, passed upr from invoice becuse it was larger
                                                'upr from contract...promo disc is .10 per gal but real unit price on invoice was 4.5
                                                'since disc amt/gals*qty could be larger than amt sold on ticket this will provide a discount amount that applies to the invoice item and not the contract item
                                                Dim tx As New oldTax(taxCode, 0, prevamt * (rowx.Cells("dl_percent").Value / 100) * -1, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                                                tax = tx.TaxAmount
                                                otherTaxCode = tx.TaxOnTaxItem
                                                taxontax = tx.TaxOnTaxAmount
                                                ttamt += tx.TaxOnTaxAmount
                                                ttqty += tx.TaxOnTaxQty
                                                taxontax_data = tx.TaxOnTaxTable
                                            End If
                                        End If

                                        ' With DiscountsInvokingItemTax set, discount lines carry
                                        ' the tax figured above. Otherwise they are posted with no
                                        ' tax code and no tax.
                                        If My.Settings.DiscountsInvokingItemTax Then
                                            ' tfs 3958
                                            If rowx.Cells("dl_rate").Value <> 0 Then
                                                AddItem(rowx.Cells("dl_item").Value, rowx.Cells("dl_desc").Value, 0, 0, FormatNumber(qty * rowx.Cells("dl_rate").Value * -1, 2), _
                                                0, "", taxCode, "", tax, tranCode, tranTyp, payTyp, dtd, dt, termCode, loc, 0, _
                                                driver, 0, 0, False, 0, 0, 0, GLNo, ExemptCheck, otherTaxCode, taxontax, splitAcct, "")
                                            End If
                                            If rowx.Cells("dl_percent").Value <> 0 Then
                                                If rowx.Cells("dl_rate").Value <> 0 And CheckNoTax.Checked = False Then
                                                    Dim tx As New oldTax(taxCode, 0, prevamt * (rowx.Cells("dl_percent").Value / 100) * -1, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                                                    tax = tx.TaxAmount
                                                    otherTaxCode = tx.TaxOnTaxItem
                                                    taxontax = tx.TaxOnTaxAmount
                                                    ttamt += tx.TaxOnTaxAmount
                                                    ttqty += tx.TaxOnTaxQty
                                                    taxontax_data = tx.TaxOnTaxTable
                                                End If
                                                AddItem(rowx.Cells("dl_item").Value, rowx.Cells("dl_desc").Value, 0, 0, FormatNumber(prevamt * (rowx.Cells("dl_percent").Value / 100) * -1, 2), _
                                                        0, "", taxCode, "", tax, tranCode, tranTyp, payTyp, dtd, dt, termCode, loc, 0, _
                                                        driver, 0, 0, False, 0, 0, 0, GLNo, ExemptCheck, otherTaxCode, taxontax, splitAcct, "")
                                            End If
                                        Else
                                            taxCode = ""
                                            otherTaxCode = ""
                                            tax = 0
                                            taxontax = 0
                                            If rowx.Cells("dl_rate").Value <> 0 Then
                                                AddItem(rowx.Cells("dl_item").Value, rowx.Cells("dl_desc").Value, 0, 0, FormatNumber(qty * rowx.Cells("dl_rate").Value * -1, 2), _
                                                0, "", taxCode, "", tax, tranCode, tranTyp, payTyp, dtd, dt, termCode, loc, 0, _
                                                driver, 0, 0, False, 0, 0, 0, GLNo, ExemptCheck, otherTaxCode, taxontax, splitAcct, "")
                                            End If
                                            If rowx.Cells("dl_percent").Value <> 0 Then
                                                AddItem(rowx.Cells("dl_item").Value, rowx.Cells("dl_desc").Value, 0, 0, FormatNumber(prevamt * (rowx.Cells("dl_percent").Value / 100) * -1, 2), _
                                                0, "", taxCode, "", tax, tranCode, tranTyp, payTyp, dtd, dt, termCode, loc, 0, _
                                                driver, 0, 0, False, 0, 0, 0, GLNo, ExemptCheck, otherTaxCode, taxontax, splitAcct, "")
                                            End If
                                        End If
                                    End If
                                Next
                            End If

                            '
                            ' break out logic for finding next contract
                            '
                            ' if dollar amounts do not match up
                            If fCont Then
                                ' TFS 3576 - only add the balance of the contract mix item/acct to the line item and then refigure the price
                                'check to see if this item here probabaly needs to be checked before this day has started
                                If TextQTY.Text = "" Then
                                    qty = prevqty - .AppliedAMT / UnitPrice
                                Else
                                    qty = CDbl(TextQTY.Text) - .AppliedAMT / UnitPrice
                                End If
                                ' if !fCont
                            Else
                                If .AppliedQTY = 0 Then
                                    ' amount applied to second or more invoice for change of qty/price
                                    qty = FormatNumber(prevqty - .AppliedAMT / UnitPrice, 5)
                                    TextQTY.Text = qty
                                Else
                                    ' qty applied to second or more invoice for change of qty/price
                                    TextQTY.Text = FormatNumber(prevqty - .AppliedQTY, 5)
                                    qty = FormatNumber(prevqty - .AppliedQTY, 5)
                                End If
                            End If
                            ' reset qty so other prepay?bookbills can be debited
                            prevqty = qty
                            '
                            ' while loop determines if the item is common to more than one contract
                            ' if so, it looks for other sources of debit.
                            ' NOTE: The bal value here represents the qty balance
                            ' as the amt is handled after the values get put into the invoice
                            '
                            If qty > 0 Then PPprice = UnitPrice
                            ' This is the loop for drawing on several contracts. When quantity is
                            ' left after a contract line, the item, tax code and discount code go
                            ' back to their starting values and control returns to New_Item. The
                            ' next contract dialog is then offered the remainder at the same
                            ' price, through PPprice. The loop ends when the remaining quantity is
                            ' zero or less. It also ends when the dialog is cancelled, and the
                            ' remainder is then posted as an ordinary sale line.
                            If qty > 0 Then
                                item = origItem
                                taxCode = baseTaxCode
                                ' Can have several books of the same item at 1 account and the price
                                ' could differ (by price level)
                                excludeDisc = discCode
                                blTaxCalculated = True
                                GoTo New_Item
                            End If
                        Else
                            ' The whole quantity fits within the contract. It is posted at the
                            ' price set above, with the amount figured before the overdraw check.
                            If Not blTaxCalculated Then
                                If CheckNoTax.Checked = True Then
                                    taxCode = ""
                                    otherTaxCode = ""
                                    tax = 0
                                    taxontax = 0
                                Else
                                    If Not blTaxCalculated Then taxCode = ComboTaxCode.SelectedValue

                                    Dim tx As New oldTax(taxCode, qty, prevamt, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                                    tax = tx.TaxAmount
                                    otherTaxCode = tx.TaxOnTaxItem
                                    taxontax = tx.TaxOnTaxAmount
                                    ttamt += tx.TaxOnTaxAmount
                                    ttqty += tx.TaxOnTaxQty
                                    taxontax_data = tx.TaxOnTaxTable
                                End If
                            Else
                                If Not blTaxCalculated Then taxCode = ComboTaxCode.SelectedValue

                                Dim tx As New oldTax(taxCode, qty, prevamt, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                                tax = tx.TaxAmount
                                otherTaxCode = tx.TaxOnTaxItem
                                taxontax = tx.TaxOnTaxAmount
                                ttamt += tx.TaxOnTaxAmount
                                ttqty += tx.TaxOnTaxQty
                                taxontax_data = tx.TaxOnTaxTable
                            End If

                            AddItem(item, itemDesc, qty, UnitPrice, prevamt, cCont, autoGroup, taxCode, "", tax, tranCode, tranTyp, payTyp, _
                                    dtd, dt, termCode, loc, tankNumber, driver, percentFull, excludeDisc, bDep, lat, [long], meter, "", ExemptCheck, otherTaxCode, taxontax, splitAcct, fPrice)
                            itemTaxCode = taxCode

                            If bDeposit = True Then
                                AddItem(My.Settings.DepositItem, "Deposit Refund", qty * -1, depAmt, FormatNumber(qty * -1 * depAmt, 2), 0, "", "", "", 0, tranCode, tranTyp, payTyp, _
                                        dtd, dt, termCode, loc, 0, 0, 0, excludeDisc, bDep, 0, 0, meter, "", ExemptCheck, "", 0, splitAcct, fPrice)
                                bDeposit = False
                            End If
                            '
                            ' if book bill is the contract type break down the item's discounts to the bill
                            '
                            If autoGroup = "BK" And My.Settings.AllowBKDisc Then
                                For Each rowx As DataGridViewRow In DiscountList.Rows
                                    If rowx.Cells("dl_checked").Value = True Then
                                        GLNo = ""
                                        If My.Settings.DiscountXover Then
                                            GLNo = GLNumber(item)
                                        End If
                                        If CheckNoTax.Checked = True Then
                                            taxCode = ""
                                            otherTaxCode = ""
                                            tax = 0
                                            taxontax = 0
                                        Else
                                            taxCode = ComboTaxCode.SelectedValue
                                            If rowx.Cells("dl_rate").Value <> 0 Then
                                                Dim tx As New oldTax(taxCode, 0, qty * rowx.Cells("dl_rate").Value * -1, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                                                tax = tx.TaxAmount
                                                otherTaxCode = tx.TaxOnTaxItem
                                                taxontax = tx.TaxOnTaxAmount
                                                ttamt += tx.TaxOnTaxAmount
                                                ttqty += tx.TaxOnTaxQty
                                                taxontax_data = tx.TaxOnTaxTable
                                            End If
                                            If rowx.Cells("dl_percent").Value <> 0 And rowx.Cells("dl_rate").Value = 0 Then
                                                Dim tx As New oldTax(taxCode, 0, prevamt * (rowx.Cells("dl_percent").Value / 100) * -1, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                                                tax = tx.TaxAmount
                                                otherTaxCode = tx.TaxOnTaxItem
                                                taxontax = tx.TaxOnTaxAmount
                                                ttamt += tx.TaxOnTaxAmount
                                                ttqty += tx.TaxOnTaxQty
                                                taxontax_data = tx.TaxOnTaxTable
                                            End If
                                        End If
                                        ' In this branch, discount lines carry the computed tax only when
                                        ' DiscountsInvokingItemTax is set, and pass the price level.
                                        If Not My.Settings.DiscountsInvokingItemTax Then taxCode = "" : otherTaxCode = "" : tax = 0 : taxontax = 0
                                        If rowx.Cells("dl_rate").Value <> 0 Then
                                            AddItem(rowx.Cells("dl_item").Value, rowx.Cells("dl_desc").Value, 0, 0, FormatNumber(qty * rowx.Cells("dl_rate").Value * -1, 2), _
                                                    0, "", taxCode, "", tax, tranCode, tranTyp, payTyp, dtd, dt, termCode, loc, 0, _
                                                    driver, 0, 0, False, 0, 0, 0, GLNo, ExemptCheck, otherTaxCode, taxontax, splitAcct, fPrice)
                                        End If
                                        If rowx.Cells("dl_percent").Value <> 0 Then
                                            If rowx.Cells("dl_rate").Value <> 0 And CheckNoTax.Checked = False And My.Settings.DiscountsInvokingItemTax Then
                                                Dim tx As New oldTax(taxCode, 0, prevamt * (rowx.Cells("dl_percent").Value / 100) * -1, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                                                tax = tx.TaxAmount
                                                otherTaxCode = tx.TaxOnTaxItem
                                                taxontax = tx.TaxOnTaxAmount
                                                ttamt += tx.TaxOnTaxAmount
                                                ttqty += tx.TaxOnTaxQty
                                                taxontax_data = tx.TaxOnTaxTable
                                            End If
                                            AddItem(rowx.Cells("dl_item").Value, rowx.Cells("dl_desc").Value, 0, 0, FormatNumber(prevamt * (rowx.Cells("dl_percent").Value / 100) * -1, 2), _
                                                    0, "", taxCode, "", tax, tranCode, tranTyp, payTyp, dtd, dt, termCode, loc, 0, _
                                                    driver, 0, 0, False, 0, 0, 0, GLNo, ExemptCheck, otherTaxCode, taxontax, splitAcct, fPrice)
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    End With
                    End Using
                Else
' This label is reached from several places. It is reached when no contract matches, for
' consumptive sales, when the contract dialog is cancelled, and as the Else of the contract check.
' After a partial contract draw, qty here is the remainder and not the account's full share.
no_contract_for_item:
                    '
                    ' no contract exists OR contract does not match up (location is probably different)
                    ' simply add the invoice unattached to the contract
                    '
                    ' assume that the item will fall under sale only
                    autoGroup = ""
                    cCont = 0
                    Dim strUPR As String
                    strUPR = ComboUPR.Text
                    ' don't override money down price if balance is zero - rental applied forward with
                    ' prepay and EFT but not selected for invoice - now paid with pick-up ticket using
                    ' default item sale price - zero contract balance
                    If split_detail.Rows.Count > 1 Then
                        prevUPR = upr
                    Else
                        prevUPR = upr
                    End If
                    ' Enter delivery ticket - account has both cost lev A and B pricing
                    ' different numbers for each - we strip the number midway in the string and
                    ' use that as the price
                    If Not strUPR.StartsWith("-") And Not strUPR.EndsWith("-") Then
                        ' truck version
                        If strUPR.Contains("-") Then
                            ' A price-level entry that neither starts nor ends with "-" is cut at
                            ' the first dash and trimmed. For example, "3.25 - 3.40" gives "3.25".
                            strUPR = Trim(strUPR.Substring(0, strUPR.IndexOf("-")))
                            If strUPR.Contains("-") Then strUPR = Trim(strUPR.Substring(0, strUPR.Length - 1))
                        End If
                    End If
                    ' # 4070 - added spaces so splitting work uniform - if account has negs on item then pass with dashes
                    If strUPR.Contains(" - ") Then strUPR = Trim(strUPR.Substring(0, strUPR.IndexOf(" - ") - 1))
                    ' A price picked from the list replaces the entered one only when it is
                    ' numeric and differs, the item is not being added from elsewhere, and the
                    ' invoice is not split. Split invoices keep the first price so every account
                    ' is charged alike.
                    If IsNumeric(strUPR) And Not _ItemAdd And strUPR <> "" And prevUPR <> 0 Then
                        ' Only look at price selected from list if it doesn't match the passed in price
                        If CDbl(strUPR) <> prevUPR And Not isSplitInvoice Then
                            UnitPrice = strUPR
                        Else
                            ' remember again to use the first price given
                            UnitPrice = prevUPR
                        End If
                    Else
                        ' If prevUPR > 0 And UnitPrice is empty use first unit price given
                        If prevUPR <> 0 Then
                            UnitPrice = prevUPR
                        Else
                            UnitPrice = upr
                        End If
                    End If
                    ' set price level locks to prevent prepay from changing - 3715
                    ' set plv for PP contracts if allowing price level changes on invoice
                    If _isTransfer = False Then
                        If My.Settings.AllowPriceLevelChanges Then
                            fPrice = findPriceLevel()
                        Else
                            fPrice = ""
                        End If
                    Else
                        fPrice = ""
                    End If
                    ' if item does not fall under contract location range then if item sale price
                    ' or tank price are different the amount is changed in the invoice even though
                    ' there is no change in price
                    If isConsumptive Then
                        UnitPrice = 0
                        prevamt = 0
                        If My.Settings.TaxOpenPriced = False Then CheckNoTax.Checked = True
                    Else
                        If My.Settings.TaxOpenPriced = False Then
                            If UnitPrice = 0 Then
                                CheckNoTax.Checked = True
                            End If
                        End If
                        ' For tran code 3, the amount is the negated amount box. For example,
                        ' 45.00 gives -45.00. qty stays zero because it is not read for this code.
                        If ComboTranCode.SelectedValue = 3 Then
                            prevamt = TextAMT.Text * -1
                        Else
                            prevamt = qty * UnitPrice
                        End If

                    End If
                    If Not blTaxCalculated Then
                        If CheckNoTax.Checked = True Then
                            taxCode = ""
                            otherTaxCode = ""
                            tax = 0
                            taxontax = 0
                        Else ' taxable
                            taxCode = ComboTaxCode.SelectedValue

                            Dim tx As New oldTax(taxCode, qty, prevamt, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                            tax = tx.TaxAmount
                            otherTaxCode = tx.TaxOnTaxItem
                            taxontax = tx.TaxOnTaxAmount
                            ttamt += tx.TaxOnTaxAmount
                            ttqty += tx.TaxOnTaxQty
                            taxontax_data = tx.TaxOnTaxTable
                        End If
                    Else
                        If Not blTaxCalculated Then taxCode = ComboTaxCode.SelectedValue

                        Dim tx As New oldTax(taxCode, qty, prevamt, ExemptCheck, False, ttamt, ttqty, taxontax_data)

                        tax = tx.TaxAmount
                        otherTaxCode = tx.TaxOnTaxItem
                        taxontax = tx.TaxOnTaxAmount
                        ttamt += tx.TaxOnTaxAmount
                        ttqty += tx.TaxOnTaxQty
                        taxontax_data = tx.TaxOnTaxTable

                    End If
                    ' 3562 - default contract discount checkbox to user entered %
                    If discCode <> 0 And Not CheckNoDiscounts.Checked Then excludeDisc = discCode

                    ' The description is read again because a contract may have switched the item
                    ' before the dialog was cancelled.
                    itemDesc = ItemDescription(item, ItemDescriptionType.InternalOnly)
                    AddItem(item, itemDesc, qty, UnitPrice, prevamt, cCont, autoGroup, taxCode, "", tax, tranCode, tranTyp, payTyp, _
                                dtd, dt, termCode, loc, tankNumber, driver, percentFull, excludeDisc, bDep, lat, [long], meter, "", ExemptCheck, otherTaxCode, taxontax, splitAcct, fPrice)
                    itemTaxCode = taxCode
                    If Not isConsumptive Then
                        '
                        ' break down the item's discounts to the bill
                        '
                        For Each rowy As DataGridViewRow In DiscountList.Rows
                            If rowy.Cells("dl_checked").Value = True Then
                                GLNo = ""
                                If My.Settings.DiscountXover Then
                                    GLNo = GLNumber(item)
                                End If
                                ' if called from Multi-Cash OR Pick Ups
                                If Not String.IsNullOrEmpty(baseTaxCode) Then
                                    CheckNoTax.Checked = False
                                    ComboTaxCode.SelectedValue = baseTaxCode
                                End If
                                If CheckNoTax.Checked = True Then
                                    taxCode = ""
                                    otherTaxCode = ""
                                    tax = 0
                                    taxontax = 0
                                Else
                                    If ComboTaxCode.SelectedValue = Nothing And Not IsNothing(baseTaxCode) Then
                                        taxCode = baseTaxCode
                                    Else
                                        taxCode = ComboTaxCode.SelectedValue
                                    End If
                                    If rowy.Cells("dl_rate").Value <> 0 Then
                                        'discs have to apply to the amount in invoice line item becuase   
                                        '100 sold at 5.00 tax exempt setup as cap contract, passed upr from invoice becuse it was larger upr 
                                        'from contract...promo disc is .10 per gal but real unit price on invoice was 4.5
                                        'since disc amt/gals*qty could be larger than amt sold on ticket this will provide a discount amount that applies to the invoice item and not the contract item
                                        Dim tx As New oldTax(taxCode, 0, qty * rowy.Cells("dl_rate").Value * -1, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                                        tax = tx.TaxAmount
                                        otherTaxCode = tx.TaxOnTaxItem
                                        taxontax = tx.TaxOnTaxAmount
                                        ttamt += tx.TaxOnTaxAmount
                                        ttqty += tx.TaxOnTaxQty
                                        taxontax_data = tx.TaxOnTaxTable
                                    End If
                                    If rowy.Cells("dl_percent").Value <> 0 And rowy.Cells("dl_rate").Value = 0 Then
                                        'discs have to apply to the amount in invoice line item becuase   
                                        '100 sold at 5.00 tax exempt setup as cap contract, passed upr from invoice becuse it was larger upr 
                                        'from contract...promo disc is .10 per gal but real unit price on invoice was 4.5
                                        'since disc amt/gals*qty could be larger than amt sold on ticket this will provide a discount amount that applies to the invoice item and not the contract item
                                        Dim tx As New oldTax(taxCode, 0, prevamt * (rowy.Cells("dl_percent").Value / 100) * -1, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                                        tax = tx.TaxAmount
                                        otherTaxCode = tx.TaxOnTaxItem
                                        taxontax = tx.TaxOnTaxAmount
                                        ttamt += tx.TaxOnTaxAmount
                                        ttqty += tx.TaxOnTaxQty
                                        taxontax_data = tx.TaxOnTaxTable
                                    End If
                                End If
                                If My.Settings.DiscountsInvokingItemTax Then
                                    If rowy.Cells("dl_rate").Value <> 0 Then
                                        AddItem(rowy.Cells("dl_item").Value, rowy.Cells("dl_desc").Value, 0, 0, FormatNumber(qty * rowy.Cells("dl_rate").Value * -1, 2), _
                                                0, "", taxCode, "", tax, tranCode, tranTyp, payTyp, dtd, dt, termCode, loc, 0, _
                                                driver, 0, 0, False, 0, 0, 0, GLNo, ExemptCheck, otherTaxCode, taxontax, splitAcct, "")
                                    End If
                                    If rowy.Cells("dl_percent").Value <> 0 Then
                                        If rowy.Cells("dl_rate").Value <> 0 And CheckNoTax.Checked = False Then
                                            Dim tx As New oldTax(taxCode, 0, prevamt * (rowy.Cells("dl_percent").Value / 100) * -1, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                                            tax = tx.TaxAmount
                                            otherTaxCode = tx.TaxOnTaxItem
                                            taxontax = tx.TaxOnTaxAmount
                                            ttamt += tx.TaxOnTaxAmount
                                            ttqty += tx.TaxOnTaxQty
                                            taxontax_data = tx.TaxOnTaxTable
                                        End If
                                        AddItem(rowy.Cells("dl_item").Value, rowy.Cells("dl_desc").Value, 0, 0, FormatNumber(prevamt * (rowy.Cells("dl_percent").Value / 100) * -1, 2), _
                                            0, "", taxCode, "", tax, tranCode, tranTyp, payTyp, dtd, dt, termCode, loc, 0, _
                                            driver, 0, 0, False, 0, 0, 0, GLNo, ExemptCheck, otherTaxCode, taxontax, splitAcct, "")
                                    End If
                                Else
                                    taxCode = ""
                                    otherTaxCode = ""
                                    tax = 0
                                    taxontax = 0
                                    If rowy.Cells("dl_rate").Value <> 0 Then
                                        AddItem(rowy.Cells("dl_item").Value, rowy.Cells("dl_desc").Value, 0, 0, FormatNumber(qty * rowy.Cells("dl_rate").Value * -1, 2), _
                                                0, "", taxCode, "", tax, tranCode, tranTyp, payTyp, dtd, dt, termCode, loc, 0, _
                                                driver, 0, 0, False, 0, 0, 0, GLNo, ExemptCheck, otherTaxCode, taxontax, splitAcct, "")
                                    End If
                                    If rowy.Cells("dl_percent").Value <> 0 Then
                                        AddItem(rowy.Cells("dl_item").Value, rowy.Cells("dl_desc").Value, 0, 0, FormatNumber(prevamt * (rowy.Cells("dl_percent").Value / 100) * -1, 2), _
                                            0, "", taxCode, "", tax, tranCode, tranTyp, payTyp, dtd, dt, termCode, loc, 0, _
                                            driver, 0, 0, False, 0, 0, 0, GLNo, ExemptCheck, otherTaxCode, taxontax, splitAcct, "")
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
                ' No contract found for account/item/location so ....ads if not consumptive to process discount
                Application.DoEvents()

                '
                ' this code is for the Fuel Surcharge
                If addSurcharge And Not isConsumptive Then
                    excludeDisc = 0
                    ' On a split invoice ResetItem below raises the flag again, so each account gets
                    ' a surcharge line for its share. Credits never do.
                    addSurcharge = False
                    ' Discount lines posted untaxed clear taxCode, so the surcharge takes the item line's code.
                    taxCode = itemTaxCode
                    ResetItem()
                    'check for fueltaxcode selection form
                    If My.Settings.FuelSurchargeTax Then
                        Dim FSTChoice As New FuelSurchargeTax
                        FSTChoice.ShowDialog()
                        If FSTChoice.DialogResult = DialogResult.OK Then
                            Dim fst As New FuelTaxcode
                            fst.ShowDialog()
                            taxCode = fst.taxcode
                            ComboTaxCode.SelectedValue = taxCode
                            CheckNoTax.Checked = False
                        End If
                    End If
                    If Not My.Settings.FuelSurchargeTax Then
                        ' Setting 0 uses the item header's tax code, or no tax when none is set.
                        ' Setting 1 uses the item's tax code at the sales location, or at the
                        ' sales tax location when the two differ.
                        Select Case My.Settings.EnergyFuelSurchargeTax
                            Case 0 ' Use Item Header Record Tax Code
                                If taxCode = "" Then
                                    ComboTaxCode.SelectedValue = -1
                                    CheckNoTax.Checked = True
                                Else
                                    If ComboTaxCode.SelectedValue = Nothing Then
                                        taxCode = baseTaxCode
                                    Else
                                        taxCode = ComboTaxCode.SelectedValue
                                    End If
                                    CheckNoTax.Checked = False
                                End If
                            Case 1 ' Use @ Location
                                Dim tloc As Long
                                tloc = My.Settings.LocSales
                                If My.Settings.LocSalesTax <> My.Settings.LocSales Then tloc = My.Settings.LocSalesTax
                                taxCode = Item_balanceTableAdapter.TaxCode(My.Settings.EnergyFuelSurchargeItem, tloc)
                        End Select
                    End If

                    ' The surcharge is divided like the item. For example, 5.00 at 40% posts
                    ' quantity 0.4 for 2.00. A zero surcharge amount posts quantity zero.
                    Dim surchargeQty As Double = 1 * (dr("sd_percent") / 100)
                    Dim tx As New oldTax(taxCode, surchargeQty, My.Settings.EnergyFuelSurchargeAmount * surchargeQty, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                    tax = tx.TaxAmount
                    otherTaxCode = tx.TaxOnTaxItem
                    taxontax = tx.TaxOnTaxAmount
                    ttamt += tx.TaxOnTaxAmount
                    ttqty += tx.TaxOnTaxQty
                    taxontax_data = tx.TaxOnTaxTable
                    Dim surchargeUPR As Double
                    surchargeUPR = My.Settings.EnergyFuelSurchargeAmount
                    If surchargeUPR = 0 Then surchargeQty = 0
                    AddItem(My.Settings.EnergyFuelSurchargeItem, ItemDescription(My.Settings.EnergyFuelSurchargeItem, 45), surchargeQty, _
                        surchargeUPR, surchargeQty * surchargeUPR, 0, "", taxCode, "", tax, tranCode, tranTyp, payTyp, dtd, dt, termCode, loc, 0, _
                        driver, percentFull, excludeDisc, bDep, lat, [long], 0, "", ExemptCheck, otherTaxCode, taxontax, splitAcct, "")
                End If
                ' increment the number of items posted for splitting billing
                loop_index += 1
                '
                ' process delivery fee item IF ENABLED and delivery ticket
                ' This has to be done after each invoice as the delivery fee changes with the tax status
                ' must be a ticket tied in with POS
                '
                ' NO DELIVERY FEE if we got here from the POS entry screen
                If bEnableDeliveryFee And Not _deliveryFeeAdded Then
                    ' Get Delivery Item tax codes
                    Dim delTaxCode As String
                    delTaxCode = GetDeliveryFeeTaxCode(My.Settings.DeliveryFeeItem)
                    tax = 0
                    If Not IsNothing(delTaxCode) Then
                        ' When any code of the space-separated list of exemptions (ExemptionCodes)
                        ' equals the fee's tax code, the fee itself is dropped, not only its tax.
                        If Not IsNothing(ExemptCheck) Then
                            If ExemptCheck <> "" Then
                                Dim ta2() As String
                                ta2 = ExemptCheck.Split(" ")
                                Dim ta_modIndex As Integer = 0
                                Do While ta_modIndex < ta2.Length
                                    Dim ta_mod As String
                                    ta_mod = ta2(ta_modIndex)
                                    If ta_mod = delTaxCode Then
                                        bEnableDeliveryFee = False
                                        Exit Do
                                    End If
                                    ta_modIndex += 1
                                Loop
                            End If
                            ' Must have x on the delivery fee otherwise don't charge tax
                            'tfs 3577 - use item tax amt when x-overed if present
                            If bEnableDeliveryFee Then
                                Dim tx As New oldTax(delTaxCode, 1, My.Settings.DeliveryFeeAmt, ExemptCheck, False, ttamt, ttqty, taxontax_data)
                                tax = tx.TaxAmount
                                otherTaxCode = tx.TaxOnTaxItem
                                taxontax = tx.TaxOnTaxAmount
                                ttamt += tx.TaxOnTaxAmount
                                ttqty += tx.TaxOnTaxQty
                                taxontax_data = tx.TaxOnTaxTable
                            End If
                        End If
                    End If
                    '
                    ' if delivery fee settings require permisson to add delivery ticket and the driver
                    ' selects "NO", set em all to bypass adding delivery fee
                    '
                    excludeDisc = 0
                    ' Answering No sets the flags so that later accounts and later calls do not
                    ' ask again or add the fee.
                    If My.Settings.PromptForDeliveryFee Then
                        If MessageBox.Show("Do you want to charge the delivery fee on this invoice?", "Charge Delivery Fee?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                            bEnableDeliveryFee = False
                            _deliveryFeeAdded = True
                            _driverCancelledDeliveryFee = True
                        End If
                    End If
                    If bEnableDeliveryFee Then
                        AddItem(My.Settings.DeliveryFeeItem, ItemDescription(My.Settings.DeliveryFeeItem, 45), 1, _
                        CDbl(My.Settings.DeliveryFeeAmt), 1 * CDbl(My.Settings.DeliveryFeeAmt), 0, "", _
                        delTaxCode, "", tax, tranCode, tranTyp, payTyp, dtd, dt, termCode, loc, 0, _
                        driver, percentFull, excludeDisc, bDep, lat, [long], 0, "", ExemptCheck, otherTaxCode, taxontax, splitAcct, "")
                        bEnableDeliveryFee = False
                        _deliveryFeeAdded = True
                    End If
                End If ' _deliveryFeeAdded
                '
                ' exit loop when done
                '
                If Invoice.Tables("split_detail").Rows.Count = loop_index Then
                    Exit For
                End If
                '
                ' resets for multiple accounts coded
                '
                TextQTY.Text = qty
                ComboItem.SelectedValue = item
                itemDesc = ItemDescription(item, ItemDescriptionType.InternalOnly)
                ComboTerm.SelectedValue = termCode
                TextLocation.Text = loc
                fPrice = ""
                acctNumber = splitAcct
            Next 'each account here - truck
            ' reset delivery fee items for Energy Prepays
            If isSplitInvoice Then ResetItem()
            _splitLoop = False
            ' Delivery document checking is turned off once the document has been used for this
            ' invoice.
            CheckDeliveryDocument.Enabled = False ' Disable document checking because it has been used
        Catch iex As System.InvalidCastException
        Catch ex As Exception
            If Not ex.ToString.Contains("Conversion") And Not ex.ToString.Contains("Cast") And Not ex.ToString.Contains("Collection was modified") Then ShowEx(ex, False, Nothing)
        Finally
            blTaxCalculated = False
        End Try
    End Sub


End Class
