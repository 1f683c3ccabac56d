' Fills in the invoice line-entry controls of this form when an item or tank is chosen.
' GetItemData finds the item row and switches the tank-related inputs on or off. It then applies
' discount codes, prices the item through Helpers.ItemPrice and rebuilds ComboUPR's data source.
' Next it calls GetPriceCode and GetTaxCode, and finally selects the price and locks the quantity
' for metered items. GetTankInfo copies a tank's delivery details, term, item, PO and discount
' into the form, and GetTaxCode and GetDeliveryFeeTaxCode fall back to the first LocInvRange
' location when no tax code is found. The methods share form fields such as _prevItem, _tankDisc,
' _tankDiscSet, _callUPR and the DS1 tables, so the order of calls affects the result.
Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every path ends in the Finally block, so the price selection, the quantity lock and the
    ''' _prevItem update run even when the lookup throws or item is Nothing. checkfordiscount
    ''' governs only the item-level discount step; the call and tank discounts below are applied
    ''' either way.
    ''' </summary>
    Private Sub GetItemData(ByVal item As String, ByVal checkfordiscount As Boolean)
        Dim itemRow As BelmeNia.data.item_masterRow = Nothing
        Dim balanceRow As BelmeNia.data.item_balanceRow
        Dim price As Double = 0
        Dim currentPrice As Double = 0
        Try
            If Not IsNothing(item) Then
                ' Rows.Find searches by the table's primary key. An unknown item gives Nothing,
                ' which skips all pricing here, but GetPriceCode and GetTaxCode still run with
                ' price left at 0.
                itemRow = CType(Data.item_master.Rows.Find(item), BelmeNia.data.item_masterRow)
                If itemRow IsNot Nothing Then
                    ButtonAdd.Enabled = True
                    ' While CheckOverrideTank is checked, the tank, driver and percent-full inputs
                    ' keep their current enabled state. Otherwise they are enabled only when
                    ' im_energy is 1, and disabled when im_energy is null.
                    If Not CheckOverrideTank.Checked Then
                        If Not itemRow.Isim_energyNull Then
                            ComboTank.Enabled = (itemRow.im_energy = 1)
                            TextDriver.Enabled = (itemRow.im_energy = 1)
                            TextPercentFull.Enabled = (itemRow.im_energy = 1)
                        Else
                            TextPercentFull.Enabled = False
                            ComboTank.Enabled = False
                            TextDriver.Enabled = False
                        End If
                    End If
                    ' Discount sources are applied in sequence: first the item's im_discount, or
                    ' cleared when it is 0 and _ItemAdd is False. Then a nonzero a.DiscountCode,
                    ' then _callDiscount, then _tankDisc. The last one that applies is left
                    ' selected.
                    If checkfordiscount Then
                        If itemRow.im_discount <> 0 Then
                            ComboDiscounts.SelectedValue = itemRow.im_discount
                            Dim discount As New nDiscount(CStr(ComboDiscounts.SelectedValue), DateTimeInv.Value, DateTimeDue.Value, My.Settings.FirstDay)
                        Else
                            If Not _ItemAdd Then ComboDiscounts.SelectedIndex = -1
                            Dim discount As New nDiscount(CStr(ComboDiscounts.SelectedValue), DateTimeInv.Value, DateTimeDue.Value, My.Settings.FirstDay)
                        End If
                        If a IsNot Nothing Then
                            If a.DiscountCode <> 0 Then
                                ComboDiscounts.SelectedValue = a.DiscountCode
                                Dim discount As New nDiscount(CStr(ComboDiscounts.SelectedValue), DateTimeInv.Value, DateTimeDue.Value, My.Settings.FirstDay)
                            End If
                        End If
                    End If
                    If _callDiscountSet Then
                        If ComboDiscounts.SelectedValue <> _callDiscount Then ComboDiscounts.SelectedValue = _callDiscount
                        Dim discount As New nDiscount(CStr(ComboDiscounts.SelectedValue), DateTimeInv.Value, DateTimeDue.Value, My.Settings.FirstDay)
                    End If
                    If Not _itemChange Then currentPrice = CDbl(ComboUPR.SelectedValue)
                    ' In both _billToSet cases the tank id is passed to Helpers.ItemPrice only
                    ' when ComboTank is enabled and has a selection; otherwise 0 is passed.
                    If Not _billToSet Then
                        If ComboTank.Enabled And ComboTank.SelectedIndex >= 0 Then
                            price = CDbl(Helpers.ItemPrice(item, CLng(ComboAccount.SelectedValue), CInt(ComboTank.SelectedValue), _isTransfer))
                        Else
                            price = CDbl(Helpers.ItemPrice(item, CLng(ComboAccount.SelectedValue), 0, _isTransfer))
                        End If
                    Else
                        If ComboTank.Enabled And ComboTank.SelectedIndex >= 0 Then
                            price = CDbl(Helpers.ItemPrice(item, CLng(ComboAccount.SelectedValue), CInt(ComboTank.SelectedValue), _isTransfer))
                        Else
                            price = CDbl(Helpers.ItemPrice(item, CLng(ComboAccount.SelectedValue), 0, _isTransfer))
                        End If
                    End If
                    If _tankDiscSet Then
                        If ComboDiscounts.SelectedValue <> _tankDisc Then ComboDiscounts.SelectedValue = _tankDisc
                        Dim discount As New nDiscount(CStr(ComboDiscounts.SelectedValue), DateTimeInv.Value, DateTimeDue.Value, My.Settings.FirstDay)
                    End If
                    If currentPrice <> 0 And Not _itemChange Then
                        If currentPrice <> price Then price = currentPrice
                    End If
                    If _itemChange Then
                        If Not CheckOverrideTank.Checked Then
                            If currentPrice <> 0 Then price = currentPrice
                        Else
                            If My.Settings.EnergyDefaultPriceLevel = "" Then
                                If price <> 0 Then currentPrice = price
                            End If
                        End If
                    End If
                    ' Price levels are offered only when settings allow them and the line is not a
                    ' transfer. Otherwise ComboUPR gets one "Retail Price" row built from the
                    ' looked-up price and shown to five decimals, so 2.3 displays as "2.30000 -
                    ' Retail Price".
                    If My.Settings.AllowPriceLevelChanges And Not _isTransfer Then
                        Dim itemChanged As Boolean = False
                        ' itemChanged is True only when there was an earlier item and it differs.
                        ' The first item after _prevItem is blank reloads levels only if
                        ' Helpers.priceLevelsLoaded is False.
                        If _prevItem <> "" Then
                            If _prevItem <> item Then itemChanged = True
                        End If
                        If Not Helpers.priceLevelsLoaded Or itemChanged Then pl = CType(Helpers.ItemPriceLevels(item, DS1.Tables("DT1")), DataTable)
                        If pl.Rows.Count > 0 Then
                            hasPriceLevels = True
                            ComboUPR.DataSource = pl
                            ComboUPR.DisplayMember = "pi_display"
                            ComboUPR.ValueMember = "pi_upr"
                        Else
                            hasPriceLevels = False
                            ' DT2 is cleared before the row is added, so the combo lists exactly
                            ' one retail entry.
                            DS1.Tables("DT2").Clear()
                            Dim newRow As DataRow = DS1.Tables("DT2").NewRow()
                            newRow("upr") = price
                            newRow("desc") = String.Format("{0} - {1}", FormatNumber(price, 5), "Retail Price")
                            newRow("pi_priceType") = ""
                            DS1.Tables("DT2").Rows.Add(newRow)
                            ComboUPR.DataSource = DS1.Tables("DT2")
                            ComboUPR.DisplayMember = "desc"
                            ComboUPR.ValueMember = "upr"
                        End If
                    Else
                        ' DT2 is rebuilt as a one-row table and assigned to pl, so GetPriceCode
                        ' searches and appends to this same table.
                        DS1.Tables("DT2").Clear()
                        Dim newRow As DataRow = DS1.Tables("DT2").NewRow()
                        newRow("upr") = price
                        newRow("desc") = String.Format("{0} - {1}", FormatNumber(price, 5), "Retail Price")
                        newRow("pi_priceType") = ""
                        DS1.Tables("DT2").Rows.Add(newRow)
                        pl = DS1.Tables("DT2")
                        ComboUPR.DataSource = pl
                        ComboUPR.DisplayMember = "desc"
                        ComboUPR.ValueMember = "UPR"
                    End If
                End If
                ' This runs after ComboUPR's data source is set, because GetPriceCode searches
                ' that table, may add a row to it and may select a price in it.
                GetPriceCode()
                If currentPrice <> 0 And Not _itemChange Then
                    If currentPrice <> price Then price = currentPrice
                End If
                If price <> 0 Then GetTaxCode()
                GetTaxCode()
            End If
        Catch ex As InvalidCastException
            Helpers.ShowEx(ex, True, Nothing)
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' A nonzero _callUPR overrides whatever price was computed. A zero price leaves the
            ' combo as bound, and errors while selecting are ignored so the quantity and _prevItem
            ' steps still run.
            If _callUPR <> 0 Then price = _callUPR
            Try
                If price <> 0 Then
                    ComboUPR.SelectedValue = price
                    ComboUPR.Text = CStr(price)
                End If
            Catch ex As Exception
            End Try
            If Not IsNothing(itemRow) Then
                ' Quantity becomes read-only only when im_metered is 1 and
                ' EnergyHelpers.isMeterConnected(False) returns True. _meteredProduct is set in
                ' that case and is not cleared in this method.
                If itemRow.im_metered = 1 And EnergyHelpers.isMeterConnected(False) Then
                    _meteredProduct = True
                    TextQTY.ReadOnly = True
                Else
                    TextQTY.ReadOnly = False
                End If
            Else
                TextQTY.ReadOnly = False
            End If
            itemRow = Nothing
            balanceRow = Nothing
            ' The combo's current selection is stored, not the item argument; the next call
            ' compares against it to decide whether price levels must be reloaded.
            _prevItem = CStr(ComboItem.SelectedValue)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing until bIsLoaded is set, and acts only when a tank is enabled and selected. It
    ''' takes the price from the tank's price code; when that gives 0, it uses the tank's price type
    ''' at the first LocInvRange location, then at location 0. It then makes sure pl holds a row
    ''' with that price and selects it.
    ''' </summary>
    Private Sub GetPriceCode()
        Dim priceCodesAdapter As New BelmeNia.dataTableAdapters.price_codesTableAdapter
        Dim levelItemAdapter As New BelmeNia.dataTableAdapters.plevel_itemTableAdapter
        Dim levelMasterAdapter As New BelmeNia.dataTableAdapters.plevel_masterTableAdapter
        Dim tankAdapter As New BelmeNia.dataTableAdapters.tank_masterTableAdapter
        If Not bIsLoaded Then Exit Sub
        Dim unitPrice As Double
        Dim priceType As String
        Dim location As Long
        Dim found As Boolean
        Dim locations As String()
        Try
            If ComboTank.Enabled And ComboTank.SelectedIndex >= 0 Then
                ' Each adapter query runs twice: once to test for Nothing and once to read the
                ' value.
                If Not IsNothing(priceCodesAdapter.Price(tankAdapter.PriceCode(CInt(ComboAccount.SelectedValue), CInt(ComboTank.SelectedValue)))) Then unitPrice = priceCodesAdapter.Price(tankAdapter.PriceCode(CInt(ComboAccount.SelectedValue), CInt(ComboTank.SelectedValue))).Value
                If unitPrice = 0 Then
                    priceType = tankAdapter.PriceType(CInt(ComboAccount.SelectedValue), CInt(ComboTank.SelectedValue))
                    ' LocInvRange may be a comma list, and only its first entry is used, so
                    ' "3,5,7" gives location 3. A non-numeric entry makes CLng throw, and the
                    ' outer handler reports it.
                    If My.Settings.LocInvRange.Contains(",") Then
                        locations = My.Settings.LocInvRange.Split(","c)
                        location = CLng(locations(0))
                    Else
                        location = CLng(My.Settings.LocInvRange)
                    End If
                    If Not IsNothing(levelItemAdapter.UnitPrice(priceType, CInt(location), CStr(ComboItem.SelectedValue))) Then
                        unitPrice = levelItemAdapter.UnitPrice(priceType, CInt(location), CStr(ComboItem.SelectedValue)).Value
                    Else
                        If Not IsNothing(levelItemAdapter.UnitPrice(priceType, 0, CStr(ComboItem.SelectedValue))) Then unitPrice = levelItemAdapter.UnitPrice(priceType, 0, CStr(ComboItem.SelectedValue)).Value
                    End If
                    found = False
                    If Not IsNothing(pl) Then
                        ' Rows are compared on pi_upr when price-level changes are allowed and on
                        ' upr otherwise. A row whose comparison throws is skipped rather than
                        ' ending the search.
                        For Each row As DataRow In pl.Rows
                            Try
                                If My.Settings.AllowPriceLevelChanges Then
                                    If row("pi_upr") = unitPrice Then
                                        found = True
                                        Exit For
                                    End If
                                Else
                                    If row("upr") = unitPrice Then
                                        found = True
                                        Exit For
                                    End If
                                End If
                            Catch ex As Exception
                            End Try
                        Next
                    End If
                    If Not found Then
                        Try
                            ' The new row's value is stored as the five-decimal formatted string,
                            ' the same form used for the later selection. If adding the row fails,
                            ' the error is ignored and the combo is still rebound.
                            If My.Settings.AllowPriceLevelChanges Then
                                Dim newRow As DataRow = pl.NewRow()
                                newRow("pi_upr") = FormatNumber(unitPrice, 5)
                                Dim description As String = levelMasterAdapter.Description(priceType)
                                newRow("pi_display") = String.Format("{0} - {1}", FormatNumber(unitPrice, 5), description)
                                If priceType <> "" Then
                                    newRow("pi_pricetype") = priceType
                                Else
                                    newRow("pi_pricetype") = ""
                                End If
                                newRow("pi_loc") = location
                                newRow("pi_item") = ComboItem.SelectedValue
                                Try
                                    pl.Rows.Add(newRow)
                                Catch ex As Exception
                                End Try
                                ComboUPR.DataSource = pl
                                ComboUPR.DisplayMember = "pi_display"
                                ComboUPR.ValueMember = "pi_upr"
                            Else
                                Dim newRow As DataRow = pl.NewRow()
                                newRow("upr") = FormatNumber(unitPrice, 5)
                                newRow("desc") = String.Format("{0} - {1}", FormatNumber(unitPrice, 5), "Retail")
                                newRow("pi_priceType") = ""
                                newRow("pi_loc") = location
                                newRow("pi_item") = ComboItem.SelectedValue
                                Try
                                    pl.Rows.Add(newRow)
                                Catch ex As Exception
                                End Try
                                ComboUPR.DataSource = pl
                                ComboUPR.DisplayMember = "desc"
                                ComboUPR.ValueMember = "upr"
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                End If
                ' The price is selected first by its formatted string. If that matches nothing,
                ' SelectedValue is Nothing and the raw number is tried instead.
                If unitPrice <> 0 Then
                    ComboUPR.SelectedValue = FormatNumber(unitPrice, 5)
                    If IsNothing(ComboUPR.SelectedValue) Then ComboUPR.SelectedValue = unitPrice
                End If
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A tank of 0 means no tank, and the method returns at once. The row is found by the composite
    ''' key {account, tank}.
    ''' </summary>
    Private Sub GetTankInfo(ByVal account As Long, ByVal tank As Long)
        Dim tankRow As BelmeNia.data.tank_masterRow
        Dim tank2Adapter As New BelmeNia.dataTableAdapters.tank_master2TableAdapter
        If tank = 0 Then Exit Sub
        tankRow = CType(Data.tank_master.Rows.Find(New Object() {account, tank}), BelmeNia.data.tank_masterRow)
        ' A null column leaves the text box's current value unchanged.
        If Not tankRow.Istm_lastfillNull Then TextLastDelivery.Text = tankRow.tm_lastfill.ToString("MM/dd/yy")
        If Not tankRow.Istm_lastgalNull Then TextLastGallons.Text = CStr(tankRow.tm_lastgal)
        If Not tankRow.Istm_dtypNull Then TextDeliveryType.Text = tankRow.tm_dtyp
        ' Delivery type "W" is shown white on firebrick; every other value gets the default black
        ' on gainsboro.
        If TextDeliveryType.Text = "W" Then
            TextDeliveryType.BackColor = Color.Firebrick
            TextDeliveryType.ForeColor = Color.White
        Else
            TextDeliveryType.BackColor = Color.Gainsboro
            TextDeliveryType.ForeColor = Color.Black
        End If
        tankContract = "0"
        If tankRow.tm_contract <> 0 Then tankContract = CStr(tankRow.tm_contract)
        isConsumptive = False
        ' The consumptive term code is applied only when tm_consumptive is nonzero, neither the
        ' tank's tm_budg nor the transaction type is "B", and EnergyConsumptiveTermCode is
        ' configured. A nonzero tm_termCode under the same conditions then replaces it and sets
        ' _termSetByTank.
        If tankRow.tm_consumptive <> 0 And tankRow.tm_budg <> "B" And ComboTranType.SelectedValue <> "B" Then
            If My.Settings.EnergyConsumptiveTermCode <> "" Then
                isConsumptive = True
                ComboTerm.SelectedValue = My.Settings.EnergyConsumptiveTermCode
            End If
        End If
        ' tm_full is multiplied by 100 for display, so 0.5 shows as 50.
        TextTankPercentFull.Text = CStr(tankRow.tm_full * 100)
        If tankRow.tm_termCode <> 0 And tankRow.tm_budg <> "B" And ComboTranType.SelectedValue <> "B" Then
            ComboTerm.SelectedValue = tankRow.tm_termCode
            _termSetByTank = True
        End If
        If My.Settings.ItemFromTank Then
            If Not _ItemAdd Then
                ' In a VB string comparison Nothing equals "", so a blank or all-space tank item
                ' leaves ComboItem unchanged.
                If tankRow.tm_item.Trim() <> Nothing Then ComboItem.SelectedValue = tankRow.tm_item.Trim()
            End If
        End If
        ' The PO is queried only while _tankPOSet is False. A blank result leaves the flag unset,
        ' so the next tank is queried again.
        If Not _tankPOSet Then
            _tankPONumber = Trim(CStr(tank2Adapter.TankPO(CInt(account), CInt(tank))))
            If _tankPONumber <> "" Then _tankPOSet = True
        End If
        Dim discountCode As Long
        If Not (ComboDiscounts.SelectedIndex = -1) Then discountCode = CLng(ComboDiscounts.SelectedValue)
        ' The discount follows the same pattern: a tank discount of 0 leaves _tankDiscSet False,
        ' and a nonzero one is recorded for GetItemData to apply again.
        If Not _tankDiscSet Then
            _tankDisc = tank2Adapter.TankDiscount(CInt(account), CInt(tank)).Value
            If _tankDisc <> 0 Then
                _tankDiscSet = True
                ComboDiscounts.SelectedValue = _tankDisc
            End If
        End If
    End Sub

    ''' <summary>
    ''' Skipped while bReset is set. It asks Helpers.TaxCode using LocSalesTax and retries with the
    ''' first LocInvRange location when nothing comes back. The earlier selection is kept as a
    ''' fallback only for tank lines.
    ''' </summary>
    Private Sub GetTaxCode()
        Dim taxCode As String
        Dim previousCode As String = Nothing
        Try
            If bReset Then Exit Sub
            If Not (ComboTaxCode.SelectedIndex = -1) Then previousCode = CStr(ComboTaxCode.SelectedValue)
            If ComboTank.Enabled Then
                taxCode = Helpers.TaxCode(CStr(ComboItem.SelectedValue), My.Settings.LocSalesTax, CLng(ComboAccount.SelectedValue), CInt(ComboTank.SelectedValue))
            Else
                taxCode = Helpers.TaxCode(CStr(ComboItem.SelectedValue), My.Settings.LocSalesTax, CLng(ComboAccount.SelectedValue), 0)
                ' Without a tank, the earlier code is dropped, so a missing tax code turns tax off
                ' instead of reusing the old code.
                previousCode = Nothing
            End If
            If taxCode = Nothing Then
                Dim location As Long
                If My.Settings.LocInvRange.Contains(",") Then
                    Dim locations As String() = My.Settings.LocInvRange.Split(","c)
                    location = CLng(locations(0))
                Else
                    location = CLng(My.Settings.LocInvRange)
                End If
                If ComboTank.Enabled Then
                    taxCode = Helpers.TaxCode(CStr(ComboItem.SelectedValue), CInt(location), CLng(ComboAccount.SelectedValue), CInt(ComboTank.SelectedValue))
                Else
                    taxCode = Helpers.TaxCode(CStr(ComboItem.SelectedValue), CInt(location), CLng(ComboAccount.SelectedValue), 0)
                End If
            End If
            If Not IsNothing(previousCode) And IsNothing(taxCode) Then taxCode = previousCode
            ' An empty string also equals Nothing here, so an empty result, or an empty tax_codes
            ' table, checks CheckNoTax instead of selecting a code.
            If taxCode = Nothing Or Data.tax_codes.Rows.Count = 0 Then
                CheckNoTax.Checked = True
            Else
                CheckNoTax.Checked = False
                ComboTaxCode.SelectedValue = taxCode
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the product's tax code at the first LocInvRange location with tank 0. If the lookup
    ''' throws, the error is reported through ShowEx and Nothing is returned.
    ''' </summary>
    Private Function GetDeliveryFeeTaxCode(ByVal _prod As String) As Object
        Dim taxCode As String
        Dim previousCode As String = Nothing
        Try
            If taxCode = Nothing Then
                Dim location As Long
                If My.Settings.LocInvRange.Contains(",") Then
                    Dim locations As String() = My.Settings.LocInvRange.Split(","c)
                    location = CLng(locations(0))
                Else
                    location = CLng(My.Settings.LocInvRange)
                End If
                taxCode = Helpers.TaxCode(_prod, CInt(location), CLng(ComboAccount.SelectedValue), 0)
            End If
            If Not IsNothing(previousCode) And IsNothing(taxCode) Then taxCode = previousCode
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
        Return taxCode
    End Function

    ''' <summary>
    ''' Enables or disables the account, bill-to, transaction, payment, date, term and location
    ''' controls together, so the invoice header can be locked as one unit.
    ''' </summary>
    Private Sub InvHeaderEnabled(ByVal enabled As Boolean)
        Try
            ComboAccount.Enabled = enabled
            ButtonLookupAccount.Enabled = enabled
            ButtonBillToLookup.Enabled = enabled
            ComboTranCode.Enabled = enabled
            ComboTranType.Enabled = enabled
            ComboPayType.Enabled = enabled
            DateTimeInv.Enabled = enabled
            ComboTerm.Enabled = enabled
            DateTimeDue.Enabled = enabled
            TextLocation.Enabled = enabled
            ButtonLastAccount.Enabled = enabled
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

End Class
