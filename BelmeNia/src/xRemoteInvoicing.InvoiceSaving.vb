' Saves the form's ticket as one invoice and prints it. SaveInvoice first finds an unused invoice
' number. Then, for each split_detail row, it writes invoice_detail rows for the products, their
' taxes, any deposit or money-down lines and a card fee, followed by an invoice_header and, on
' split tickets, an invoice_splits row. It then adds meter-block and sniff-test lines and prints
' one ticket per split account on the devices the settings enable. Finally it clears ticket state
' and advances the next invoice number. The running total itotal, the line counter seq and the
' deposit sums are class fields, so each header is written after its detail rows.
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' inv is the proposed invoice number, acct the primary account and invdate the date used both
    ''' to detect a clash and to print. deldoc keeps inv as given, sets ih_delivery to 1 and lets
    ''' every ticket line through the per-account filter. An error at any stage is caught and
    ''' reported, and the Finally block runs in every case, so the form is reset and the
    ''' next-invoice update is tried even after a failure.
    ''' </summary>
    Private Sub SaveInvoice(ByVal inv As Integer, ByVal acct As Long, ByVal invdate As Date, ByVal deldoc As Boolean)

        ' seq numbers the detail lines of one split pass and itotal sums their amounts for the
        ' header. Both are class fields. The split loop also sets seq back to 1 at the start of
        ' each pass and itotal back to 0 at its end.
        seq = 0 : itotal = 0
        Dim blanketContract As String = Nothing
        Dim pCount As Long = 0
        Dim printSplit As Boolean
        ' TaxOnTaxData collects the taxes of every product line in one split pass, while
        ' splitTaxData holds only the taxes of the line just saved. Both tables get the same
        ' columns. Their "desc" column defaults to "TAX", and that value makes the code below look
        ' up the item description instead.
        Dim TaxOnTaxData As New DataTable
        Dim splitTaxData As New DataTable
        Dim tr As DataRow
        Dim NewSalesGL As String = Nothing
        ' One adapter per table. Each row is sent with its own Update call as soon as it is built,
        ' rather than in one batch at the end.
        Dim ta As New dataTableAdapters.invoice_detailTableAdapter
        Dim ta2 As New dataTableAdapters.invoice_detail2TableAdapter
        Dim ta3 As New dataTableAdapters.invoice_headerTableAdapter
        Dim ta4 As New dataTableAdapters.invoice_splitsTableAdapter
        Dim id2 As data.invoice_detail2Row
        Dim ih As data.invoice_headerRow
        Dim isp As data.invoice_splitsRow
        Dim isBudgetBill As Boolean = False
        Dim itaxAmt, itaxQty, itaxUpr As Double
        Dim iSeq As Long = 1
        Dim cTaxItemDesc As String = ""
        Dim ItemDesc As String = ""
        Dim invc As DataColumn
        Dim newAcct As Long
        Dim id As data.invoice_detailRow
        Dim contract_UPR As Double
        Dim ProductsRowCount As Double
        Dim r As Integer
        Dim newDesc As String
        Dim SalesDesc As String
        Dim TaxDesc As String
        ' primarySeq keeps the next free line number left by the primary account's pass, so the
        ' sniff-test note can be placed after that account's lines.
        Dim primarySeq As Long = 0

        Try
            TaxOnTaxData.Columns.Add("item")
            invc = New DataColumn
            invc.ColumnName = "desc"
            invc.DefaultValue = "TAX"

            TaxOnTaxData.Columns.Add(invc)
            TaxOnTaxData.Columns.Add("amt")
            TaxOnTaxData.Columns.Add("upr")
            TaxOnTaxData.Columns.Add("qty")
            TaxOnTaxData.Columns.Add("type")

            splitTaxData.Columns.Add("item")
            invc = New DataColumn
            invc.ColumnName = "desc"
            invc.DefaultValue = "TAX"
            splitTaxData.Columns.Add(invc)
            splitTaxData.Columns.Add("amt")
            splitTaxData.Columns.Add("upr")
            splitTaxData.Columns.Add("qty")
            splitTaxData.Columns.Add("type")

            ' Searches for the first free invoice number. With deldoc the loop fills once and
            ' exits, keeping inv. Otherwise, while a header or detail row exists for inv, acct and
            ' invdate, inv goes up by one and is stored as ir_next on the type "I" invoice range.
            ' For example, if 500 and 501 are both taken, two rounds leave inv = 502 and ir_next =
            ' 502.
            Do While 1 = 1
                ta.Fill_invoice_Account_Date(Data.invoice_detail, inv, acct, invdate)
                ta3.Fill_Invoice_Account_Date(Data.invoice_header, inv, acct, invdate)

                If deldoc = True Then
                    Exit Do
                Else
                    If Data.invoice_header.Rows.Count <> 0 Or Data.invoice_detail.Rows.Count <> 0 Then
                        inv += 1
                        Dim bta As New dataTableAdapters.invoice_rangesTableAdapter
                        Dim dtb As New data.invoice_rangesDataTable

                        bta.Fill_Type(dtb, "I")
                        Dim ra As data.invoice_rangesRow = dtb(0)
                        If Not IsNothing(ra) Then
                            ra.ir_next = inv
                            bta.Update(ra)
                        End If

                    Else
                        Exit Do
                    End If
                End If
            Loop

            ' Pay type "2" asks for a check number once, before any split is saved. The same
            ' _checkNumber is then written to every split's header.
            If ComboPayType.SelectedValue = "2" Then
                Dim chk As New CheckNumber
                With chk
                    .ShowDialog()
                    _checkNumber = .Number
                End With

            End If

            ' One pass per split_detail row. Each pass produces a complete invoice for that
            ' account under the same invoice number. The account comes from sd_account when it is
            ' numeric, otherwise from column 3 of the row.
            For Each rw As DataRow In Invoice.Tables("split_detail").Rows
                pCount += 1
                If IsNumeric(rw.Item("sd_account")) = True Then
                    newAcct = rw.Item("sd_account")
                Else
                    newAcct = rw.Item(3)
                End If
                ' Per-pass resets: line numbering restarts at 1 for each account, the accumulated
                ' taxes are cleared, and both deposit sums go back to zero.
                seq = 1
                TaxOnTaxData.Clear()
                depUPR = 0 : depUPR2 = 0
                ' An account other than the bill-to that has a budget balance or budget payment
                ' marks its rows as budget billing "B", unless EnergyTankforBudget is set.
                ' isBudgetBill is cleared at the start of each pass, so it applies only to the
                ' current split account.
                isBudgetBill = False
                If ComboBillTo.SelectedValue <> Nothing Then
                    If newAcct <> ComboBillTo.SelectedValue Then
                        Dim defaultAccount As New AccountInfo(newAcct)
                        If My.Settings.EnergyTankforBudget = False Then
                            If defaultAccount.BudgetBalance <> 0 Or defaultAccount.BudgetPayment <> 0 Then
                                isBudgetBill = True
                            End If
                        End If
                    End If
                End If
                ' intaxonTax has no initializer, and nothing in this method sets it back to False.
                ' Once a tran 9 line has been seen, it stays set for the rest of that pass and for
                ' later split passes.
                Dim depositTerm As Integer
                Dim intaxonTax As Boolean
                Dim wrongAcct As Boolean = False
                ' Walks every ticket line. A line belongs to this pass when its acct matches
                ' newAcct, or when deldoc is set. It is then written only during the primary
                ' account's pass, or when the line is flagged split.
                For Each rd As DataRow In Invoice.Tables(0).Rows
                    ' cTaxItemDesc is set to a stage name throughout the method. The Catch block
                    ' reports that name together with the last item description in ItemDesc, so an
                    ' error message shows which step failed.
                    cTaxItemDesc = "invoiceDetailLoop"

                    If rd.Item("acct") = newAcct Or deldoc = True Then

                        ' Clearing splitTaxData per ticket line means the split-tax pass below
                        ' writes only the taxes of the line just saved.
                        splitTaxData.Clear()
                        If newAcct = acct Or rd.Item("split") = True Then
                            ' The invoice_detail2 row holds the delivery-side data for the line:
                            ' price level, call date and time, beginning percent, truck and the
                            ' fee-cancelled flag. It uses the same invoice, account, date and seq
                            ' as the detail row, and it is saved first.
                            id = Data.invoice_detail.Newinvoice_detailRow
                            id2 = Data.invoice_detail2.Newinvoice_detail2Row
                            id2.id_account = newAcct
                            id2.id_invdate = rd.Item("date")
                            id2.id_invoice = inv
                            id2.id_seq = seq
                            id2.id_priceLevel = rd.Item("pricelevel")
                            ' Call date and time come from the pulled call. When no call was
                            ' pulled, the fixed values 0 and 2 are stored instead.
                            If _driverPulled = True Then
                                id2.id_callDate = _callDate
                                id2.id_callTime = _callTime
                            Else
                                id2.id_callDate = 0
                                id2.id_callTime = 2
                            End If

                            id2.id_beginningPercent = rd.Item("begPercent")
                            id2.id_truck = rd.Item("truck")
                            ' The fee-cancelled flag is "Y" or "N" only when a delivery fee item
                            ' is configured. Otherwise it is an empty string.
                            If My.Settings.DeliveryFeeItem.Trim <> "" Then
                                If _driverCancelledDeliveryFee = True Then
                                    id2.id_feecancelled = "Y"
                                Else
                                    id2.id_feecancelled = "N"
                                End If
                            Else
                                id2.id_feecancelled = ""
                            End If
                            Data.invoice_detail2.Rows.Add(id2)
                            ta2.Update(id2)
                            id.id_invoice = inv
                            id.id_account = newAcct
                            id.id_invdate = rd.Item("date")
                            id.id_duedate = rd.Item("due")
                            id.id_seq = seq
                            id.id_item = rd.Item("item")
                            ' The transfer item is looked up only when inventory transfers are
                            ' enabled. It is stored only when the item master returns a non-empty
                            ' value.
                            If My.Settings.InventoryTransferItems = True Then
                                cTaxItemDesc = "transferItem"
                                If Item_masterTableAdapter.TransferItem(rd.Item("item")) <> "" Then
                                    id.id_transferitem = Item_masterTableAdapter.TransferItem(rd.Item("item"))
                                End If
                            End If

                            cTaxItemDesc = "itemDesc"
                            id.id_desc = rd.Item("desc")
                            ItemDesc = id.id_desc
                            cTaxItemDesc = "itemDescSet"
                            ' A tax code is stored only when both taxcode and exempt are non-null
                            ' and differ. For example, taxcode "ST" with exempt "ST" leaves
                            ' id_taxcode unset.
                            If IsDBNull(rd.Item("taxcode")) = False Then
                                If IsDBNull(rd.Item("exempt")) = False Then
                                    If rd.Item("taxcode") <> rd.Item("exempt") Then
                                        id.id_taxcode = rd.Item("taxcode")
                                    End If
                                End If
                            End If

                            ' id_ddcno holds the primary account on product and tax lines,
                            ' including lines booked to other split accounts. The fuel call lookup
                            ' below also uses it.
                            id.id_ddcno = acct

                            id.id_qty = rd.Item("qty")
                            ' FormatNumber rounds the amount to two decimals before it is added to
                            ' itotal. For example, 123.456 becomes 123.46.
                            id.id_amt = FormatNumber(rd.Item("amt"), 2)
                            id.id_upr = rd.Item("upr")
                            id.id_contract = rd.Item("contract")
                            id.id_ctype = rd.Item("ctype")
                            id.id_trancode = rd.Item("tran")

                            ' When the primary account is the bill-to, the line keeps its own
                            ' type. Otherwise, a split account flagged for budget billing gets
                            ' type "B".
                            If acct = ComboBillTo.SelectedValue Then
                                id.id_trantype = rd.Item("type")
                            Else
                                If isBudgetBill = True Then
                                    id.id_trantype = "B"
                                Else
                                    id.id_trantype = rd.Item("type")
                                End If
                            End If

                            ' A null pay column becomes an empty pay type.
                            Dim paytype As String = ""
                            If IsDBNull(rd.Item("pay")) = False Then
                                paytype = rd.Item("pay")
                            Else
                                paytype = ""
                            End If

                            id.id_paytype = paytype

                            id.id_tank = rd.Item("tank")
                            id.id_driver = rd.Item("driver")

                            ' tdlodn holds the contract account only on contract lines. Contract 0
                            ' stores 0.
                            If id.id_contract = 0 Then
                                id.id_tdlodn = 0
                            Else
                                id.id_tdlodn = rd.Item("contractAcct")
                            End If

                            ' The fill flag and coordinates are recorded only on lines of the
                            ' primary account or the bill-to account. Other split accounts leave
                            ' them unset.
                            If acct = newAcct Or newAcct = ComboBillTo.SelectedValue Then
                                id.id_full = rd.Item("full")
                                id.id_lat = rd.Item("latitude")
                                id.id_long = rd.Item("longitude")
                            End If
                            If My.Settings.EnergyAutoUpdateFuelCalls And _driverPulled = True Then 'More flexibility for closing calls.
                                ' The closing text names the driver, the invoice and the current
                                ' time. Exactly one matching call is read and edited directly.
                                ' Zero or several matches use the mark-delivered queries, which
                                ' update every call that fits.
                                cTaxItemDesc = "updateClosingCallInfo"
                                Dim closingInfo As String = String.Format("Driver: {0} Invoice: {1} Date: {2}", TextDriver.Text.Trim, inv, Now.ToString)
                                Dim taFuelCalls As New dataTableAdapters.fuel_callsTableAdapter
                                Dim dtFuelCalls As New data.fuel_callsDataTable
                                taFuelCalls.Fill_One_Call(dtFuelCalls, id.id_ddcno, id.id_tank, _callDate, _callTime)
                                If dtFuelCalls.Rows.Count = 1 Then
                                    Dim fRow As data.fuel_callsRow = dtFuelCalls.Rows(0)
                                    Dim backComment As String = ""
                                    Try
                                        If fRow.Isfc_commentBackNull = False Then
                                            backComment = fRow.fc_commentBack
                                        End If
                                    Catch ex As Exception
                                    End Try
                                    ' Here only the closing info is rewritten. The inner format
                                    ' uses only {1} and {2}, so the text is the back comment, " -
                                    ' ", then "Invoice: n Date: now", without the driver. For
                                    ' example, back comment "left tag" and invoice 1234 give "left
                                    ' tag - Invoice: 1234 Date: ...". A back comment containing
                                    ' "skipped leak test" is replaced with this text as well.
                                    If fRow.fc_status = -2 Then 'written off by driver don't update call status.
                                        closingInfo = String.Format("{0} - {1}", backComment, String.Format("Invoice: {1} Date: {2}", TextDriver.Text.Trim, inv, Now.ToString))
                                        fRow.fc_closingInfo = closingInfo
                                        If backComment.Contains("skipped leak test") = True Then
                                            fRow.fc_commentBack = closingInfo
                                        End If
                                        taFuelCalls.Update(fRow)
                                    Else
                                        ' A non-blank _callID selects the call by its ID.
                                        ' Otherwise the call is matched by account, tank, call
                                        ' date and call time. Both queries also record today's
                                        ' date as yyyyMMdd, the invoice number and the current
                                        ' user.
                                        If _callID.Trim = "" Then
                                            Fuel_callsTableAdapter.MarkCallDeliveredWithClosingInfoAndStatus(closingInfo,
                                                                                                         Date.Now.ToString("yyyyMMdd"),
                                                                                                         inv,
                                                                                                         My.Settings.user,
                                                                                                         id.id_ddcno,
                                                                                                         id.id_tank,
                                                                                                         _callDate,
                                                                                                         _callTime)
                                        Else
                                            Fuel_callsTableAdapter.MarkCallDeliveredWithClosingInfoAndStatusCallID(closingInfo.Trim,
                                                                                                           Date.Now.ToString("yyyyMMdd"),
                                                                                                         inv,
                                                                                                         My.Settings.user,
                                                                                                         id.id_ddcno,
                                                                                                         id.id_tank,
                                                                                                         _callID.Trim)
                                        End If
                                    End If
                                Else
                                    If _callID.Trim = "" Then 'Since id.id_state field doesn't seem to be unique anymore, update ALL calls with the appropriate dd, tank, date, time.
                                        Fuel_callsTableAdapter.MarkCallDeliveredWithClosingInfoAndStatus(closingInfo,
                                                                                             Date.Now.ToString("yyyyMMdd"),
                                                                                             inv,
                                                                                             My.Settings.user,
                                                                                             id.id_ddcno,
                                                                                             id.id_tank,
                                                                                             _callDate,
                                                                                             _callTime)
                                    Else
                                        Fuel_callsTableAdapter.MarkCallDeliveredWithClosingInfoAndStatusCallID(closingInfo.Trim,
                                                                                                           Date.Now.ToString("yyyyMMdd"),
                                                                                         inv,
                                                                                         My.Settings.user,
                                                                                         id.id_ddcno,
                                                                                         id.id_tank,
                                                                                         _callID.Trim)
                                    End If
                                End If
                            End If


                            cTaxItemDesc = "term"
                            ' The term, location, discount, meter and sales GL are copied from the
                            ' ticket line. The inventory date is derived from the item and the
                            ' line date by EnergyHelpers.InventoryDate.
                            id.id_term = rd.Item("term")
                            id.id_loc = rd.Item("loc")
                            id.id_discount = rd.Item("discount")
                            id.id_idate = EnergyHelpers.InventoryDate(rd.Item("item"), rd.Item("date"))
                            id.id_meter = rd.Item("meter")
                            id.id_salesgl = rd.Item("gl")

                            If IsDBNull(rd.Item("taxcode")) = False Then
                                If IsDBNull(rd.Item("exempt")) = False Then
                                    If rd.Item("taxcode") <> rd.Item("exempt") Then
                                        id.id_taxcode = rd.Item("taxcode")
                                    End If
                                End If
                            End If

                            ' id_billto is set only on the bill-to account's own lines, and only
                            ' when the selected account differs from the bill-to. Every generated
                            ' line below follows the same rule.
                            If ComboBillTo.SelectedValue = newAcct Then
                                If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue Then
                                    id.id_billto = ComboBillTo.SelectedValue
                                End If
                            End If

                            ' NewSalesGL is read from the item master for a taxed line when tax GL
                            ' replacement is on and the item is not the special-use tax item. It
                            ' is not cleared, so it carries over to later lines and passes. It is
                            ' applied to split "Q" tax lines and passed to ContractTax.
                            If IsDBNull(rd.Item("taxcode")) = False Then
                                If rd.Item("taxcode") <> Nothing And My.Settings.EnergyReplaceTaxGL = True Then
                                    If My.Settings.EnergyReplaceTaxGL = True Then 'code for adding GL for specific item
                                        If My.Settings.EnergySpecialUseTaxItem <> Nothing And id.id_item <> My.Settings.EnergySpecialUseTaxItem Then
                                            NewSalesGL = Item_masterTableAdapter.SalesGL(rd.Item("item"))
                                        End If
                                    End If
                                End If
                            End If
                            ' itotal gets the rounded line amount. The header's amount and balance
                            ' are taken from this total.
                            Itotal += id.id_amt

                            ' Deposit lines, except the fuel surcharge item, add their quantity to
                            ' ProductsRowCount and depUPR × qty to DepUPR. For example, two
                            ' deposit lines of qty 2 and 3 at depUPR 4.50 give 5 and 22.50. These
                            ' totals drive the deposit or money-down lines written after the
                            ' taxes.
                            If rd.Item("deposit") = True And id.id_item <> My.Settings.EnergyFuelSurchargeItem Then

                                ProductsRowCount += id.id_qty

                                depositTerm = id.id_term
                                DepUPR += rd.Item("depUPR") * id.id_qty

                            End If
                            ' When tax discounts are allowed, r takes this line's discount. r is
                            ' not reset between lines or passes, and every generated tax line
                            ' reuses it.
                            If My.Settings.AllowTaxDiscounts = True Then
                                r = rd.Item("discount")
                            End If
                            ' Every line of the save gets the same HHmmss timestamp, taken from
                            ' _invoiceTimestamp.
                            id.id_timestamp = _invoiceTimestamp.ToString("HHmmss")
                            ' A tran code of "9" becomes "2" when _foundPPContract is False. The
                            ' same check is repeated before each insert in this method.
                            If id.id_trancode = "9" And _foundPPContract = False Then
                                id.id_trancode = "2"
                            End If
                            ' _lastTranCode follows the code of the latest saved line. The
                            ' meter-block and sniff-test lines reuse it.
                            _lastTranCode = id.id_trancode
                            Data.invoice_detail.Rows.Add(id)
                            ta.Update(id)
                            seq += 1

                            If IsDBNull(rd.Item("taxcode")) = False Then

                                If rd.Item("taxcode") <> Nothing Then
                                    ' Helpers.TaxLineData folds this line's tax code, quantity,
                                    ' amount and exemption into both tax tables. It also receives
                                    ' taxontax_data, the number of split rows and the current pass
                                    ' number, and returns the updated table.
                                    TaxOnTaxData = Helpers.TaxLineData(TaxOnTaxData, rd.Item("taxcode"), id.id_qty, id.id_amt, rd.Item("exempt"), taxontax_data, Invoice.Tables("split_detail").Rows.Count, pCount)
                                    splitTaxData = Helpers.TaxLineData(splitTaxData, rd.Item("taxcode"), id.id_qty, id.id_amt, rd.Item("exempt"), taxontax_data, Invoice.Tables("split_detail").Rows.Count, pCount)
                                End If
                            End If
                            ' A tran 9 line switches on the ContractTax routing for the taxes
                            ' written after it.
                            If rd.Item("tran") = 9 Then
                                intaxonTax = True
                            End If

                            ' In split-tax mode, type "Q" taxes are written right after the line
                            ' that caused them. Type "A" taxes wait for the pass-wide loop after
                            ' the ticket lines.
                            If My.Settings.EnergySplitTax = True Then

                                For Each xr As DataRow In splitTaxData.Rows
                                    If xr.Item("type") = "Q" Then

                                        itaxAmt = xr.Item("amt")
                                        itaxQty = xr.Item("qty")
                                        itaxUpr = xr.Item("upr")

                                        ' With contract rows loaded and a tran 9 line seen, the
                                        ' tax goes through ContractTax instead of becoming a plain
                                        ' detail line. A null or "TAX" description is replaced by
                                        ' the item's description at its location. If that lookup
                                        ' throws, the description falls back to "TAX".
                                        If Data.contract_master.Rows.Count <> 0 And intaxonTax = True Then
                                            Dim blnD As Boolean = False
                                            If IsDBNull(xr.Item("desc")) = True Then
                                                blnD = True
                                            Else
                                                newDesc = xr.Item("desc")
                                            End If
                                            If blnD = True Or newDesc = "TAX" Then
                                                Try
                                                    newDesc = Item_masterTableAdapter.ItemDescLocation(id.id_item, id.id_loc)
                                                Catch ex As Exception
                                                    newDesc = "TAX"
                                                End Try
                                            Else
                                                newDesc = xr.Item("desc")

                                            End If
                                            ContractTax(ta, newAcct, inv, xr.Item("item"), newDesc, NewSalesGL, itaxQty, itaxAmt, itaxUpr, blanketContract, contract_UPR)
                                        Else
                                            ' A plain tax line takes its item and description from
                                            ' the tax data. Dates, tran code and type, pay type,
                                            ' term, location and driver come from the form. Tank,
                                            ' fill and coordinates are zero, the GL location is
                                            ' the sales-tax location from settings, and id_tax is
                                            ' 1.
                                            id = Data.invoice_detail.Newinvoice_detailRow
                                            id.id_ddcno = acct
                                            id.id_invoice = inv
                                            id.id_account = newAcct
                                            id.id_invdate = DateTimeInv.Value.ToShortDateString
                                            id.id_duedate = DateTimeDue.Value.ToShortDateString
                                            id.id_seq = seq
                                            id.id_item = xr.Item("item")
                                            If My.Settings.InventoryTransferItems = True Then
                                                If Item_masterTableAdapter.TransferItem(xr.Item("item")) <> "" Then
                                                    id.id_transferitem = Item_masterTableAdapter.TransferItem(xr.Item("item"))
                                                End If
                                            End If
                                            Dim blnD As Boolean = False
                                            If IsDBNull(xr.Item("desc")) = True Then
                                                blnD = True
                                            Else
                                                newDesc = xr.Item("desc")
                                            End If
                                            If blnD = True Or newDesc = "TAX" Then
                                                Try
                                                    newDesc = Item_masterTableAdapter.ItemDescLocation(id.id_item, id.id_loc)
                                                Catch ex As Exception
                                                    newDesc = "TAX"
                                                End Try
                                            Else
                                                newDesc = xr.Item("desc")

                                            End If


                                            id.id_desc = newDesc

                                            Dim trw As DataRow = taxontax_data.Rows.Find(New Object() {xr.Item("item")})
                                            If Not IsNothing(trw) Then
                                                id.id_amt = FormatNumber(itaxAmt + trw.Item("tot_amt"), 2)
                                            End If
                                            ' With ShowTaxRates, the first tax code whose tc_item
                                            ' matches sets quantity and unit price. The unit price
                                            ' is amount over quantity to five places; for example,
                                            ' 12.50 over 250 gives 0.05000. Type "A" codes get 0
                                            ' and 0 when tax-on-tax is calculated. Without
                                            ' ShowTaxRates, both are 0.
                                            If My.Settings.ShowTaxRates = True Then
                                                For Each row3 As data.tax_codesRow In Data.tax_codes.Rows
                                                    If row3.tc_item = xr.Item("item") Then
                                                        If row3.tc_type = "A" Then

                                                            If My.Settings.EnergyCalcTaxOnTax = False Then

                                                                id.id_upr = FormatNumber(itaxAmt / itaxQty, 5)
                                                                id.id_qty = itaxQty
                                                                Exit For

                                                            Else
                                                                id.id_qty = 0
                                                                id.id_upr = 0
                                                                Exit For

                                                            End If

                                                        Else
                                                            id.id_upr = FormatNumber(itaxAmt / itaxQty, 5)
                                                            If itaxAmt = 0 And itaxQty = 0 Then
                                                                wrongAcct = True
                                                            End If

                                                            id.id_qty = itaxQty
                                                            Exit For
                                                        End If
                                                    End If
                                                Next
                                                ' When a non-"A" rate has both amount and quantity
                                                ' zero, the line is not written. seq still advances,
                                                ' and the loop moves on to the next split tax row.
                                                If wrongAcct = True Then
                                                    seq += 1
                                                    wrongAcct = False
                                                    Continue For
                                                End If
                                            Else
                                                id.id_qty = 0
                                                id.id_upr = 0
                                            End If
                                            ' The amount written here is itaxAmt rounded to two
                                            ' places.
                                            id.id_amt = FormatNumber(itaxAmt, 2)
                                            id.id_contract = 0
                                            id.id_ctype = ""
                                            id.id_trancode = ComboTranCode.SelectedValue
                                            id.id_trantype = ComboTranType.SelectedValue

                                            If ComboPayType.SelectedIndex <> -1 Then
                                                id.id_paytype = ComboPayType.SelectedValue
                                            Else
                                                id.id_paytype = ""
                                            End If

                                            id.id_term = ComboTerm.SelectedValue
                                            id.id_loc = TextLocation.Text
                                            id.id_glloc = My.Settings.LocSalesTax
                                            id.id_discount = r
                                            id.id_tank = 0
                                            id.id_driver = TextDriver.Text
                                            id.id_full = 0
                                            id.id_lat = 0
                                            id.id_long = 0

                                            ' The inventory date is today, unless the invoice date
                                            ' was changed on the form; then it is that date.
                                            If isDateChange = False Then
                                                id.id_idate = Now.ToShortDateString
                                            Else
                                                id.id_idate = DateTimeInv.Value.ToShortDateString
                                            End If

                                            id.id_tax = 1

                                            If ComboBillTo.SelectedValue = newAcct Then
                                                If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue Then
                                                    id.id_billto = ComboBillTo.SelectedValue
                                                End If
                                            End If

                                            ' tdlodn comes from the contract account of the ticket
                                            ' line that produced this tax.
                                            id.id_tdlodn = rd.Item("contractAcct")

                                            If My.Settings.EnergyReplaceTaxGL = True Then
                                                If My.Settings.EnergySpecialUseTaxItem <> Nothing And id.id_item <> My.Settings.EnergySpecialUseTaxItem Then
                                                    id.id_salesgl = NewSalesGL
                                                End If
                                            End If

                                            Itotal += id.id_amt

                                            id.id_timestamp = _invoiceTimestamp.ToString("HHmmss")
                                            If id.id_trancode = "9" And _foundPPContract = False Then
                                                id.id_trancode = "2"
                                            End If
                                            Data.invoice_detail.Rows.Add(id)
                                            ta.Update(id)
                                            _lastTranCode = id.id_trancode
                                            seq += 1
                                        End If
                                    End If

                                Next
                            End If
                        End If
                    Else
                        Continue For
                    End If

                Next
                ' After all ticket lines of the pass, the accumulated taxes are written. In
                ' split-tax mode only type "A" rows are handled here, because type "Q" rows were
                ' already written line by line.
                If My.Settings.EnergySplitTax = True Then
                    cTaxItemDesc = "splitTaxes"
                    For Each xr As DataRow In TaxOnTaxData.Rows
                        If xr.Item("type") = "A" Then

                            itaxAmt = xr.Item("amt")
                            itaxQty = xr.Item("qty")
                            itaxUpr = xr.Item("upr")

                            If Data.contract_master.Rows.Count <> 0 And intaxonTax = True Then
                                Dim blnD As Boolean = False
                                If IsDBNull(xr.Item("desc")) = True Then
                                    blnD = True
                                Else
                                    newDesc = xr.Item("desc")
                                End If
                                If blnD = True Or newDesc = "TAX" Then
                                    Try
                                        ' In this contract branch, id still refers to the last row
                                        ' written. The description lookup therefore uses that
                                        ' row's item and location.
                                        newDesc = Item_masterTableAdapter.ItemDescLocation(id.id_item, id.id_loc)
                                    Catch ex As Exception
                                        newDesc = "TAX"
                                    End Try
                                Else
                                    newDesc = xr.Item("desc")

                                End If

                                id.id_desc = newDesc
                                ContractTax(ta, newAcct, inv, xr.Item("item"), newDesc, NewSalesGL, itaxQty, itaxAmt, itaxUpr, blanketContract, contract_UPR)
                            Else
                                id = Data.invoice_detail.Newinvoice_detailRow
                                id.id_ddcno = acct
                                id.id_invoice = inv
                                id.id_account = newAcct
                                id.id_invdate = DateTimeInv.Value.ToShortDateString
                                id.id_duedate = DateTimeDue.Value.ToShortDateString
                                id.id_seq = seq
                                id.id_item = xr.Item("item")
                                If My.Settings.InventoryTransferItems = True Then
                                    If Item_masterTableAdapter.TransferItem(xr.Item("item")) <> "" Then
                                        id.id_transferitem = Item_masterTableAdapter.TransferItem(xr.Item("item"))
                                    End If
                                End If

                                Dim blnD As Boolean = False
                                If IsDBNull(xr.Item("desc")) = True Then
                                    blnD = True
                                Else
                                    newDesc = xr.Item("desc")
                                End If
                                If blnD = True Or newDesc = "TAX" Then
                                    Try
                                        newDesc = Item_masterTableAdapter.ItemDescLocation(id.id_item, id.id_loc)
                                    Catch ex As Exception
                                        newDesc = "TAX"
                                    End Try
                                Else
                                    newDesc = xr.Item("desc")

                                End If

                                id.id_desc = newDesc

                                ' If taxontax_data has a total for the item, it is added to the
                                ' tax amount; for example, 3.20 plus a tot_amt of 0.16 gives 3.36.
                                ' Otherwise the plain tax amount is used.
                                Dim trw As DataRow = taxontax_data.Rows.Find(New Object() {xr.Item("item")})
                                If Not IsNothing(trw) Then
                                    id.id_amt = FormatNumber(itaxAmt + trw.Item("tot_amt"), 2)
                                Else
                                    id.id_amt = FormatNumber(itaxAmt, 2)
                                End If
                                If My.Settings.ShowTaxRates = True Then
                                    For Each row3 As data.tax_codesRow In Data.tax_codes.Rows
                                        If row3.tc_item = xr.Item("item") Then
                                            If row3.tc_type = "A" Then

                                                If My.Settings.EnergyCalcTaxOnTax = False Then

                                                    id.id_upr = FormatNumber(itaxAmt / itaxQty, 5)
                                                    id.id_qty = itaxQty
                                                    Exit For

                                                Else
                                                    id.id_qty = 0
                                                    id.id_upr = 0
                                                    Exit For

                                                End If

                                            Else
                                                ' For non-"A" rate types, quantity and unit price
                                                ' come straight from the accumulated tax data.
                                                id.id_qty = itaxQty
                                                id.id_upr = FormatNumber(itaxAmt / itaxQty, 5)
                                                Exit For

                                            End If
                                        End If
                                    Next
                                Else

                                    id.id_qty = 0
                                    id.id_upr = 0
                                End If
                                id.id_contract = 0
                                id.id_ctype = ""
                                id.id_trancode = ComboTranCode.SelectedValue
                                id.id_trantype = ComboTranType.SelectedValue

                                If ComboPayType.SelectedIndex <> -1 Then
                                    id.id_paytype = ComboPayType.SelectedValue
                                Else
                                    id.id_paytype = ""
                                End If

                                id.id_term = ComboTerm.SelectedValue
                                id.id_loc = TextLocation.Text
                                id.id_glloc = My.Settings.LocSalesTax
                                id.id_discount = r
                                id.id_tank = 0
                                id.id_driver = TextDriver.Text
                                id.id_full = 0
                                id.id_lat = 0
                                id.id_long = 0

                                If isDateChange = False Then
                                    id.id_idate = Now.ToShortDateString
                                Else
                                    id.id_idate = DateTimeInv.Value.ToShortDateString
                                End If

                                id.id_tax = 1

                                ' Unlike the offset line, this tax line is counted in itotal and
                                ' advances seq.
                                itotal += id.id_amt
                                id.id_timestamp = _invoiceTimestamp.ToString("HHmmss")
                                If id.id_trancode = "9" And _foundPPContract = False Then
                                    id.id_trancode = "2"
                                End If
                                _lastTranCode = id.id_trancode
                                Data.invoice_detail.Rows.Add(id)
                                ta.Update(id)
                                seq += 1


                            End If
                        End If
                    Next
                Else
                    ' Without split-tax mode, every accumulated tax row, of any type, is written
                    ' once per pass after the ticket lines.
                    cTaxItemDesc = "normalTaxes"
                    For Each xr As DataRow In TaxOnTaxData.Rows

                        itaxAmt = xr.Item("amt")
                        itaxQty = xr.Item("qty")
                        itaxUpr = xr.Item("upr")

                        ' This is the same contract routing as the split-tax branches. Here the
                        ' description goes into SalesDesc, and a Nothing result from the lookup
                        ' also falls back to "TAX".
                        If Data.contract_master.Rows.Count <> 0 And intaxonTax = True Then
                            ' A lookup happens when this line's desc is "TAX" or null.
                            If IsDBNull(xr.Item("desc")) = True OrElse xr.Item("desc") = "TAX" Then
                                Try
                                    SalesDesc = Item_masterTableAdapter.ItemDescLocation(id.id_item, id.id_loc)
                                    If IsNothing(SalesDesc) Then : SalesDesc = "TAX" : End If
                                Catch ex As Exception
                                    SalesDesc = "TAX"
                                End Try
                            Else
                                SalesDesc = xr.Item("desc")

                            End If
                            ContractTax(ta, newAcct, inv, xr.Item("item"), SalesDesc, NewSalesGL, itaxQty, itaxAmt, itaxUpr, blanketContract, contract_UPR)
                        Else
                            id = Data.invoice_detail.Newinvoice_detailRow
                            id.id_ddcno = acct
                            id.id_invoice = inv
                            id.id_account = newAcct
                            id.id_invdate = DateTimeInv.Value.ToShortDateString
                            id.id_duedate = DateTimeDue.Value.ToShortDateString
                            id.id_seq = seq
                            id.id_item = xr.Item("item")
                            If My.Settings.InventoryTransferItems = True Then
                                If Item_masterTableAdapter.TransferItem(xr.Item("item")) <> "" Then
                                    id.id_transferitem = Item_masterTableAdapter.TransferItem(xr.Item("item"))
                                End If
                            End If
                            ' TaxDesc is likewise looked up when this line's desc is "TAX" or null.
                            If IsDBNull(xr.Item("desc")) = True OrElse xr.Item("desc") = "TAX" Then
                                Try

                                    TaxDesc = Item_masterTableAdapter.ItemDescLocation(id.id_item, id.id_loc)
                                    If IsNothing(TaxDesc) Then : TaxDesc = "TAX" : End If
                                Catch ex As Exception
                                    TaxDesc = "TAX"
                                End Try
                            Else
                                TaxDesc = xr.Item("desc")

                            End If

                            id.id_desc = TaxDesc
                            ' The tax-on-tax total for the item, when found, is added to the
                            ' amount in the same way as in split-tax mode.
                            Dim trw As DataRow = taxontax_data.Rows.Find(New Object() {xr.Item("item")})
                            If Not IsNothing(trw) Then
                                id.id_amt = FormatNumber(itaxAmt + trw.Item("tot_amt"), 2)
                            Else
                                id.id_amt = FormatNumber(itaxAmt, 2)
                            End If

                            ' The quantity and unit price rules match the split-tax loop. With
                            ' ShowTaxRates off, both are zero.
                            If My.Settings.ShowTaxRates = True Then
                                For Each row3 As data.tax_codesRow In Data.tax_codes.Rows
                                    If row3.tc_item = xr.Item("item") Then
                                        If row3.tc_type = "A" Then
                                            If My.Settings.EnergyCalcTaxOnTax = False Then

                                                id.id_upr = FormatNumber(itaxAmt / itaxQty, 5)
                                                id.id_qty = itaxQty
                                                Exit For
                                            Else

                                                id.id_qty = 0
                                                id.id_upr = 0
                                                Exit For
                                            End If
                                        Else
                                            id.id_upr = FormatNumber(itaxAmt / itaxQty, 5)
                                            id.id_qty = itaxQty
                                            Exit For
                                        End If

                                    End If
                                Next
                            Else
                                id.id_qty = 0
                                id.id_upr = 0
                            End If

                            id.id_contract = 0
                            id.id_ctype = ""
                            id.id_trancode = ComboTranCode.SelectedValue
                            id.id_trantype = ComboTranType.SelectedValue

                            If ComboPayType.SelectedIndex <> -1 Then
                                id.id_paytype = ComboPayType.SelectedValue
                            Else
                                id.id_paytype = ""
                            End If

                            id.id_term = ComboTerm.SelectedValue
                            id.id_loc = TextLocation.Text
                            id.id_glloc = My.Settings.LocSalesTax
                            id.id_discount = r
                            id.id_tank = 0
                            id.id_driver = TextDriver.Text
                            id.id_full = 0
                            id.id_lat = 0
                            id.id_long = 0

                            If isDateChange = False Then
                                id.id_idate = Now.ToShortDateString
                            Else
                                id.id_idate = DateTimeInv.Value.ToShortDateString
                            End If

                            id.id_tax = 1

                            If ComboBillTo.SelectedValue = newAcct Then
                                If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue Then
                                    id.id_billto = ComboBillTo.SelectedValue
                                End If
                            End If

                            Itotal += id.id_amt
                            id.id_timestamp = _invoiceTimestamp.ToString("HHmmss")
                            If id.id_trancode = "9" And _foundPPContract = False Then
                                id.id_trancode = "2"
                            End If
                            Data.invoice_detail.Rows.Add(id)
                            ta.Update(id)
                            _lastTranCode = id.id_trancode
                            seq += 1

                        End If
                    Next
                End If

                ' Separate tax-on-tax lines are written only when tax-on-tax calculation and split
                ' tax-on-tax are both on and there is exactly one split row. Entries with tot_used
                ' = 1 are skipped. The others become lines with qty 0 and unit price 0 that carry
                ' tot_amt.
                If My.Settings.EnergyCalcTaxOnTax = True And Invoice.Tables("split_detail").Rows.Count = 1 And My.Settings.splitTaxOnTax = True Then
                    cTaxItemDesc = "taxOntax"
                    For Each xr As DataRow In taxontax_data.Rows
                        If xr.Item("tot_used") = 1 Then
                            Continue For
                        Else
                            id = Data.invoice_detail.Newinvoice_detailRow
                            id.id_ddcno = acct
                            id.id_invoice = inv
                            id.id_account = newAcct
                            id.id_invdate = DateTimeInv.Value.ToShortDateString
                            id.id_duedate = DateTimeDue.Value.ToShortDateString
                            id.id_seq = seq
                            id.id_item = xr.Item("tot_item")
                            Dim newID As String
                            Try
                                ' The description is looked up first at the sales location from
                                ' settings. If that gives "TAX", Nothing or an error, a second
                                ' lookup uses the line's location.
                                newID = Item_masterTableAdapter.ItemDescLocation(id.id_item, My.Settings.LocSales)
                                If IsNothing(newID) Then : newID = "TAX" : End If
                            Catch ex As Exception
                                newID = "TAX"
                            End Try

                            If newID = "TAX" Then
                                Try
                                    newID = Item_masterTableAdapter.ItemDescLocation(id.id_item, id.id_loc)
                                    If IsNothing(newID) Then : newID = "TAX" : End If
                                Catch ex As Exception
                                    newID = "TAX"
                                End Try
                            End If

                            id.id_desc = newID
                            id.id_upr = 0
                            id.id_amt = FormatNumber(xr.Item("tot_amt"), 2)
                            id.id_qty = 0
                            id.id_contract = 0
                            id.id_ctype = ""
                            id.id_trancode = ComboTranCode.SelectedValue
                            id.id_trantype = ComboTranType.SelectedValue

                            If ComboPayType.SelectedIndex <> -1 Then
                                id.id_paytype = ComboPayType.SelectedValue
                            Else
                                id.id_paytype = ""
                            End If

                            id.id_term = ComboTerm.SelectedValue
                            id.id_loc = TextLocation.Text
                            id.id_glloc = My.Settings.LocSalesTax
                            id.id_discount = r
                            id.id_tank = 0
                            id.id_driver = TextDriver.Text
                            id.id_full = 0
                            id.id_lat = 0
                            id.id_long = 0

                            If isDateChange = False Then
                                id.id_idate = Now.ToShortDateString
                            Else
                                id.id_idate = DateTimeInv.Value.ToShortDateString
                            End If

                            id.id_tax = 1

                            If ComboBillTo.SelectedValue = newAcct Then
                                If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue Then
                                    id.id_billto = ComboBillTo.SelectedValue
                                End If
                            End If
                            itotal += id.id_amt
                            id.id_timestamp = _invoiceTimestamp.ToString("HHmmss")
                            If id.id_trancode = "9" And _foundPPContract = False Then
                                id.id_trancode = "2"
                            End If
                            Data.invoice_detail.Rows.Add(id)
                            ta.Update(id)
                            _lastTranCode = id.id_trancode
                            seq += 1

                        End If
                    Next
                End If
                ' Any deposit quantity adds a credit line. Without money down, the credit is
                ' quantity × DepositRate, negated; for example, 5 × 10 gives -50.00 under the
                ' deposit item. With money down, it is DepUPR negated under sItem; for example,
                ' -22.50.
                If ProductsRowCount <> 0 Then
                    cTaxItemDesc = "deptQty"
                    id = Data.invoice_detail.Newinvoice_detailRow
                    id.id_ddcno = acct
                    id.id_invoice = inv
                    id.id_account = newAcct
                    id.id_invdate = DateTimeInv.Value.ToShortDateString
                    id.id_duedate = DateTimeDue.Value.ToShortDateString
                    id.id_seq = seq
                    If bMoneyDown = False Then
                        id.id_moneydown = 0
                        id.id_item = My.Settings.DepositItem
                        id.id_desc = Helpers.ItemDescription(My.Settings.DepositItem, ItemDescriptionType.InternalOnly)
                        id.id_amt = FormatNumber(ProductsRowCount * My.Settings.DepositRate * -1, 2)
                    Else
                        id.id_moneydown = 1
                        id.id_item = sItem
                        id.id_desc = Helpers.ItemDescription(sItem, ItemDescriptionType.InternalOnly)

                        ' DepUPR2 is subtracted from DepUPR only once per save. depchg blocks any
                        ' repeat, and the Finally block clears it.
                        If depchg = False Then
                            Depupr = Depupr - DepUPR2
                            depchg = True
                        End If

                        id.id_amt = FormatNumber(DepUPR * -1, 2)
                    End If

                    id.id_qty = 0
                    id.id_upr = 0
                    id.id_contract = 0
                    id.id_ctype = ""
                    id.id_trancode = ComboTranCode.SelectedValue
                    id.id_trantype = ComboTranType.SelectedValue

                    If ComboPayType.SelectedIndex <> -1 Then
                        id.id_paytype = ComboPayType.SelectedValue
                    Else
                        id.id_paytype = ""
                    End If

                    id.id_term = ComboTerm.SelectedValue
                    id.id_loc = TextLocation.Text
                    id.id_discount = 0
                    id.id_tank = 0
                    id.id_driver = TextDriver.Text
                    id.id_full = 0
                    id.id_lat = 0
                    id.id_long = 0

                    If isDateChange = False Then
                        id.id_idate = Now.ToShortDateString
                    Else
                        id.id_idate = DateTimeInv.Value.ToShortDateString
                    End If

                    Itotal += id.id_amt
                    id.id_timestamp = _invoiceTimestamp.ToString("HHmmss")
                    If id.id_trancode = "9" And _foundPPContract = False Then
                        id.id_trancode = "2"
                    End If
                    Data.invoice_detail.Rows.Add(id)
                    ta.Update(id)
                    seq += 1

                    If My.Settings.MoneyDownNoTerm = False Then 'code for placing money down without term on bottom of ticket, also added for ticket printing
                        ' The matching positive line goes at the fixed seq 900 with tran code "2"
                        ' and type "R". It uses the deposit term, or iTerm with money down. For
                        ' example, the -50.00 credit above is offset by +50.00 here. This line is
                        ' not added to itotal and does not advance seq.
                        id = Data.invoice_detail.Newinvoice_detailRow
                        id.id_invoice = inv
                        id.id_account = newAcct
                        id.id_invdate = DateTimeInv.Value.ToShortDateString
                        id.id_duedate = DateTimeDue.Value.ToShortDateString
                        id.id_seq = 900

                        If bMoneyDown = False Then

                            id.id_moneydown = 0
                            id.id_item = My.Settings.DepositItem
                            id.id_desc = Helpers.ItemDescription(My.Settings.DepositItem, ItemDescriptionType.InternalOnly)
                            id.id_amt = FormatNumber(ProductsRowCount * My.Settings.DepositRate, 2)
                            id.id_term = My.Settings.DepositTerm

                        Else
                            id.id_moneydown = 1
                            id.id_desc = Helpers.ItemDescription(sItem, ItemDescriptionType.InternalOnly)
                            id.id_item = sItem
                            id.id_amt = FormatNumber(DepUPR, 2)
                            id.id_term = iTerm
                        End If

                        id.id_qty = 0
                        id.id_upr = 0
                        id.id_contract = 0
                        id.id_ctype = ""
                        id.id_trancode = "2"
                        id.id_trantype = "R"

                        If ComboPayType.SelectedIndex <> -1 Then
                            id.id_paytype = ComboPayType.SelectedValue
                        Else
                            id.id_paytype = ""
                        End If

                        id.id_loc = TextLocation.Text
                        id.id_discount = 0
                        id.id_tank = 0
                        id.id_driver = TextDriver.Text
                        id.id_full = 0
                        id.id_lat = 0
                        id.id_long = 0

                        If isDateChange = False Then
                            id.id_idate = Now.ToShortDateString
                        Else
                            id.id_idate = DateTimeInv.Value.ToShortDateString
                        End If

                        id.id_timestamp = _invoiceTimestamp.ToString("HHmmss")
                        If id.id_trancode = "9" And _foundPPContract = False Then
                            id.id_trancode = "2"
                        End If
                        Data.invoice_detail.Rows.Add(id)
                        ta.Update(id)
                        _lastTranCode = id.id_trancode
                    End If
                End If

                ' A card convenience fee is added when calculateCCFees returns a non-zero value
                ' for the running total. The fee is one line with qty 1 and a unit price equal to
                ' the fee. It is added to itotal afterwards, so the header includes it. seq is not
                ' advanced.
                If calculateCCFees(Itotal) <> 0 Then
                    id = Data.invoice_detail.Newinvoice_detailRow
                    id.id_invoice = inv
                    id.id_account = newAcct
                    id.id_invdate = DateTimeInv.Value.ToShortDateString
                    id.id_duedate = DateTimeDue.Value.ToShortDateString
                    id.id_seq = seq
                    id.id_item = _ccFeeItem
                    ' The item's internal description replaces "Convenience Charge" when one
                    ' exists.
                    Dim ccdescription As String = "Convenience Charge"
                    If Not IsNothing(Helpers.ItemDescription(_ccFeeItem, ItemDescriptionType.InternalOnly)) Then
                        ccdescription = Helpers.ItemDescription(_ccFeeItem, ItemDescriptionType.InternalOnly)
                    End If
                    id.id_desc = ccdescription
                    id.id_loc = TextLocation.Text
                    id.id_discount = 0
                    id.id_tank = 0
                    id.id_driver = TextDriver.Text
                    id.id_full = 0
                    id.id_lat = 0
                    id.id_long = 0
                    id.id_amt = FormatNumber(calculateCCFees(Itotal), 2)
                    id.id_term = iTerm
                    id.id_contract = 0
                    id.id_ctype = ""
                    id.id_trancode = "1"
                    id.id_trantype = "R"
                    id.id_paytype = ComboPayType.SelectedValue
                    id.id_qty = 1
                    id.id_upr = FormatNumber(calculateCCFees(Itotal), 2)
                    id.id_idate = Now.ToShortDateString
                    id.id_timestamp = _invoiceTimestamp.ToString("HHmmss")
                    Itotal += calculateCCFees(Itotal)
                    If id.id_trancode = "9" And _foundPPContract = False Then
                        id.id_trancode = "2"
                    End If
                    Data.invoice_detail.Rows.Add(id)
                    ta.Update(id)

                End If
                ' The header for this split account is written after its lines. Amount and balance
                ' are both this pass's itotal, which includes any card fee but not the seq 900
                ' offset.
                ih = Data.invoice_header.Newinvoice_headerRow
                cTaxItemDesc = "invoiceHeader"

                If deldoc = True Then
                    ih.ih_delivery = 1
                End If

                ih.ih_invoice = inv
                ih.ih_account = newAcct
                ih.ih_invdate = DateTimeInv.Value.ToShortDateString
                ih.ih_modified = 1
                ih.ih_updated = Date.Now
                ih.ih_loc = TextLocation.Text
                ih.ih_duedate = DateTimeDue.Value.ToShortDateString

                ' With ForceUpperCase on, the three comments are stored in upper case.
                If ForceUpperCase = True Then
                    ih.ih_comment1 = UCase(TextComment1.Text)
                    ih.ih_comment2 = UCase(TextComment2.Text)
                    ih.ih_comment3 = UCase(TextComment3.Text)
                Else
                    ih.ih_comment1 = TextComment1.Text
                    ih.ih_comment2 = TextComment2.Text
                    ih.ih_comment3 = TextComment3.Text
                End If

                ' The check number is the one captured before the split loop, or whatever
                ' _checkNumber already held when no check prompt was shown.
                ih.ih_check = _checkNumber

                ih.ih_amount = Itotal
                ih.ih_balance = Itotal
                ih.ih_billthru = billthru
                ih.ih_driver = TextDriver.Text

                ' The PO is stored only when PO requirements are enforced.
                If My.Settings.EnforcePORequirements = True Then
                    ih.ih_po = PO
                End If

                ' The pulled-call and run-out states become 1/0 and "Y"/"N" on the header.
                If _driverPulled = True Then
                    ih.ih_pulled = 1
                Else
                    ih.ih_pulled = 0
                End If
                If _isRunOut = True Then
                    ih.ih_runout = "Y"
                Else
                    ih.ih_runout = "N"
                End If

                Data.invoice_header.Rows.Add(ih)

                ta3.Update(ih)

                ' Split tickets also record each account's share, taken from sd_percent, in
                ' invoice_splits.
                If CheckSplit.Checked = True Then
                    cTaxItemDesc = "splitDetail"
                    isp = Data.invoice_splits.Newinvoice_splitsRow
                    isp.is_invoice = inv
                    isp.is_account = newAcct
                    isp.is_invdate = DateTimeInv.Value.ToShortDateString
                    isp.is_percent = rw.Item("sd_percent")
                    Data.invoice_splits.Rows.Add(isp)

                    ta4.Update(isp)
                End If

                ' Once the primary pass is finished, its next free line number is kept for the
                ' sniff note. itotal and the deposit quantity are cleared before the next split
                ' account, and UpdateUsedContracts runs for the account just saved.
                If newAcct = acct Then primarySeq = seq
                itotal = 0
                ProductsRowCount = 0
                UpdateUsedContracts(newAcct)
            Next
            ' When the eCount interface sends its meter block, each non-blank comma-separated
            ' entry of _meterBlock becomes a text-only line on the primary account, numbered from
            ' 1000 upward. For example, "A,,B" gives 1000 "A" and 1001 "B".
            If My.Settings.EnableMidcom = True And My.Settings.MidcomInterface = "eCount" And My.Settings.sendEcountMeterBlockToiSeries = True Then
                cTaxItemDesc = "midcomEcount"
                If _meterBlock <> Nothing Then
                    Dim xseq As Int64 = 1000
                    Dim dList As String() = _meterBlock.Split(",")
                    For Each s In dList
                        If s.Trim = "" Then

                        Else
                            id = Data.invoice_detail.Newinvoice_detailRow
                            id.id_invoice = inv
                            id.id_account = acct
                            If Not IsDBNull(_lastTranCode) Then
                                id.id_trancode = _lastTranCode
                            Else
                                id.id_trancode = ComboTranCode.SelectedValue
                            End If
                            id.id_trantype = ComboTranType.SelectedValue
                            id.id_driver = TextDriver.Text
                            id.id_loc = TextLocation.Text
                            id.id_invdate = DateTimeInv.Value.ToShortDateString
                            id.id_duedate = DateTimeDue.Value.ToShortDateString
                            id.id_seq = xseq
                            id.id_desc = s
                            If id.id_trancode = "9" And _foundPPContract = False Then
                                id.id_trancode = "2"
                            End If

                            _lastTranCode = id.id_trancode
                            Data.invoice_detail.Rows.Add(id)
                            ta.Update(id)
                            xseq += 1
                        End If
                    Next
                End If
            End If
            If My.Settings.sniffTest = True Then
                cTaxItemDesc = "sniffTest"
                Dim s1 As String
                If MessageBox.Show("Sniff test performed?", "Sniff Test Completed?", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    s1 = "Sniff Test Performed"
                Else
                    s1 = "Sniff Test Not Performed"
                End If
                id = Data.invoice_detail.Newinvoice_detailRow
                id.id_invoice = inv
                id.id_account = acct
                If Not IsDBNull(_lastTranCode) Then
                    id.id_trancode = _lastTranCode
                Else
                    id.id_trancode = ComboTranCode.SelectedValue
                End If
                id.id_trantype = ComboTranType.SelectedValue
                id.id_driver = TextDriver.Text
                id.id_loc = TextLocation.Text
                id.id_invdate = DateTimeInv.Value.ToShortDateString
                id.id_duedate = DateTimeDue.Value.ToShortDateString
                id.id_seq = primarySeq + 1
                id.id_desc = s1
                If id.id_trancode = "9" And _foundPPContract = False Then
                    id.id_trancode = "2"
                End If

                Data.invoice_detail.Rows.Add(id)
                ta.Update(id)

            End If

            ' printSplit records whether any device has printed. It is set only once, before the
            ' loop, and is not reset per split. As a result, the next-ticket prompts appear only
            ' from the second printed ticket on. The fallback PrintSEI runs only while nothing has
            ' printed for this split or an earlier one.
            printSplit = False


            For Each splitRow As DataRow In Invoice.Tables("split_detail").Rows
                cTaxItemDesc = "print"

                ' The split account is derived the same way as in the save loop. thisAccount is
                ' rebuilt for each split before printing.
                If IsNumeric(splitRow.Item("sd_account")) = True Then
                    newAcct = splitRow.Item("sd_account")
                Else
                    newAcct = CLng(splitRow.Item(3))
                End If

                thisAccount = New AccountInfo(newAcct)

                ' For LC printing, the connection is opened when needed. Answering No to the
                ' next-ticket prompt stops printing for all remaining splits.
                If My.Settings.EnableLC = True And My.Settings.LCPrint = True Then
                    If EnergyHelpers.IntL.Connected = False Then
                        EnergyHelpers.IntL.OpenConnection(1, My.Settings.LCMeters)
                    End If

                    If EnergyHelpers.IntL.Connected = True Then
                        If printSplit = True And CheckSplit.Checked = True Then
                            If MessageBox.Show("Would you like to print the next split ticket?" & vbCrLf & "Please load a new ticket if you wish to continue.", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                Exit For
                            End If
                        End If
                        EnergyHelpers.PrintLEI(thisAccount, inv, newAcct, invdate, lastLCMeter, HasBillTo, ComboBillTo.SelectedValue, False)
                        printSplit = True
                    End If
                End If

                ' For Midcom printing, "MID:COM 8000" finishes the ticket after printing. With
                ' eCount, a started eCount delivery prints its lines and finishes; otherwise a
                ' no-delivery ticket is printed. With LogMidcom, the meter block is written to
                ' midcomout.txt in the application folder, replacing its previous contents.
                If My.Settings.EnableMidcom = True And My.Settings.MidcomPrint = True Then
                    If EnergyHelpers.IntM.Connected = False Then : EnergyHelpers.IntM.Open() : End If
                    If EnergyHelpers.IntM.Connected = True Then
                        EnergyHelpers.PrintMEI(thisAccount, inv, newAcct, invdate, headerprinted, HasBillTo, ComboBillTo.SelectedValue, False)
                        If My.Settings.MidcomInterface = "MID:COM 8000" Then
                            EnergyHelpers.IntM.FinishTicket()
                        End If
                        printSplit = True
                    End If

                    If My.Settings.MidcomInterface = "eCount" Then
                        If EnergyHelpers.IntE.Connected = False Then : EnergyHelpers.IntE.Open() : End If
                        If EnergyHelpers.IntE.Connected = True Then
                            If _startEcountClicked = True Then
                                EnergyHelpers.IntE.StartLines()
                                EnergyHelpers.PrintCEI(thisAccount, inv, newAcct, invdate, headerprinted, HasBillTo, ComboBillTo.SelectedValue)
                                EnergyHelpers.IntE.FinishTicket()
                            Else
                                EnergyHelpers.PrintCEINoDelivery(thisAccount, inv, newAcct, invdate, headerprinted)
                            End If


                            If My.Settings.LogMidcom Then
                                Dim fs As New StreamWriter(My.Application.Info.DirectoryPath & "/midcomout.txt")
                                fs.WriteLine(EnergyHelpers.IntE.MeterBlock)
                                fs.Flush()
                                fs.Close()
                            End If
                        End If
                        printSplit = True
                    End If
                Else
                    ' When Midcom is enabled but Midcom printing is off, the open ticket on the
                    ' chosen interface is still finished.
                    If My.Settings.EnableMidcom = True Then
                        Select Case My.Settings.MidcomInterface
                            Case "eCount"
                                EnergyHelpers.IntE.FinishTicket()
                            Case "MID:COM 8000"
                                EnergyHelpers.IntM.FinishTicket()

                        End Select
                    End If
                End If

                ' Neptune prints over the serial port, which is opened if it is closed. isPrinting
                ' is raised for the duration of the print and is also cleared in Finally.
                If My.Settings.EnableNeptune = True Then
                    If SerialPort.IsOpen = False Then
                        SerialPort.Open()
                    End If

                    isPrinting = True

                    EnergyHelpers.PrintNEI(thisAccount, inv, newAcct, invdate, SerialPort, False)
                    printSplit = True
                    isPrinting = False
                End If

                ' The Epson path uses the same next-ticket prompt as LC printing. Answering No
                ' ends the print loop.
                If My.Settings.EnableEpson = True Then
                    If printSplit = True And CheckSplit.Checked = True Then
                        If MessageBox.Show("Would you like to print the next split ticket?" & vbCrLf & "Please load a new ticket if you wish to continue.", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                            Exit For
                        End If
                    End If
                    EnergyHelpers.PrintEEI(thisAccount, inv, newAcct, invdate, HasBillTo, ComboBillTo.SelectedValue, False)
                    printSplit = True
                End If
                ' Ithaca printing receives iSeq, the 1-based position of the split being printed,
                ' and the last LC meter.
                If My.Settings.EnableIthaca = True Then
                    EnergyHelpers.PrintTEI(inv, newAcct, invdate, HasBillTo, ComboBillTo.SelectedValue, False, iSeq, lastLCMeter)
                    printSplit = True
                End If
                ' With no device enabled or connected, the ticket goes to PrintSEI.
                If printSplit = False Then
                    EnergyHelpers.PrintSEI(inv, newAcct, invdate, HasBillTo, ComboBillTo.SelectedValue, False)
                End If
                iSeq += 1

            Next

        Catch ex As Exception
            ' Reports the exception with the stage name from cTaxItemDesc and the last product
            ' description.
            Helpers.ShowEx(ex, False, cTaxItemDesc & " : Item Desc : " & ItemDesc)

        Finally
            ' The Finally block runs whether or not the save succeeded. It disposes the tables and
            ' adapters, then clears the PO, bill-to selection, money-down fields and depchg. It
            ' re-enables the account box so the next ticket starts clean.
            TaxOnTaxData.Dispose()
            ta.Dispose()
            ta3.Dispose()
            ta4.Dispose()

            tr = Nothing
            isPrinting = False

            id = Nothing
            ih = Nothing
            isp = Nothing
            PO = Nothing

            HasBillTo = False
            ComboBillTo.SelectedIndex = -1

            CheckBill2.Checked = False
            ComboAccount.Enabled = True
            iTerm = Nothing
            sItem = Nothing
            bMoneyDown = False
            dUPR = Nothing
            DepUPR = Nothing
            depchg = False


            ' _prevInv records inv before the next-invoice update. If inv still equals that value
            ' afterwards, the update is tried a second time, and _invoiceUpdated reflects the last
            ' attempt.
            _prevInv = inv
            If Helpers.UpdateNextInvoice(inv, deldoc) Then
                _invoiceUpdated = True
            Else
                _invoiceUpdated = False
            End If


            If _prevInv = inv Then
                If Helpers.UpdateNextInvoice(inv, deldoc) Then
                    _invoiceUpdated = True
                Else
                    _invoiceUpdated = False
                End If
            End If

            ' ResetTicket(False) runs last, after the invoice number update.
            ResetTicket(False)
        End Try

    End Sub
End Class
