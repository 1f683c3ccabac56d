' Saves the ticket held in the form's Invoice data set as invoice detail, header and split rows,
' and then prints one ticket per split account. SaveInvoice first finds an invoice number that has
' no stored rows. It then walks the split_detail table and, for each account, writes line items,
' tax lines and deposit lines through the table adapters, followed by a header carrying the summed
' total. Form fields (seq, itotal, depUPR, bMoneyDown, sItem, PO and others) are shared state that
' it reads, changes and clears. The Finally block always resets that state and calls
' UpdateNextInvoice and ResetTicket, even when a save step throws.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Linq
Imports BelmeNia.CSharpEnergy
Imports BelmeNia.CSharpEnergy.Helpers.Utilities
Imports BelmeNia.data
Imports BelmeNia.data.DataEntryRow
Imports BelmeNia.dataTableAdapters
Imports BelmeNia.EnergyHelpers
Imports BelmeNia.GlobalConstants
Imports BelmeNia.Helpers
Imports BelmeNia.Odbc
Imports Microsoft.VisualBasic.ApplicationServices
Imports MySql.Data.Types
Imports TaxCodeCalculator
Imports System.web
Imports System.Xml.Serialization

Partial Public Class RemoteInvoicing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' inv is ByVal, so a number advanced by the search below only reaches the caller through
    ''' My.Settings.InvoiceNext and the UpdateNextInvoice call in Finally. acct is the primary
    ''' account, and deldoc marks a delivery document.
    ''' </summary>
    Private Sub SaveInvoice(inv As Integer, acct As Long, invdate As Date, deldoc As Boolean)
        ' seq and itotal are form fields, so they are zeroed here to drop anything left over from
        ' an earlier save.
        seq = 0
        itotal = 0
        ' temp and site get the same six columns (item, desc, amt, upr, qty, type). The tax loops
        ' below read them by those names and pick rows by the type value "Q" or "A".
        Dim temp As New DataTable
        Dim site As New DataTable
        Dim ID As data.invoice_detailRow
        Dim IH As data.invoice_headerRow
        Dim ISR As data.invoice_splitsRow
        Dim s As DataRow
        Dim taxiname As String
        Dim itaxsave As Double
        Dim bFound As Boolean
        Dim foundcontract As Boolean
        Dim sItemGL As String
        Dim taxdesc As String
        Dim depQty As Double
        Dim depTerm As Integer
        Dim iQty As Double
        Dim iPrice As Double
        Dim iAmount As Double
        Dim iDiscount As Integer
        Dim ITA As New invoice_detailTableAdapter
        Dim IHTA As New invoice_headerTableAdapter
        Dim ISA As New invoice_splitsTableAdapter
        Dim CM As data.contract_masterRow
        Try
            temp.Columns.Add("item")
            temp.Columns.Add("desc")
            temp.Columns.Add("amt")
            temp.Columns.Add("upr")
            temp.Columns.Add("qty")
            temp.Columns.Add("type")
            site.Columns.Add("item")
            site.Columns.Add("desc")
            site.Columns.Add("amt")
            site.Columns.Add("upr")
            site.Columns.Add("qty")
            site.Columns.Add("type")
            ' This loop reloads invoice_detail and invoice_header for the candidate number,
            ' account and date until it reaches a number with no stored rows. Example: if 1005 has
            ' rows and 1006 has none, the loop saves with 1006 and stores 1006 in InvoiceNext.
            While True
                ITA.Fill_invoice_Account_Date(Data.invoice_detail, inv,
                                                      acct, invdate)
                IHTA.Fill_Invoice_Account_Date(Data.invoice_header, inv, acct, invdate)
                ' A delivery document skips the search and keeps the number it was given, even if
                ' rows with that number were just loaded.
                If deldoc Then Exit While
                ' Either a header or any detail row counts as the number being taken, so an
                ' invoice with detail lines but no header still moves the number on.
                If (Data.invoice_header.Rows.Count <> 0) Or
                    (Data.invoice_detail.Rows.Count <> 0) Then
                    inv += 1
                    My.Settings.InvoiceNext = inv
                Else
                    Exit While
                End If
            End While
            ' Each split_detail row is one account that shares this invoice. seq restarts at 1 for
            ' each account, while foundcontract, taxiname, sItemGL and iDiscount are never reset
            ' here and carry from one account to the next.
            For Each dr As DataRow In Invoice.Tables("split_detail").Rows
                seq = 1
                temp.Clear()
                ' Table 0 of Invoice holds the ticket's line items. Each line that qualifies
                ' becomes one invoice_detail row for the current split account.
                For Each R As DataRow In Invoice.Tables(0).Rows
                    site.Clear()
                    ' The primary account receives every line. Other split accounts receive only
                    ' the lines flagged as split.
                    If dr.Item("sd_account") = acct _
                        Or R.Item("split") = True Then
                        ID = Data.invoice_detail.Newinvoice_detailRow
                        ID.id_invoice = inv
                        ID.id_account = dr.Item("sd_account")
                        ID.id_invdate = CDate(R.Item("date"))
                        ID.id_duedate = CDate(R.Item("due"))
                        ID.id_seq = seq
                        ID.id_item = R.Item("item")
                        ID.id_desc = R.Item("desc")
                        ID.id_taxcode = R.Item("taxcode")
                        ID.id_ddcno = acct
                        ' A split line is scaled by the account's percentage. Example: qty 100,
                        ' amt 250 and sd_percent 40 give id_qty 40 and id_amt 100.00. FormatNumber
                        ' rounds the amount to two decimals before it is stored.
                        If R.Item("split") = True Then
                            ID.id_qty = R.Item("qty") * (dr.Item("sd_percent") / 100)
                            ID.id_amt = FormatNumber(R.Item("amt") *
                                                             (dr.Item("sd_percent") / 100), 2)
                        Else
                            ID.id_qty = R.Item("qty")
                            ID.id_amt =
                                FormatNumber(R.Item("amt"), 2)
                        End If
                        ID.id_upr = R.Item("upr")
                        ' Contract, tank, driver, fill flag and GPS data come from the line only
                        ' for the primary account. Other accounts take their codes from the form's
                        ' combo boxes, and their tank is the split row's sd_seq.
                        If dr.Item("sd_account") = acct Then
                            ID.id_contract = R.Item("contract")
                            ID.id_ctype = R.Item("ctype")
                            ID.id_trancode = R.Item("tran")
                            ID.id_trantype = R.Item("type")
                            ID.id_paytype = R.Item("pay")
                            ID.id_tank = R.Item("tank")
                            ID.id_driver = R.Item("driver")
                            ID.id_full = R.Item("full")
                            ID.id_lat = R.Item("latitude")
                            ID.id_long = R.Item("longitude")
                        Else
                            ID.id_trancode = ComboTranCode.SelectedValue
                            ID.id_trantype = ComboTranType.SelectedValue
                            ' The pay type is taken only while the combo is enabled; otherwise an
                            ' empty string is stored.
                            If ComboPayType.Enabled Then
                                ID.id_paytype = ComboPayType.SelectedValue
                            Else
                                ID.id_paytype = ""
                            End If
                            ID.id_driver = R.Item("driver")
                            ID.id_tank = dr.Item("sd_seq")
                        End If
                        ' The fuel call is marked delivered using the account and tank already set
                        ' above. For a secondary account this tank is sd_seq, so the tank must be
                        ' assigned before this call.
                        If My.Settings.EnergyAutoUpdateFuelCalls Then _
                            Fuel_callsTableAdapter.MarkCallDelivered(
                                ID.id_account, ID.id_tank)
                        ID.id_term = R.Item("term")
                        ID.id_loc = R.Item("loc")
                        ID.id_discount = R.Item("discount")
                        ' The inventory date comes from the item and the line date through
                        ' InventoryDate.
                        ID.id_idate = InventoryDate(R.Item("item"), R.Item("date"))
                        ID.id_meter = R.Item("meter")
                        ID.id_salesgl = R.Item("gl")
                        ID.id_code = R.Item("taxcode")
                        ' sItemGL is only looked up when the line has a tax code,
                        ' EnergyReplaceTaxGL is on, a special-use tax item is configured and this
                        ' line's item differs from it. The value then stays in place for later
                        ' lines and is used by the tax rows and ContractTax.
                        If (R.Item("taxcode") <> vbNullString) And
                            (My.Settings.EnergyReplaceTaxGL) Then
                            If My.Settings.EnergyReplaceTaxGL Then
                                If (My.Settings.EnergySpecialUseTaxItem <> vbNullString) And
                                    (ID.id_item <> My.Settings.EnergySpecialUseTaxItem) Then _
                                    sItemGL =
                                        Item_masterTableAdapter.SalesGL(R.Item(
                                                "item"))
                            End If
                        End If
                        ' Tax-on-tax amounts accumulate over the account's lines and are later added to the
                        ' tax line whose item equals taxiname. taxiname holds the last name seen.
                        If Not IsDBNull(R.Item("taxontaxItem")) Then
                            taxiname = R.Item("taxontaxItem")
                            itaxsave += R.Item("taxontaxAmount")
                        End If
                        ' itotal holds the account's running invoice amount. It becomes the
                        ' header's amount and balance.
                        itotal += ID.id_amt
                        ' For deposit lines, depQty sums the quantities and depUPR (a form field)
                        ' sums depUPR × qty. Example: two lines of 100 and 50 at a depUPR of 2
                        ' give depQty 150 and depUPR 300.
                        If R.Item("deposit") = True Then
                            depQty += ID.id_qty
                            depTerm = ID.id_term
                            depUPR += (R.Item("depUPR") * ID.id_qty)
                        End If
                        ' iDiscount keeps the last line's discount and is copied onto every tax
                        ' row written after it.
                        If My.Settings.AllowTaxDiscounts Then _
                            iDiscount = R.Item("discount")
                        ' Every row saved in this call shares the same HHmmss stamp from
                        ' _invoiceTimestamp, which ties the rows to one save.
                        ID.id_timestamp = _invoiceTimestamp.ToString("HHmmss")
                        Data.invoice_detail.Rows.Add(ID)
                        ' Each row is written to the database as soon as it is added. If a later
                        ' step throws, the rows already written stay, and the Catch only shows the
                        ' error.
                        ITA.Update(ID)
                        seq += 1
                        ' For a contract line, the contract_master row is found by its (account,
                        ' contract) key and passed to the adapter, so any pending changes to that
                        ' row are saved along with the invoice.
                        If ID.id_contract <> 0 Then
                            CM =
                                Data.contract_master.Rows.Find(
                                    {ID.id_account, ID.id_contract})
                            Contract_masterTableAdapter.Update(CM)
                        End If
                        If R.Item("taxcode") <> vbNullString Then
                        End If
                        ' Tran code 9 sets foundcontract. From then on, for the rest of this call,
                        ' tax rows are sent to ContractTax whenever contract_master holds any
                        ' rows.
                        If R.Item("tran") = 9 Then foundcontract = True
                        ' With EnergySplitTax on, the site rows of type "Q" are written as tax
                        ' lines straight after each line item. The type "A" rows in temp are
                        ' handled once per account, after all the lines.
                        If My.Settings.EnergySplitTax = True Then
                            For Each w As DataRow In site.Rows
                                If w.Item("type") = "Q" Then
                                    iAmount = w.Item("amt")
                                    iQty = w.Item("qty")
                                    iPrice = w.Item("upr")
                                    ' The contract path hands the tax amount, quantity, price, GL
                                    ' and tax-on-tax values to ContractTax, which writes through
                                    ' the same ITA adapter.
                                    If (Data.contract_master.Rows.Count <> 0) _
                                        And (foundcontract) Then
                                        If IsDBNull(w.Item("desc")) Then
                                            taxdesc = "TAX"
                                        Else
                                            taxdesc = w.Item(
                                                "desc")
                                        End If
                                        ContractTax(ITA, dr.Item("sd_account"),
                                                            inv,
                                                            w.Item("item"), taxdesc,
                                                            sItemGL,
                                                            iQty, iAmount, iPrice,
                                                            taxiname,
                                                            itaxsave)
                                    Else
                                        ' A tax row takes its invoice and due dates from the date
                                        ' pickers instead of the line. It is tied to the primary
                                        ' account through id_ddcno.
                                        ID = Data.invoice_detail.Newinvoice_detailRow
                                        ID.id_ddcno = acct
                                        ID.id_invoice = inv
                                        ID.id_account = dr.Item("sd_account")
                                        ID.id_invdate = DateTimeInv.Value.ToShortDateString
                                        ID.id_duedate = DateTimeDue.Value.ToShortDateString
                                        ID.id_seq = seq
                                        ID.id_item = w.Item("item")
                                        If IsDBNull(w.Item("desc")) Then
                                            ID.id_desc = "TAX"
                                        Else
                                            ID.id_desc = w.Item("desc")
                                        End If
                                        ' The saved tax-on-tax total is added only to the tax line
                                        ' whose item matches taxiname. Example: a tax of 12.40
                                        ' plus 0.60 saved gives an id_amt of 13.00.
                                        If w.Item("item") = taxiname Then
                                            ID.id_amt =
                                                FormatNumber(iAmount + itaxsave, 2)
                                        Else
                                            ID.id_amt = FormatNumber(iAmount, 2)
                                        End If
                                        ' With ShowTaxRates on, the tax_codes row for this item
                                        ' decides the unit price. Type "A" shows the price to four
                                        ' places, or zero when EnergyCalcTaxOnTax is on. Any other
                                        ' type shows the rate times 100, so 0.065 is shown as
                                        ' 6.5000.
                                        If My.Settings.ShowTaxRates Then
                                            For Each ITR As data.tax_codesRow In Data.tax_codes.Rows
                                                If ITR.tc_item = w.Item("item") Then
                                                    If ITR.tc_type = "A" Then
                                                        If My.Settings.EnergyCalcTaxOnTax =
                                                            False Then
                                                            ID.id_upr = FormatNumber(
                                                                iPrice,
                                                                4)
                                                        Else
                                                            ID.id_qty = 0
                                                            ID.id_upr = 0
                                                        End If
                                                    Else
                                                        ID.id_upr = FormatNumber(iPrice * 100, 4)
                                                    End If
                                                    Exit For
                                                End If
                                            Next
                                            ' id_qty is set to iQty after the search whatever
                                            ' branch ran, so only id_upr keeps a value set inside
                                            ' the loop.
                                            ID.id_qty = iQty
                                        Else
                                            ' With ShowTaxRates off, the tax line shows only its
                                            ' amount, with zero quantity and unit price.
                                            ID.id_qty = 0
                                            ID.id_upr = 0
                                        End If
                                        ID.id_contract = 0
                                        ID.id_ctype = ""
                                        ID.id_trancode = ComboTranCode.
                                            SelectedValue
                                        ID.id_trantype = ComboTranType.SelectedValue
                                        ' The pay type is taken from the combo only when an item
                                        ' is selected. With no selection an empty string is
                                        ' stored.
                                        If Not ComboPayType.SelectedIndex = _
                                            -1 Then
                                            ID.id_paytype = ComboPayType.
                                                SelectedValue
                                        Else
                                            ID.id_paytype = ""
                                        End If
                                        ID.id_term = ComboTerm.SelectedValue
                                        ' A LocSalesTax setting of 0 means the tax line uses the
                                        ' location typed on the form. Any other value overrides
                                        ' it.
                                        If My.Settings.LocSalesTax = 0 Then
                                            ID.id_loc = TextLocation.Text
                                        Else
                                            ID.id_loc = My.Settings.LocSalesTax
                                        End If
                                        ID.id_discount = iDiscount
                                        ID.id_tank = 0
                                        ID.id_driver = TextDriver.Text
                                        ID.id_full = 0
                                        ID.id_lat = 0
                                        ID.id_long = 0
                                        ' The inventory date is today unless the user changed the
                                        ' invoice date, in which case the picker's date is used.
                                        If Not isDateChange Then
                                            ID.id_idate = Now.ToShortDateString
                                        Else
                                            ID.id_idate = DateTimeInv.Value.
                                                ToShortDateString
                                        End If
                                        ' id_tax = 1 marks the row as a tax line rather than a
                                        ' product line.
                                        ID.id_tax = 1
                                        ' The replacement sales GL is applied under the same
                                        ' special-use-item test that set sItemGL.
                                        If My.Settings.EnergyReplaceTaxGL Then
                                            If (My.Settings.EnergySpecialUseTaxItem <>
                                                vbNullString) And
                                                (ID.id_item <> My.Settings.EnergySpecialUseTaxItem) Then _
                                                ID.id_salesgl = sItemGL
                                        End If
                                        itotal += ID.id_amt
                                        ID.id_timestamp = _invoiceTimestamp.ToString("HHmmss")
                                        Data.invoice_detail.Rows.Add(ID)
                                        ITA.Update(ID)
                                        seq += 1
                                    End If
                                End If
                            Next
                        End If
                    End If
                Next
                ' This runs once per account, after all its lines. With EnergySplitTax on, only
                ' the type "A" rows in temp are written. With it off, every temp row is written
                ' regardless of type.
                If My.Settings.EnergySplitTax = True Then
                    For Each w As DataRow In temp.Rows
                        If w.Item("type") = "A" Then
                            iAmount = w.Item("amt")
                            iQty = w.Item("qty")
                            iPrice = w.Item("upr")
                            If (Data.contract_master.Rows.Count <> 0) And
                                (foundcontract) Then
                                If IsDBNull(w.Item("desc")) Then
                                    taxdesc = "TAX"
                                Else
                                    taxdesc = w.Item("desc")
                                End If
                                ContractTax(ITA, dr.Item("sd_account"), inv,
                                                    w.Item("item"), taxdesc, sItemGL,
                                                    iQty, iAmount, iPrice,
                                                    taxiname, itaxsave)
                            Else
                                ID = Data.invoice_detail.Newinvoice_detailRow
                                ID.id_ddcno = acct
                                ID.id_invoice = inv
                                ID.id_account = dr.Item("sd_account")
                                ID.id_invdate = DateTimeInv.Value.ToShortDateString
                                ID.id_duedate = DateTimeDue.Value.ToShortDateString
                                ID.id_seq = seq
                                ID.id_item = w.Item("item")
                                If IsDBNull(w.Item("desc")) Then
                                    ID.id_desc = "TAX"
                                Else
                                    ID.id_desc = w.Item("desc")
                                End If
                                If w.Item("item") = taxiname Then
                                    ID.id_amt =
                                        FormatNumber(iAmount + itaxsave, 2)
                                Else
                                    ID.id_amt = FormatNumber(iAmount, 2)
                                End If
                                If My.Settings.ShowTaxRates Then
                                    For Each ITR As data.tax_codesRow In Data.tax_codes.Rows
                                        If ITR.tc_item = w.Item("item") Then
                                            If ITR.tc_type = "A" Then
                                                If My.Settings.EnergyCalcTaxOnTax =
                                                    False Then
                                                    ID.id_upr = FormatNumber(
                                                        iPrice,
                                                        4)
                                                Else
                                                    ID.id_qty = 0
                                                    ID.id_upr = 0
                                                End If
                                            Else
                                                ID.id_upr = FormatNumber(iPrice * 100, 4)
                                            End If
                                            Exit For
                                        End If
                                    Next
                                    ID.id_qty = iQty
                                Else
                                    ID.id_qty = 0
                                    ID.id_upr = 0
                                End If
                                ID.id_contract = 0
                                ID.id_ctype = ""
                                ID.id_trancode = ComboTranCode.SelectedValue
                                ID.id_trantype = ComboTranType.SelectedValue
                                If Not ComboPayType.SelectedIndex = -1 Then
                                    ID.id_paytype = ComboPayType.SelectedValue
                                Else
                                    ID.id_paytype = ""
                                End If
                                ID.id_term = ComboTerm.SelectedValue
                                If My.Settings.LocSalesTax = 0 Then
                                    ID.id_loc = TextLocation.Text
                                Else
                                    ID.id_loc = My.Settings.LocSalesTax
                                End If
                                ID.id_discount = iDiscount
                                ID.id_tank = 0
                                ID.id_driver = TextDriver.Text
                                ID.id_full = 0
                                ID.id_lat = 0
                                ID.id_long = 0
                                If Not isDateChange Then
                                    ID.id_idate = Now.ToShortDateString
                                Else
                                    ID.id_idate = DateTimeInv.Value.
                                        ToShortDateString
                                End If
                                ID.id_tax = 1
                                itotal += ID.id_amt
                                ID.id_timestamp = _invoiceTimestamp.ToString("HHmmss")
                                Data.invoice_detail.Rows.Add(ID)
                                ITA.Update(ID)
                                seq += 1
                            End If
                        End If
                    Next
                Else
                    ' This branch builds the same tax row as above, but reads the amount straight
                    ' from the row's amt column.
                    For Each w As DataRow In temp.Rows
                        iAmount = w.Item("amt")
                        iQty = w.Item("qty")
                        iPrice = w.Item("upr")
                        If (Data.contract_master.Rows.Count <> 0) And
                            (foundcontract) Then
                            If IsDBNull(w.Item("desc")) Then
                                taxdesc = "TAX"
                            Else
                                taxdesc = w.Item("desc")
                            End If
                            ContractTax(ITA, dr.Item("sd_account"), inv,
                                                w.Item("item"), taxdesc, sItemGL, iQty,
                                                iAmount, iPrice, taxiname,
                                                itaxsave)
                        Else
                            ID = Data.invoice_detail.Newinvoice_detailRow
                            ID.id_ddcno = acct
                            ID.id_invoice = inv
                            ID.id_account = dr.Item("sd_account")
                            ID.id_invdate = DateTimeInv.Value.ToShortDateString
                            ID.id_duedate = DateTimeDue.Value.ToShortDateString
                            ID.id_seq = seq
                            ID.id_item = w.Item("item")
                            If IsDBNull(w.Item("desc")) Then
                                ID.id_desc = "TAX"
                            Else
                                ID.id_desc = w.Item("desc")
                            End If
                            If w.Item("item") = taxiname Then
                                ID.id_amt =
                                    FormatNumber(w.Item("amt") + itaxsave, 2)
                            Else
                                ID.id_amt =
                                    FormatNumber(w.Item("amt"), 2)
                            End If
                            If My.Settings.ShowTaxRates Then
                                For Each ITR As data.tax_codesRow In Data.tax_codes.Rows
                                    If ITR.tc_item = w.Item("item") Then
                                        If ITR.tc_type = "A" Then
                                            If My.Settings.EnergyCalcTaxOnTax =
                                                False Then
                                                ID.id_upr = FormatNumber(iPrice,
                                                    4)
                                            Else
                                                ID.id_qty = 0
                                                ID.id_upr = 0
                                            End If
                                        Else
                                            ID.id_upr = FormatNumber(iPrice * 100, 4)
                                        End If
                                        Exit For
                                    End If
                                Next
                                ID.id_qty = iQty
                            Else
                                ID.id_qty = 0
                                ID.id_upr = 0
                            End If
                            ID.id_contract = 0
                            ID.id_ctype = ""
                            ID.id_trancode = ComboTranCode.SelectedValue
                            ID.id_trantype = ComboTranType.SelectedValue
                            If Not ComboPayType.SelectedIndex = -1 Then
                                ID.id_paytype = ComboPayType.SelectedValue
                            Else
                                ID.id_paytype = ""
                            End If
                            ID.id_term = ComboTerm.SelectedValue
                            If My.Settings.LocSalesTax = 0 Then
                                ID.id_loc = TextLocation.Text
                            Else
                                ID.id_loc = My.Settings.LocSalesTax
                            End If
                            ID.id_discount = iDiscount
                            ID.id_tank = 0
                            ID.id_driver = TextDriver.Text
                            ID.id_full = 0
                            ID.id_lat = 0
                            ID.id_long = 0
                            If Not isDateChange Then
                                ID.id_idate = Now.ToShortDateString
                            Else
                                ID.id_idate = DateTimeInv.Value.ToShortDateString
                            End If
                            ID.id_tax = 1
                            itotal += ID.id_amt
                            ID.id_timestamp = _invoiceTimestamp.ToString("HHmmss")
                            Data.invoice_detail.Rows.Add(ID)
                            ITA.Update(ID)
                            seq += 1
                        End If
                    Next
                End If
                ' A nonzero deposit quantity adds two rows. The first, at the current seq, is a
                ' negative credit that lowers itotal. The second, at seq 900, is a positive charge
                ' that is not added to itotal. Example: depQty 250 at a DepositRate of 0.10 gives
                ' -25.00 and 25.00.
                If depQty <> 0 Then
                    ID = Data.invoice_detail.Newinvoice_detailRow
                    ID.id_ddcno = acct
                    ID.id_invoice = inv
                    ID.id_account = dr.Item("sd_account")
                    ID.id_invdate = DateTimeInv.Value.ToShortDateString
                    ID.id_duedate = DateTimeDue.Value.ToShortDateString
                    ID.id_seq = seq
                    ' Without money down, the deposit item and rate come from settings. With money
                    ' down, the form's sItem is used, and the credit equals the accumulated
                    ' depUPR.
                    If bMoneyDown = False Then
                        ID.id_moneydown = 0
                        ID.id_item = My.Settings.DepositItem
                        ID.id_desc = ItemDescription(My.Settings.DepositItem, ItemDescriptionType.InternalOnly)
                        ID.id_amt = FormatNumber(depQty _
                                                    * My.Settings.DepositRate * -1, 2)
                    Else
                        ID.id_moneydown = 1
                        ID.id_item = sItem
                        ID.id_desc = ItemDescription(sItem, ItemDescriptionType.InternalOnly)
                        ' depchg makes sure depUPR2 is subtracted only once per save, even across
                        ' several split accounts. Example: a depUPR of 300 less a depUPR2 of 50
                        ' gives a credit of -250.00.
                        If depchg = False Then
                            depUPR -= depUPR2
                            depchg = True
                        End If
                        ID.id_amt = FormatNumber(depUPR * -1, 2)
                    End If
                    ID.id_qty = 0
                    ID.id_upr = 0
                    ID.id_contract = 0
                    ID.id_ctype = ""
                    ID.id_trancode = ComboTranCode.SelectedValue
                    ID.id_trantype = ComboTranType.SelectedValue
                    If Not ComboPayType.SelectedIndex = -1 Then
                        ID.id_paytype = ComboPayType.SelectedValue
                    Else
                        ID.id_paytype = ""
                    End If
                    ID.id_term = ComboTerm.SelectedValue
                    ID.id_loc = TextLocation.Text
                    ID.id_discount = 0
                    ID.id_tank = 0
                    ID.id_driver = TextDriver.Text
                    ID.id_full = 0
                    ID.id_lat = 0
                    ID.id_long = 0
                    If Not isDateChange Then
                        ID.id_idate = Now.ToShortDateString
                    Else
                        ID.id_idate = DateTimeInv.Value.ToShortDateString
                    End If
                    itotal += ID.id_amt
                    ID.id_timestamp = _invoiceTimestamp.ToString("HHmmss")
                    Data.invoice_detail.Rows.Add(ID)
                    ITA.Update(ID)

                    ' The second deposit row has no id_ddcno and keeps the fixed seq 900, so it
                    ' sorts after every normal line. Its term is DepositTerm without money down,
                    ' or iTerm with it.
                    ID = Data.invoice_detail.Newinvoice_detailRow
                    ID.id_invoice = inv
                    ID.id_account = dr.Item("sd_account")
                    ID.id_invdate = DateTimeInv.Value.ToShortDateString
                    ID.id_duedate = DateTimeDue.Value.ToShortDateString
                    ID.id_seq = 900
                    If bMoneyDown = False Then
                        ID.id_moneydown = 0
                        ID.id_item = My.Settings.DepositItem
                        ID.id_desc = ItemDescription(My.Settings.DepositItem, ItemDescriptionType.InternalOnly)
                        ID.id_amt = FormatNumber(depQty *
                                                          My.Settings.DepositRate, 2)
                        ID.id_term = My.Settings.DepositTerm
                    Else
                        ID.id_moneydown = 1
                        ID.id_desc = ItemDescription(sItem, ItemDescriptionType.InternalOnly)
                        ID.id_item = sItem
                        ID.id_amt = FormatNumber(depUPR, 2)
                        ID.id_term = iTerm
                    End If
                    ID.id_qty = 0
                    ID.id_upr = 0
                    ID.id_contract = 0
                    ID.id_ctype = ""
                    ID.id_trancode = ComboTranCode.SelectedValue
                    ID.id_trantype = ComboTranType.SelectedValue
                    If Not ComboPayType.SelectedIndex = -1 Then
                        ID.id_paytype = ComboPayType.SelectedValue
                    Else
                        ID.id_paytype = ""
                    End If
                    ID.id_loc = TextLocation.Text
                    ID.id_discount = 0
                    ID.id_tank = 0
                    ID.id_driver = TextDriver.Text
                    ID.id_full = 0
                    ID.id_lat = 0
                    ID.id_long = 0
                    If Not isDateChange Then
                        ID.id_idate = Now.ToShortDateString
                    Else
                        ID.id_idate = DateTimeInv.Value.ToShortDateString
                    End If
                    ID.id_timestamp = _invoiceTimestamp.ToString("HHmmss")
                    Data.invoice_detail.Rows.Add(ID)
                    ITA.Update(ID)
                End If
                ' One header is written per split account, after its detail rows, so the amount
                ' and balance equal that account's itotal.
                IH = Data.invoice_header.Newinvoice_headerRow
                ' ih_delivery is set only for delivery documents; otherwise the new row's default
                ' is kept.
                If deldoc = True Then
                    IH.ih_delivery = 1
                End If
                IH.ih_invoice = inv
                IH.ih_account = dr.Item("sd_account")
                IH.ih_invdate = DateTimeInv.Value.ToShortDateString
                IH.ih_modified = 1
                IH.ih_updated = System.DateTime.Now
                IH.ih_loc = TextLocation.Text
                IH.ih_duedate = DateTimeDue.Value.ToShortDateString
                ' ForceUpperCase changes only the three comment lines; other header text is stored
                ' as typed.
                If ForceUpperCase Then
                    IH.ih_comment1 = UCase(TextComment1.Text)
                    IH.ih_comment2 = UCase(TextComment2.Text)
                    IH.ih_comment3 = UCase(TextComment3.Text)
                Else
                    IH.ih_comment1 = TextComment1.Text
                    IH.ih_comment2 = TextComment2.Text
                    IH.ih_comment3 = TextComment3.Text
                End If
                IH.ih_check = 0
                IH.ih_amount = itotal
                IH.ih_balance = itotal
                IH.ih_billthru = billthru
                IH.ih_driver = TextDriver.Text
                ' The PO is written only when PO enforcement is on, and the Finally block clears
                ' it afterwards.
                If My.Settings.EnforcePORequirements Then
                    IH.ih_po = PO
                End If
                Data.invoice_header.Rows.Add(IH)
                IHTA.Update(IH)
                ' When the split box is checked, each account also gets an invoice_splits row
                ' recording its percentage of the invoice.
                If CheckSplit.Checked Then
                    ISR = Data.invoice_splits.Newinvoice_splitsRow
                    ISR.is_invoice = inv
                    ISR.is_account = dr.Item("sd_account")
                    ISR.is_invdate = DateTimeInv.Value.ToShortDateString
                    ISR.is_percent = dr.Item("sd_percent")
                    Data.invoice_splits.Rows.Add(ISR)
                    ISA.Update(ISR)
                End If
                ' The totals are cleared so the next split account starts from zero.
                itotal = 0
                itaxsave = 0
                depQty = 0
                depUPR = 0
            Next
            ' bFound is set once before the print loop and never reset per account. Once any
            ' device has printed, later accounts skip the PrintSEI fallback.
            bFound = False
            For Each dr As DataRow In Invoice.Tables("split_detail").Rows
                Dim MTicket As New AccountInfo(dr.Item("sd_account"))
                ' LC printing runs only when both settings are on and the interface is connected.
                ' From the second split account on, the user is asked to load a new ticket, and
                ' answering No stops printing for all remaining accounts.
                If My.Settings.EnableLC And My.Settings.LCPrint Then
                    If IntL.Connected Then
                        If bFound And CheckSplit.Checked = True Then
                            If MessageBox.Show(
                                    "Would you like to print the next split ticket?" &
                                    vbCrLf & "Please load a new ticket if you wish to continue.",
                                    My.Application.Info.Title, MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Question) = DialogResult.No Then
                                Exit For
                            End If
                        End If
                        PrintLEI(MTicket, inv, dr.Item("sd_account"), invdate, lastLCMeter, HasBillTo, bAccount, False)
                        bFound = True
                    End If
                End If

                ' Both the Midcom and the IntE printing depend on the Midcom settings. The MID:COM
                ' 8000 interface needs FinishTicket after each PrintMEI.
                If My.Settings.EnableMidcom And My.Settings.MidcomPrint Then
                    If IntM.Connected Then
                        PrintMEI(MTicket, inv, dr.Item("sd_account"), invdate, headerprinted, False, 0, False)
                        If My.Settings.MidcomInterface = "MID:COM 8000" Then IntM.FinishTicket()
                        bFound = True
                    End If

                    ' IntE printing is framed by StartLines and FinishTicket around PrintCEI.
                    If IntE.Connected Then
                        IntE.StartLines()
                        PrintCEI(MTicket, inv, dr.Item("sd_account"), invdate, headerprinted, False, 0)
                        IntE.FinishTicket()
                        bFound = True
                    End If
                End If

                ' The serial port is opened only if it is closed. isPrinting is raised while
                ' PrintNEI runs, and the Finally block lowers it again in case PrintNEI throws.
                If My.Settings.EnableNeptune Then
                    If Not SerialPort.IsOpen Then SerialPort.Open()
                    isPrinting = True
                    PrintNEI(MTicket, inv, dr.Item("sd_account"), invdate, SerialPort, False)
                    bFound = True
                    isPrinting = False
                End If

                ' Epson printing uses the same prompt before each later split ticket. Answering No
                ' ends the loop for all remaining accounts.
                If My.Settings.EnableEpson Then
                    If bFound And CheckSplit.Checked = True Then
                        If MessageBox.Show(
                                "Would you like to print the next split ticket?" &
                                vbCrLf & "Please load a new ticket if you wish to continue.",
                                My.Application.Info.Title, MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question) = DialogResult.No Then Exit For
                    End If
                    PrintEEI(MTicket, inv, dr.Item("sd_account"), invdate, False, 0, False)
                    bFound = True
                End If
                ' PrintSEI is the fallback used only while no device printer has produced a ticket
                ' in this loop.
                If Not bFound Then _
                PrintSEI(inv, dr.Item("sd_account"), invdate, HasBillTo, bAccount, False)
            Next
        Catch ex As Exception
            ' Errors are shown to the user and not rethrown, so the caller carries on as if the
            ' save had finished.
            ShowEx(ex, False, Nothing)
        Finally
            ' Cleanup always runs: the adapters are disposed, and form state for bill-to, PO,
            ' money down and deposits is reset so the next ticket starts clean.
            temp.Dispose()
            ITA.Dispose()
            IHTA.Dispose()
            ISA.Dispose()
            s = Nothing
            isPrinting = False
            ID = Nothing
            IH = Nothing
            ISR = Nothing
            CM = Nothing
            PO = vbNullString
            HasBillTo = False
            ComboBillTo.SelectedIndex = -1
            CheckBill2.Checked = False
            ComboAccount.Enabled = True
            iTerm = Nothing
            sItem = vbNullString
            bMoneyDown = False
            dUPR = 0
            depUPR = 0
            depchg = False
            ' UpdateNextInvoice receives the number actually used, including any advance from the
            ' search loop, and is called even when saving failed. ResetTicket then clears the
            ' ticket.
            UpdateNextInvoice(inv, deldoc)
            ResetTicket()
        End Try
    End Sub

End Class
