Imports BelmeNia

''' <summary>
''' The delivery and invoicing screen on a local database holding three accounts, a tank, items with
''' their prices and tax code, the term, tran and pay codes, and the invoice range, put in afresh for
''' each test.
''' </summary>
Public Class InvoicingTests
    Implements IClassFixture(Of DeviceLines)

    ''' <summary>
    ''' Each test gets a freshly reset local database. The shared failure field is cleared as well,
    ''' because a dialog callback from an earlier test may have left an exception in it.
    ''' </summary>
    Public Sub New()
        Db.Reset()
        failure = Nothing
        ' Settings start at their defaults, with the truck's own set. Mono's Reset keeps what another
        ' run saved, so each default is put back by hand.
        Dim s = BelmeNia.My.MySettings.Default
        ' Each setting's DefaultValue is held as text. It is turned back into the property's own
        ' type through its TypeDescriptor converter, read in the invariant culture, so numbers and
        ' booleans come back the same on any machine.
        For Each p As Configuration.SettingsProperty In s.Properties
            s(p.Name) = ComponentModel.TypeDescriptor.GetConverter(p.PropertyType).ConvertFromInvariantString(CStr(p.DefaultValue))
        Next
        ' The screen opens the local database named by this connection string. It therefore has to
        ' point at the database that Db.Reset has just cleared and that the inserts below fill.
        s.dataConnectionString = Db.Local
        s.EnergyDriver = "7"
        s.EnergyTruck = "12"
        s.TermCode = "1"
        s.FirstDay = "1"
        s.InterfaceType = "iSeries"
        ' InvoiceNext and the 'I' row of invoice_ranges below both start at 1001. That is why
        ' every test expects its ticket to be saved as invoice 1001.
        s.InvoiceNext = 1001
        s.EnergyPrintDefault = True
        s.EnergyPrintCopies = 1
        ' The rows give three accounts: 1001 on term 1 (CASH), 1002 on term 2 (NET 30) and 1003 on
        ' term 1. Account 1001 also has tank 1. LP costs 2.50 and OIL 6.00, and both carry tax
        ' code ST, which is 5% posted to the STAX item. Worked totals in the tests come from these
        ' prices.
        For Each statement As String In {
            "INSERT INTO account_master (am_account, am_display, am_lastname, am_firstname, am_address1, am_address2, am_city, am_state, am_zip, am_termcode, am_cycle) VALUES (1001, 'ANDERSON FARMS', 'ANDERSON', 'ANNA', '12 Elm Rd', '', 'Ames', 'IA', 50010, 1, 0)",
            "INSERT INTO account_master (am_account, am_display, am_lastname, am_firstname, am_address1, am_address2, am_city, am_state, am_zip, am_termcode, am_cycle) VALUES (1002, 'BERG DAIRY', 'BERG', 'BEN', '40 Oak St', '', 'Nevada', 'IA', 50201, 2, 0)",
            "INSERT INTO account_master (am_account, am_display, am_lastname, am_firstname, am_address1, am_address2, am_city, am_state, am_zip, am_termcode, am_cycle) VALUES (1003, 'CARLSON GRAIN', 'CARLSON', 'CARL', '9 Mill Rd', '', 'Ames', 'IA', 50010, 1, 0)",
            "INSERT INTO tank_master (tm_account, tm_tank, tm_desc, tm_lookup, tm_full, tm_lastgal, tm_lastfill, tm_dtyp, tm_contract, tm_consumptive, tm_budg, tm_days1, tm_days2, tm_memo3, tm_termCode, tm_item, tm_billthru) VALUES (1001, 1, 'HOUSE TANK', '1 HOUSE TANK', 0.3, 250, #2026-01-15#, 'K', 0, 0, '', 30, 60, '', 0, '', 0)",
            "INSERT INTO tank_master2 (tm_account, tm_tank, tm_po, tm_discount) VALUES (1001, 1, '', 0)",
            "INSERT INTO item_master (im_item, im_desc, im_display, im_energy, im_metered, im_track, im_discount, im_flc) VALUES ('LP', 'PROPANE', 'PROPANE', 1, 0, 1, 0, 0)",
            "INSERT INTO item_master (im_item, im_desc, im_display, im_energy, im_metered, im_track, im_discount, im_flc) VALUES ('OIL', 'MOTOR OIL', 'MOTOR OIL', 0, 0, 0, 0, 0)",
            "INSERT INTO item_master (im_item, im_desc, im_display, im_energy, im_metered, im_track, im_discount, im_flc) VALUES ('STAX', 'STATE SALES TAX', 'STATE SALES TAX', 0, 0, 0, 0, 0)",
            "INSERT INTO item_balance (ib_item, ib_loc, ib_upr, ib_taxcode, ib_balance) VALUES ('LP', 0, 2.5, 'ST', 1000)",
            "INSERT INTO item_balance (ib_item, ib_loc, ib_upr, ib_taxcode, ib_balance) VALUES ('OIL', 0, 6, 'ST', 40)",
            "INSERT INTO tax_codes (tc_code, tc_loc, tc_desc, tc_type, tc_rate, tc_item) VALUES ('ST', 0, 'STATE TAX', 'A', 5, 'STAX')",
            "INSERT INTO term_codes (tc_code, tc_desc, tc_type, tc_term, tc_fixed) VALUES (1, 'CASH', 'D', 0, 0)",
            "INSERT INTO term_codes (tc_code, tc_desc, tc_type, tc_term, tc_fixed) VALUES (2, 'NET 30', 'N', 30, 0)",
            "INSERT INTO tran_codes (tc_code, tc_desc) VALUES (1, 'CASH SALE')",
            "INSERT INTO tran_codes (tc_code, tc_desc) VALUES (2, 'CHARGE SALE')",
            "INSERT INTO tran_codes (tc_code, tc_desc) VALUES (3, 'PAYMENT')",
            "INSERT INTO tran_types (tt_type, tt_desc) VALUES ('B', 'BUDGET')",
            "INSERT INTO tran_types (tt_type, tt_desc) VALUES ('R', 'REGULAR')",
            "INSERT INTO pay_types (pt_type, pt_desc) VALUES ('1', 'CASH')",
            "INSERT INTO pay_types (pt_type, pt_desc) VALUES ('2', 'CHECK')",
            "INSERT INTO invoice_ranges (ir_type, ir_start, ir_end, ir_next) VALUES ('I', 1000, 1999, 1001)",
            "INSERT INTO invoice_ranges (ir_type, ir_start, ir_end, ir_next) VALUES ('D', 5000, 5999, 5001)"}
            ' Each statement runs on its own against the local database. The order matters only
            ' where a later row refers to an earlier one, such as tax code ST naming the STAX
            ' item.
            Db.Execute(Db.Local, statement)
        Next
    End Sub

    ''' <summary>
    ''' LP 100 × 2.50 = 250 and OIL 2 × 6.00 = 12, so the items come to 262. The 5% ST tax on that
    ''' is 13.10, which gives the 275.10 total. Because the ticket is cash, the amount due prints as
    ''' 0.00.
    ''' </summary>
    <Fact>
    Public Sub ACashTicketWithTwoLinesIsSavedAndPrinted()
        ' With no answer given, any message box the screen raises is taken up by UI and recorded.
        ' The closing Assert.Empty then proves the whole flow ran without one.
        UI.AnswerMessages()
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            f.ComboTranCode.SelectedValue = 1
            f.ComboPayType.SelectedValue = "1"
            AddLine(f, "LP", "100", "80")
            AddLine(f, "OIL", "2")
            Assert.Equal("$ 275.10", f.TextTotal.Text)
            Assert.Equal("$ 13.10", f.TextTax.Text)
            ' Printed runs the Complete click and hands back the ticket text that the following
            ' patterns are matched against. The two strings passed with it are "INVOICE 1001" and
            ' the customer's name.
            Dim ticket As String = Printed(Sub() f.ButtonComplete.PerformClick(), "INVOICE 1001", "ANNA ANDERSON")
            Assert.Matches("INVOICE +1001", ticket)
            Assert.Matches("INVOICE TOTAL .*275\.10", ticket)
            Assert.Matches("AMOUNT DUE +.0\.00", ticket)
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("1001|275.1|275.1|7", Fields("SELECT ih_account, ih_amount, ih_balance, ih_driver FROM invoice_header WHERE ih_invoice = 1001"))
        ' invoice_detail is joined to itself so one row returns both the first item line and the
        ' STAX tax line of invoice 1001. The tax line's seq of 3 shows it comes after both item
        ' lines.
        Assert.Equal("1|LP|100|2.5|250|1|1|3|STAX|13.1", Fields("SELECT d.id_seq, d.id_item, d.id_qty, d.id_upr, d.id_amt, d.id_trancode, d.id_paytype, t.id_seq, t.id_item, t.id_amt FROM invoice_detail d, invoice_detail t WHERE d.id_invoice = 1001 AND d.id_seq = 1 AND t.id_invoice = 1001 AND t.id_item = 'STAX'"))
        ' Saving a ticket uses up invoice number 1001, so the 'I' range must now offer 1002 as the
        ' next number.
        Assert.Equal("1002", Fields("SELECT ir_next FROM invoice_ranges WHERE ir_type = 'I'"))
    End Sub

    ''' <summary>
    ''' Account 1002 carries term code 2 (NET 30, 30 days). Choosing it must select tran code 2 and
    ''' set the due date to today plus 30 days. OIL 2 × 6 = 12 plus 0.60 tax is then wholly due,
    ''' 12.60.
    ''' </summary>
    <Fact>
    Public Sub AChargeTicketIsDueByTheAccountsTerms()
        UI.AnswerMessages()
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "berg")
            Assert.Equal(2, f.ComboTranCode.SelectedValue)
            Assert.Equal("NET 30", f.ComboTerm.Text)
            Assert.Equal(Today.AddDays(30), f.DateTimeDue.Value.Date)
            AddLine(f, "OIL", "2")
            Dim ticket As String = Printed(Sub() f.ButtonComplete.PerformClick(), "INVOICE 1001", "BEN BERG")
            Assert.Matches("AMOUNT DUE +.12\.60", ticket)
        End Using
        Assert.Empty(UI.Messages)
        ' Dates read back through Fields are formatted as yyyy-MM-dd, so the expected due date is
        ' built the same way from Today.
        Assert.Equal("1002|12.6|" & Today.AddDays(30).ToString("yyyy-MM-dd"), Fields("SELECT ih_account, ih_amount, ih_duedate FROM invoice_header WHERE ih_invoice = 1001"))
        Assert.Equal("2|2|" & Today.AddDays(30).ToString("yyyy-MM-dd"), Fields("SELECT id_trancode, id_term, id_duedate FROM invoice_detail WHERE id_invoice = 1001 AND id_item = 'OIL'"))
    End Sub

    ''' <summary>
    ''' With a 2% cash discount on the shown total of 12.60, the discount is 0.252. It is saved as
    ''' 0.25 on a CD line with quantity -1, billed to account 1002.
    ''' </summary>
    <Fact>
    Public Sub TheCashDiscountLineIsBilledToTheAccount()
        UI.AnswerMessages()
        Db.Execute(Db.Local, "INSERT INTO item_master (im_item, im_desc, im_display, im_energy, im_metered, im_track, im_discount, im_flc, im_salesgl) VALUES ('CD', 'CASH DISCOUNT', 'CASH DISCOUNT', 0, 0, 0, 0, 0, '4100')")
        BelmeNia.My.MySettings.Default.CashDiscount = "CD"
        BelmeNia.My.MySettings.Default.CashDiscountPercent = 2
        ' The discount is figured from the total as shown, "$ 12.60", which reads back in the United States.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' The culture is switched to en-US for the form's lifetime. The Finally below puts the
        ' test thread's culture back even if the screen throws, so other tests on the thread are
        ' not affected.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            Using f As New xRemoteInvoicing
                f.Show()
                UI.Pump()
                ChooseAccount(f, "berg")
                AddLine(f, "OIL", "2")
                f.CheckCashDiscount.Checked = True
                Printed(Sub() f.ButtonComplete.PerformClick(), "INVOICE 1001", "BEN BERG")
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Assert.Empty(UI.Messages)
        Assert.Equal("1002|-1|-0.25", Fields("SELECT id_account, id_qty, id_amt FROM invoice_detail WHERE id_invoice = 1001 AND id_item = 'CD'"))
    End Sub

    ''' <summary>
    ''' A payment (tran code 3) takes no item, so the item combo goes disabled. Paying 150 by check
    ''' (pay type 2) gives a total of -150.00. The check number dialog must be answered before the
    ''' ticket completes.
    ''' </summary>
    <Fact>
    Public Sub APaymentIsSavedAsACredit()
        UI.AnswerMessages()
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "berg")
            f.ComboTranCode.SelectedValue = 3
            UI.Pump()
            Assert.False(f.ComboItem.Enabled)
            f.ComboPayType.SelectedValue = "2"
            f.TextAMT.Text = "150"
            f.ButtonAdd.PerformClick()
            UI.Pump()
            Assert.Equal("$ -150.00", f.TextTotal.Text)
            ' The CheckNumber dialog opens modally from inside the Complete click. Its handler is
            ' therefore queued first, and it fills the number the header's ih_check is later
            ' expected to hold.
            OnDialog(Of CheckNumber)(Sub(check)
                                         check.TextCheckNumber.Text = "4455"
                                         check.OK_Button.PerformClick()
                                     End Sub)
            Dim ticket As String = Printed(Sub() f.ButtonComplete.PerformClick(), "INVOICE 1001", "BEN BERG")
            ' Anything thrown inside the dialog callback was caught by OnDialog rather than
            ' failing the test, so it is rethrown here.
            If failure IsNot Nothing Then Throw failure
            Assert.Contains("PAYMENT", ticket)
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("1002|-150|4455", Fields("SELECT ih_account, ih_amount, ih_check FROM invoice_header WHERE ih_invoice = 1001"))
        ' The payment line is saved with an empty item, tran code 3, pay type 2, amount -150 and
        ' quantity 0.
        Assert.Equal("|3|2|-150|0", Fields("SELECT id_item, id_trancode, id_paytype, id_amt, id_qty FROM invoice_detail WHERE id_invoice = 1001"))
    End Sub

    ''' <summary>
    ''' A note line takes its text from the item combo while CheckNoteLine is set. It adds nothing
    ''' to the total, so 12.60 from the oil line stands. It is saved as seq 2 with empty item and
    ''' zero quantity and amount.
    ''' </summary>
    <Fact>
    Public Sub ANoteLineIsSavedAndPrintedWithTheItems()
        UI.AnswerMessages()
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "berg")
            AddLine(f, "OIL", "2")
            f.CheckNoteLine.Checked = True
            f.ComboItem.Text = "LEFT BY THE SHOP DOOR"
            f.ButtonAdd.PerformClick()
            UI.Pump()
            Assert.Equal("$ 12.60", f.TextTotal.Text)
            Dim ticket As String = Printed(Sub() f.ButtonComplete.PerformClick(), "INVOICE 1001", "BEN BERG")
            Assert.Contains("LEFT BY THE SHOP DOOR", ticket)
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("|LEFT BY THE SHOP DOOR|0|0", Fields("SELECT id_item, id_desc, id_qty, id_amt FROM invoice_detail WHERE id_invoice = 1001 AND id_seq = 2"))
        Assert.Equal("12.6", Fields("SELECT ih_amount FROM invoice_header WHERE ih_invoice = 1001"))
    End Sub

    ''' <summary>
    ''' Account 1001 is split with 1003 at 50% each, so the 100-unit LP line becomes two 50-unit
    ''' lines. Each share is 50 × 2.50 = 125 plus 6.25 tax, giving 131.25 per account's header.
    ''' </summary>
    <Fact>
    Public Sub ASplitTicketBillsEachAccountItsShare()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.UseSplits = True
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            f.TabControl1.SelectedTab = f.TabPage3
            f.CheckSplit.Checked = True
            OnDialog(Of LookupAccount)(Sub(lookup)
                                           lookup.TextFilter.Text = "carlson"
                                           lookup.DataGridAccounts.Rows(0).Selected = True
                                           lookup.ButtonSelect.PerformClick()
                                       End Sub)
            f.ButtonAddSplit.PerformClick()
            UI.Pump()
            ' The two accounts' split percents must add up to 100 before the split dialog is
            ' confirmed.
            Assert.Equal("100.0000", f.TextSplitTotal.Text)
            OnDialog(Of SplitCustomer)(Sub(split) split.OK_Button.PerformClick())
            AddLine(f, "LP", "100", "80")
            If failure IsNot Nothing Then Throw failure
            ' invoice_detail is the form's in-memory line table. One row per account here shows
            ' the split is applied as the line is added, not only when the ticket is saved.
            Assert.Equal({"1001|50", "1003|50"}, f.invoice_detail.Rows.Cast(Of DataRow).Select(Function(r) r("acct") & "|" & r("qty")))
            Dim ticket As String = Printed(Sub() f.ButtonComplete.PerformClick(), "INVOICE 1001", "CARL CARLSON")
            Assert.Matches("INVOICE TOTAL .*131\.25", ticket)
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("1001|131.25|50", Fields("SELECT ih_account, ih_amount, is_percent FROM invoice_header, invoice_splits WHERE ih_invoice = 1001 AND ih_account = 1001 AND is_invoice = 1001 AND is_account = 1001"))
        Assert.Equal("1003|131.25|50", Fields("SELECT ih_account, ih_amount, is_percent FROM invoice_header, invoice_splits WHERE ih_invoice = 1001 AND ih_account = 1003 AND is_invoice = 1001 AND is_account = 1003"))
        ' The share billed to account 1003 carries the first account's number, 1001, in id_ddcno.
        Assert.Equal("50|1001", Fields("SELECT id_qty, id_ddcno FROM invoice_detail WHERE id_invoice = 1001 AND id_account = 1003 AND id_item = 'LP'"))
    End Sub

    ''' <summary>
    ''' With sniffTest on, account 1001's own saved lines run 1 to 4 and then a Sniff Test note at
    ''' seq 6, so the note follows that account's own line numbers.
    ''' </summary>
    <Fact>
    Public Sub TheSniffTestLineOfASplitTicketFollowsTheAccountsOwnLines()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.UseSplits = True
        BelmeNia.My.MySettings.Default.sniffTest = True
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            AddLine(f, "OIL", "2")
            AddLine(f, "OIL", "1")
            SplitWithCarlson(f)
            AddLine(f, "LP", "100", "80")
            If failure IsNot Nothing Then Throw failure
            Printed(Sub() f.ButtonComplete.PerformClick(), "INVOICE 1001", "CARL CARLSON")
        End Using
        ' The note line's item is empty. nullif turns it into NULL so coalesce shows id_desc in
        ' its place, and group_concat joins the lines in seq order for one comparison.
        Assert.Equal("1 OIL;2 OIL;3 LP;4 STAX;6 Sniff Test Not Performed", Fields("SELECT group_concat(id_seq || ' ' || coalesce(id_item, id_desc), ';') FROM (SELECT id_seq, nullif(id_item, '') AS id_item, id_desc FROM invoice_detail WHERE id_invoice = 1001 AND id_account = 1001 ORDER BY id_seq)"))
    End Sub

    ''' <summary>
    ''' Account 1003 is given a budget amount of 40 while 1004 is left without one. Billing to 1002,
    ''' whose split group 1 divides the ticket 50/50 between 1003 and 1004, must then mark only
    ''' 1003's LP line as tran type B and 1004's as R.
    ''' </summary>
    <Fact>
    Public Sub OnlyTheBudgetAccountOfASplitTicketIsBilledAsBudget()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.UseSplits = True
        Db.Execute(Db.Local, "UPDATE account_master SET am_budget = 40 WHERE am_account = 1003")
        Db.Execute(Db.Local, "INSERT INTO account_master (am_account, am_display, am_lastname, am_firstname, am_address1, am_address2, am_city, am_state, am_zip, am_termcode, am_cycle) VALUES (1004, 'DAHL ORCHARD', 'DAHL', 'DORA', '3 Pine Ln', '', 'Ames', 'IA', 50010, 1, 0)")
        Db.Execute(Db.Local, "INSERT INTO splits_master (sm_account, sm_group, sm_desc) VALUES (1002, 1, 'LANDLORDS')")
        Db.Execute(Db.Local, "INSERT INTO splits_detail (sd_group, sd_account, sd_name, sd_percent) VALUES (1, 1003, 'CARLSON GRAIN', 50), (1, 1004, 'DAHL ORCHARD', 50)")
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            f.CheckBill2.Checked = True
            ' Bill-to is set before the split, so the split group list offered comes from account
            ' 1002's splits_master rows.
            f.ComboBillTo.SelectedValue = 1002
            UI.Pump()
            f.TabControl1.SelectedTab = f.TabPage3
            f.CheckSplit.Checked = True
            f.ComboSplitGroups.SelectedValue = 1
            UI.Pump()
            OnDialog(Of SplitCustomer)(Sub(split) split.OK_Button.PerformClick())
            AddLine(f, "LP", "100", "80")
            If failure IsNot Nothing Then Throw failure
            f.ButtonComplete.PerformClick()
            UI.Pump()
        End Using
        Assert.Equal("1003 B;1004 R", Fields("SELECT group_concat(id_account || ' ' || id_trantype, ';') FROM (SELECT id_account, id_trantype FROM invoice_detail WHERE id_invoice = 1001 AND id_item = 'LP' ORDER BY id_account)"))
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>
    ''' A card pay type (4) carries a flat fee of 2 posted to item FEE. With a deposit taken, the
    ''' saved lines must run OIL, STAX, DEP, then FEE at seq 4, with a further DEP line at seq 900.
    ''' The header amount must be 4.6.
    ''' </summary>
    <Fact>
    Public Sub ACardFeeAfterADepositTakesTheNextLineNumber()
        UI.AnswerMessages()
        Dim s = BelmeNia.My.MySettings.Default
        s.DepositItem = "DEP"
        s.DepositRate = 5
        s.DepositTerm = "1"
        Db.Execute(Db.Local, "INSERT INTO pay_types (pt_type, pt_desc, pt_feeItem, pt_feeType, pt_feeAmount, pt_feePercent) VALUES ('4', 'CARD', 'FEE', 'F', 2, 0)")
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            f.ComboTranCode.SelectedValue = 1
            f.ComboPayType.SelectedValue = "4"
            f.CheckDeposit.Checked = True
            AddLine(f, "OIL", "2")
            f.ButtonComplete.PerformClick()
            UI.Pump()
        End Using
        Assert.Equal("1 OIL;2 STAX;3 DEP;4 FEE;900 DEP", Fields("SELECT group_concat(id_seq || ' ' || id_item, ';') FROM (SELECT id_seq, id_item FROM invoice_detail WHERE id_invoice = 1001 AND id_account = 1001 ORDER BY id_seq)"))
        Assert.Equal("4.6", Fields("SELECT ih_amount FROM invoice_header WHERE ih_invoice = 1001"))
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>
    ''' The active prepaid contract 501 holds 60 units at 2.00, worth 120. A 100-unit LP delivery
    ''' draws all 60 units under tran code 9 and sells the remaining 40 at the list price of 2.50,
    ''' leaving the contract's unit and amount balances at zero.
    ''' </summary>
    <Fact>
    Public Sub APrepaidContractIsDrawnDownAndTheRestSoldAtThePrice()
        UI.AnswerMessages()
        ' The three ? parameters fill cm_created, cm_active and cm_expires in that order. The
        ' dates put the contract two months into a twelve-month span, so it is current today.
        Db.Execute(Db.Local, "INSERT INTO contract_master (cm_contract, cm_account, cm_seq, cm_type, cm_desc, cm_item, cm_upr, cm_initial, cm_balance, cm_amtbalance, cm_deposit, cm_cap, cm_created, cm_active, cm_expires, cm_plevel, cm_multiLine, cm_bloc, cm_eloc, cm_bflc, cm_eflc, cm_tankseq) VALUES (501, 1001, 1, 'PP', 'PREPAID PROPANE', 'LP', 2, 60, 60, 120, 0, 0, ?, ?, ?, '', 'N', 0, 0, 0, 0, 0)", Today.AddMonths(-2), Today.AddMonths(-2), Today.AddMonths(10))
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            ' The contract lookup opens while the account is being chosen, so its handler must be
            ' queued before that choice. Exactly one contract row is expected for account 1001.
            OnDialog(Of LookupContract)(Sub(lookup)
                                            Assert.Equal(1, lookup.DataGridContracts.Rows.Count)
                                            lookup.DataGridContracts.Rows(0).Selected = True
                                            lookup.ButtonSelect.PerformClick()
                                        End Sub)
            AddLine(f, "LP", "100", "80")
            If failure IsNot Nothing Then Throw failure
            Assert.Equal({"60|2|PP|501|9", "40|2.5||0|2"}, f.invoice_detail.Rows.Cast(Of DataRow).Select(Function(r) r("qty") & "|" & r("upr") & "|" & r("ctype") & "|" & r("contract") & "|" & r("tran")))
            Dim ticket As String = Printed(Sub() f.ButtonComplete.PerformClick(), "INVOICE 1001", "ANNA ANDERSON")
            Assert.Contains("PREPAY CONTRACT # 501", ticket)
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("60|120|501|PP|9", Fields("SELECT id_qty, id_amt, id_contract, id_ctype, id_trancode FROM invoice_detail WHERE id_invoice = 1001 AND id_seq = 1"))
        Assert.Equal("0|0", Fields("SELECT cm_balance, cm_amtbalance FROM contract_master WHERE cm_contract = 501"))
    End Sub

    ''' <summary>
    ''' OIL 12 plus LP 10 × 2.50 = 25 make 37, and with 5% tax that is 38.85. Deleting the oil row
    ''' leaves 25 plus 1.25 tax, which is 26.25, and the saved ticket has no OIL line.
    ''' </summary>
    <Fact>
    Public Sub DeletingALineTakesItOffTheTicket()
        UI.AnswerMessages()
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            AddLine(f, "OIL", "2")
            AddLine(f, "LP", "10", "80")
            Assert.Equal("$ 38.85", f.TextTotal.Text)
            f.DataGridViewInvoice.Rows(0).Selected = True
            f.ButtonDelete.PerformClick()
            UI.Pump()
            Assert.Equal({"LP"}, f.invoice_detail.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("item"))))
            Assert.Equal("$ 26.25", f.TextTotal.Text)
            Printed(Sub() f.ButtonComplete.PerformClick(), "INVOICE 1001", "ANNA ANDERSON")
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("26.25", Fields("SELECT ih_amount FROM invoice_header WHERE ih_invoice = 1001"))
        Assert.Null(Fields("SELECT id_seq FROM invoice_detail WHERE id_invoice = 1001 AND id_item = 'OIL'"))
    End Sub

    ''' <summary>
    ''' A header for invoice 1001 already exists with status 0. Deleting a line on a split ticket
    ''' asks once, is answered Yes, and must set that header to status 9 with ih_modified 1.
    ''' </summary>
    <Fact>
    Public Sub DeletingOnASplitTicketVoidsTheTicketOfThatNumber()
        ' A ticket already sent under the number the screen shows.
        Db.Execute(Db.Local, "INSERT INTO invoice_header (ih_invoice, ih_account, ih_invdate, ih_amount, ih_balance, ih_status, ih_modified) VALUES (1001, 1001, ?, 50, 50, 0, 0)", Today)
        BelmeNia.My.MySettings.Default.UseSplits = True
        UI.AnswerMessages(DialogResult.Yes)
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            SplitWithCarlson(f)
            AddLine(f, "LP", "100", "80")
            If failure IsNot Nothing Then Throw failure
            f.DataGridViewInvoice.Rows(0).Selected = True
            f.ButtonDelete.PerformClick()
            UI.Pump()
        End Using
        ' UI records each message as its caption and text joined by ": ". The text is compared
        ' word for word, so any change to the wording has to be made here too.
        Assert.Equal({"Split Transaction: This is a split transaction. If you proceede any completed tickets will be voided. Do you wish to continue voiding this split tansaction?"}, UI.Messages)
        Assert.Equal("9|1", Fields("SELECT ih_status, ih_modified FROM invoice_header WHERE ih_invoice = 1001 AND ih_account = 1001"))
    End Sub

    ''' <summary>
    ''' Quantity and price without an item fail the form's validation. One message is shown, no line
    ''' is added, and Complete stays disabled.
    ''' </summary>
    <Fact>
    Public Sub AddWithNoItemSaysSoAndAddsNothing()
        UI.AnswerMessages()
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            f.TextQTY.Text = "10"
            f.ComboUPR.Text = "3"
            f.ButtonAdd.PerformClick()
            UI.Pump()
            Assert.Equal(0, f.invoice_detail.Rows.Count)
            Assert.False(f.ButtonComplete.Enabled)
        End Using
        Assert.Equal({"BelmeNia: One or more entries are not valid. Please correct the marked fields and try again."}, UI.Messages)
    End Sub

    ''' <summary>
    ''' Yesterday's balance has 1000 units, and 200 are received today, so the truck holds 1200.
    ''' After delivering 100 it shows 1100. The printed report then sets the computed 1100 against
    ''' an actual of 900, a difference of -200.
    ''' </summary>
    <Fact>
    Public Sub TheInventoryTabShowsTheTrucksBalanceAndPrintsIt()
        UI.AnswerMessages()
        Db.Execute(Db.Local, "INSERT INTO inventory_balance (ie_date, ie_item, ie_desc, ie_previous, ie_loaded, ie_unloaded, ie_delivered, ie_computed, ie_actual) VALUES (?, 'LP', 'PROPANE', 0, 0, 0, 0, 1000, 1000)", Today.AddDays(-1))
        Db.Execute(Db.Local, "INSERT INTO inventory_received (ir_date, ir_transaction, ir_item, ir_seq, ir_desc, ir_invoice, ir_vendor, ir_qty, ir_balance) VALUES (?, 1, 'LP', 1, 'PROPANE', 'BOL-7', 'ACME GAS', 200, 1200)", Today)
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            AddLine(f, "LP", "100", "80")
            Printed(Sub() f.ButtonComplete.PerformClick(), "INVOICE 1001", "ANNA ANDERSON")
            f.TabControl2.SelectedTab = f.Inventory
            UI.Pump()
            f.ButtonRefreshInventory.PerformClick()
            ' The grid's FormattedValue is compared, so the numbers include thousands separators
            ' and two decimals as the grid shows them.
            Assert.Equal({"LP|PROPANE|1,200.00|100.00|1,100.00"}, f.DataGridViewInventory.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.FormattedValue))))
            ' Today's balance row is written only after the grid check. That makes the printed
            ' report read the new row and not the one the grid was built from.
            Db.Execute(Db.Local, "INSERT INTO inventory_balance (ie_date, ie_item, ie_desc, ie_previous, ie_loaded, ie_unloaded, ie_delivered, ie_computed, ie_actual) VALUES (?, 'LP', 'PROPANE', 1000, 200, 0, 100, 1100, 900)", Today)
            Dim report As String = Printed(Sub() f.ButtonPrintInventory.PerformClick(), "INVENTORY BALANCE REPORT", "1,100.00")
            Assert.Matches("1,100\.00\s+900\.00\s+-200\.00", report)
            Assert.Matches("PROPANE\s+LP\s+1,000\.00\s+200\.00\s+0\.00\s+100\.00\s+1,100\.00", report)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>
    ''' With DiscountsInvokingItemTax on, a checked 10% discount line becomes -12 against 120 of oil
    ''' and carries -0.60 tax. That brings the tax from 6.00 to 5.40.
    ''' </summary>
    <Fact>
    Public Sub APercentDiscountIsTaxedOnItsAmount()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.DiscountsInvokingItemTax = True
        Db.Execute(Db.Local, "INSERT INTO discount_lines (dl_item, dl_desc, dl_percent, dl_rate) VALUES ('DISC', 'PROMPT PAY', 10, 0)")
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "berg")
            f.DiscountList.Rows(0).Cells("dl_checked").Value = True
            AddLine(f, "OIL", "20")
            Assert.Equal({"OIL|120|6", "DISC|-12|-0.6"}, f.invoice_detail.Rows.Cast(Of DataRow).Select(Function(r) r("item") & "|" & r("amt") & "|" & r("tax")))
            Assert.Equal("$ 5.40", f.TextTax.Text)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>
    ''' Each account gets half of the 20 units of oil. The surcharge setting of 5 is split the same
    ''' way, so each account's surcharge line is 2.50 with 0.125 tax.
    ''' </summary>
    <Fact>
    Public Sub ASplitTicketsDiscountAndSurchargeAreTaxedOnEachShare()
        UI.AnswerMessages()
        Dim s = BelmeNia.My.MySettings.Default
        s.UseSplits = True
        s.DiscountsInvokingItemTax = True
        s.EnergyFuelSurchargeItem = "FSC"
        s.EnergyFuelSurchargeAmount = 5
        s.EnergyFuelSurchargeTax = 1
        Db.Execute(Db.Local, "INSERT INTO discount_lines (dl_item, dl_desc, dl_percent, dl_rate) VALUES ('DISC', 'PROMPT PAY', 10, 0)")
        Db.Execute(Db.Local, "INSERT INTO item_master (im_item, im_desc, im_display, im_energy, im_metered, im_track, im_discount, im_flc) VALUES ('FSC', 'FUEL SURCHARGE', 'FUEL SURCHARGE', 0, 0, 0, 0, 0)")
        Db.Execute(Db.Local, "INSERT INTO item_balance (ib_item, ib_loc, ib_upr, ib_taxcode, ib_balance) VALUES ('FSC', 0, 5, 'ST', 0)")
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            SplitWithCarlson(f)
            f.DiscountList.Rows(0).Cells("dl_checked").Value = True
            AddLine(f, "OIL", "20")
            If failure IsNot Nothing Then Throw failure
            ' Each account's 10 units at 6.00 with 5% tax, less its 10% discount, and its half of the 5.00 surcharge.
            Assert.Equal({"1001|OIL|60|3", "1001|DISC|-6|-0.3", "1001|FSC|2.5|0.125", "1003|OIL|60|3", "1003|DISC|-6|-0.3", "1003|FSC|2.5|0.125"},
                         f.invoice_detail.Rows.Cast(Of DataRow).Select(Function(r) r("acct") & "|" & r("item") & "|" & r("amt") & "|" & r("tax")))
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub ASurchargeAfterAnUntaxedDiscountIsTaxedLikeTheItem()
        UI.AnswerMessages()
        Dim s = BelmeNia.My.MySettings.Default
        s.EnergyFuelSurchargeItem = "FSC"
        s.EnergyFuelSurchargeAmount = 5
        Db.Execute(Db.Local, "INSERT INTO discount_lines (dl_item, dl_desc, dl_percent, dl_rate) VALUES ('DISC', 'PROMPT PAY', 10, 0)")
        Db.Execute(Db.Local, "INSERT INTO item_master (im_item, im_desc, im_display, im_energy, im_metered, im_track, im_discount, im_flc) VALUES ('FSC', 'FUEL SURCHARGE', 'FUEL SURCHARGE', 0, 0, 0, 0, 0)")
        Db.Execute(Db.Local, "INSERT INTO item_balance (ib_item, ib_loc, ib_upr, ib_taxcode, ib_balance) VALUES ('FSC', 0, 5, 'ST', 0)")
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "berg")
            f.DiscountList.Rows(0).Cells("dl_checked").Value = True
            AddLine(f, "OIL", "20")
            ' The discount goes untaxed, and the 5.00 surcharge takes the oil's 5% tax code.
            Assert.Equal({"OIL|120|ST|6", "DISC|-12||0", "FSC|5|ST|0.25"}, f.invoice_detail.Rows.Cast(Of DataRow).Select(Function(r) r("item") & "|" & r("amt") & "|" & r("taxcode") & "|" & r("tax")))
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>
    ''' Both LP and OIL point at discount code 1, ten cents a unit by quantity, and at the same DISC
    ''' item. The two items therefore share one DISC line worth 120 × 0.10 = 12, taxed at 5% to
    ''' -0.60. In the line order that line sits after LP and before OIL.
    ''' </summary>
    <Fact>
    Public Sub TwoDiscountedItemsShareADiscountLineTaxedOnTheSum()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.AllowTaxDiscounts = True
        Db.Execute(Db.Local, "INSERT INTO discount_codes (dc_discount, dc_desc, dc_type, dc_term, dc_qora, dc_rate) VALUES (1, '10 CENTS', 'D', 0, 'Q', 0.1)")
        Db.Execute(Db.Local, "INSERT INTO item_master (im_item, im_desc, im_display, im_energy, im_metered, im_track, im_discount, im_flc) VALUES ('DISC', 'DISCOUNT', 'DISCOUNT', 0, 0, 0, 0, 0)")
        Db.Execute(Db.Local, "UPDATE item_master SET im_discount = 1 WHERE im_item IN ('LP', 'OIL')")
        Db.Execute(Db.Local, "UPDATE item_balance SET ib_discitem = 'DISC'")
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            f.ComboTranCode.SelectedValue = 1
            f.ComboPayType.SelectedValue = "1"
            AddLine(f, "LP", "100", "80")
            AddLine(f, "OIL", "20")
            ' 10 cents a unit off 120 units, taxed at 5%.
            Assert.Equal({"LP|250|12.5", "DISC|-12|-0.6", "OIL|120|6"}, f.invoice_detail.Rows.Cast(Of DataRow).Select(Function(r) r("item") & "|" & r("amt") & "|" & r("tax")))
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>
    ''' A percent typed as "6o" fails the integer conversion. No invoice is written and the range is
    ''' left at 1001. Retyping 60 then saves invoice 1001 for account 1001 with id_full 60.
    ''' </summary>
    <Fact>
    Public Sub ATankCheckWithAPercentThatIsNoNumberSavesNothing()
        UI.AnswerMessages()
        ' agvv81 is switched on here as the screen needs it to save the percent-full update; the
        ' test relies on no other meaning.
        BelmeNia.My.MySettings.Default.agvv81 = True
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            f.TabControl2.SelectedTab = f.UpdatePercentFull
            UI.Pump()
            f.ComboPfullAcct.SelectedValue = 1001
            f.ComboPfullTank.SelectedValue = 1
            f.TextPfullPercent.Text = "6o"
            f.ButtonUpdatePercentFull.PerformClick()
            UI.Pump()
            Assert.Null(Fields("SELECT ih_invoice FROM invoice_header"))
            Assert.Equal("1001", Fields("SELECT ir_next FROM invoice_ranges WHERE ir_type = 'I'"))
            Assert.Equal({"BelmeNia: Conversion from string ""6o"" to type 'Integer' is not valid."}, UI.Messages)
            f.TextPfullPercent.Text = "60"
            f.ButtonUpdatePercentFull.PerformClick()
            UI.Pump()
        End Using
        Assert.Equal("1001|1001|60", Fields("SELECT ih_invoice, ih_account, id_full FROM invoice_header, invoice_detail WHERE id_invoice = ih_invoice"))
    End Sub

    ''' <summary>
    ''' With one LC meter on net quantity, metering is started with a maximum of 4 units and pumped
    ''' for six seconds so the meter can reach it. The reading is then stopped, used as the line
    ''' quantity, and priced at 4 × 2.50 = 10.
    ''' </summary>
    <Fact>
    Public Sub ADeliveryIsMeasuredByTheLcMeter()
        UI.AnswerMessages()
        Dim s = BelmeNia.My.MySettings.Default
        s.EnableLC = True
        s.LCMeters = 1
        s.LCQtyType = "Net"
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ' With LC enabled the LC tab is the one selected when the form opens, before any
            ' account is chosen.
            Assert.Same(f.TabLC, f.TabComponents.SelectedTab)
            f.ButtonLCConnect.PerformClick()
            ChooseAccount(f, "anderson")
            f.ComboItem.SelectedValue = "LP"
            f.TextPercentFull.Text = "85"
            f.TextLCMax1.Text = "4"
            f.ButtonLCStart1.PerformClick()
            UI.Pump(6000)
            Assert.Equal("4.0", f.TextLCQty1.Text)
            f.ButtonLCStop1.PerformClick()
            f.ButtonLCUse1.PerformClick()
            Assert.Equal("4.0", f.TextQTY.Text)
            f.ButtonAdd.PerformClick()
            UI.Pump()
            Printed(Sub() f.ButtonComplete.PerformClick(), "INVOICE 1001", "ANNA ANDERSON")
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("4|4|10|85", Fields("SELECT id_qty, id_meter, id_amt, id_full FROM invoice_detail WHERE id_invoice = 1001 AND id_item = 'LP'"))
        ' The meter's own ticket is written to LC1.prn in the working folder, and this text is
        ' read from that file.
        Assert.Contains("NET GALLONS          4.0", File.ReadAllText("LC1.prn"))
    End Sub

    ''' <summary>
    ''' The GPS port comes from the DeviceLines fixture. The screen is given up to 20 seconds,
    ''' pumped in half-second steps, for a latitude other than empty or "0" before the position is
    ''' checked.
    ''' </summary>
    <Fact>
    Public Sub TheLinesCarryTheGpsPosition()
        UI.AnswerMessages()
        Dim s = BelmeNia.My.MySettings.Default
        s.EnableGPS = True
        s.GPSCommPort = DeviceLines.Gps
        s.GPSBaudRate = 4800
        s.GPSBuffer = 300
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            Dim until As Date = Now.AddSeconds(20)
            ' Or is used rather than OrElse, so both comparisons are evaluated. This changes
            ' nothing here, since reading Text has no side effects.
            Do While f.TextLat.Text = "" Or f.TextLat.Text = "0"
                If Now > until Then Throw New Xunit.Sdk.XunitException("No position from the GPS: " & f.Text)
                UI.Pump(500)
            Loop
            Assert.StartsWith("Delivery & Invoicing - GPS Connected | Lat: 43.073100", f.Text)
            ChooseAccount(f, "anderson")
            AddLine(f, "LP", "50", "70")
            Printed(Sub() f.ButtonComplete.PerformClick(), "INVOICE 1001", "ANNA ANDERSON")
        End Using
        Assert.Empty(UI.Messages)
        ' The saved coordinates are rounded to four places so small digits past the position shown
        ' in the title do not matter.
        Assert.Equal("43.0731|-89.4012", Fields("SELECT ROUND(id_lat, 4), ROUND(id_long, 4) FROM invoice_detail WHERE id_invoice = 1001 AND id_item = 'LP'"))
    End Sub

    ''' <summary>
    ''' A call for account 1001, tank 1, LP at 2.40 is pulled from the Deliveries list. It must fill
    ''' the account, tank, item and price, mark the header as pulled, and keep the call's date and
    ''' time (81500) in invoice_detail2.
    ''' </summary>
    <Fact>
    Public Sub ACallPulledFromDeliveriesFillsTheTicket()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.EnergySynchCalls = True
        ' The ? parameters are filled in order: fc_date as the integer yyyyMMdd, fc_sdate as the
        ' same text, then fc_rdate and fc_scheduled as today's date.
        Db.Execute(Db.Local, "INSERT INTO fuel_calls (fc_account, fc_tank, fc_date, fc_time, fc_date2, fc_status, fc_driver, fc_route, fc_name, fc_sdate, fc_fill, fc_quantity, fc_upr, fc_paytype, fc_poNumber, fc_billToOnFly, fc_newCall, fc_callID, " &
                   "fc_modified, fc_pulled, fc_discount, fc_rdate, fc_scheduled, fc_sseq, fc_struck, fc_item1, fc_overrideCOD, fc_leak, fc_runout, fc_type, fc_dnot, fc_fuel, fc_use, fc_delivery, fc_pfull, fc_ouser, fc_address1, fc_address2, fc_city, fc_state, " &
                   "fc_homephone, fc_cellphone, fc_ocomment1, fc_ocomment2, fc_ccomment1, fc_ccomment2, fc_armemo, fc_contact, fc_bigComment) VALUES (1001, 1, ?, 81500, ?, 0, 7, 'R1', 'ANDERSON FARMS', ?, 'N', 250, 2.4, '', '', 0, '', 'C81500', " &
                   "0, 0, 0, ?, 'Y', 1, 3, 'LP', 'N', 'N', 'N', 'LP', 'Y', 'P', 'H', 'B', 30, 'KAREN', '12 ELM RD', '', 'AMES', 'IA', '5155550101', '', '', '', '', '', '', '', '')",
                   CInt(Today.ToString("yyyyMMdd")), Today.ToString("yyyyMMdd"), Today, Today)
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            OnDialog(Of Deliveries)(Sub(calls)
                                        UI.Pump()
                                        Dim row = calls.DataGridCalls.Rows(0)
                                        calls.DataGridCalls.CurrentCell = row.Cells("fc_name")
                                        row.Selected = True
                                        ' Setting the selection alone does not open the call, so
                                        ' the grid's non-public double-click handler is run
                                        ' directly for column 3 of row 0.
                                        Handler(calls, "DataGridCalls_CellContentDoubleClick", New DataGridViewCellEventArgs(3, 0))
                                    End Sub)
            f.ButtonDeliveriesLookup.PerformClick()
            UI.Pump()
            If failure IsNot Nothing Then Throw failure
            Assert.Equal("1001|1|LP|2.4", String.Join("|", f.ComboAccount.SelectedValue, f.ComboTank.SelectedValue, f.ComboItem.SelectedValue, f.ComboUPR.SelectedValue))
            f.TextPercentFull.Text = "75"
            f.TextQTY.Text = "100"
            f.ButtonAdd.PerformClick()
            UI.Pump()
            Printed(Sub() f.ButtonComplete.PerformClick(), "INVOICE 1001", "ANNA ANDERSON")
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("100|2.4|240", Fields("SELECT id_qty, id_upr, id_amt FROM invoice_detail WHERE id_invoice = 1001 AND id_item = 'LP'"))
        Assert.Equal("1", Fields("SELECT ih_pulled FROM invoice_header WHERE ih_invoice = 1001"))
        Assert.Equal(Today.ToString("yyyyMMdd") & "|81500", Fields("SELECT id_callDate, id_callTime FROM invoice_detail2 WHERE id_invoice = 1001 AND id_seq = 1"))
    End Sub

    ''' <summary>
    ''' No messages are answered here. PrintingTests.Printed catches the text sent to the printer
    ''' named Thermal, and the oil's 12.00 must show 0.60 of state tax.
    ''' </summary>
    <Fact>
    Public Sub ATaxedCashTicketPrintsOnTheThermalPrinter()
        BelmeNia.My.MySettings.Default.EnableIthaca = True
        BelmeNia.My.MySettings.Default.ThermalPrinter = "Thermal"
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            f.ComboTranCode.SelectedValue = 1
            f.ComboPayType.SelectedValue = "1"
            AddLine(f, "OIL", "2")
            Dim ticket As String = PrintingTests.Printed(Sub() f.ButtonComplete.PerformClick(), "1001", "Thermal")
            Assert.Matches("STATE SALES TAX .*0\.60", ticket)
        End Using
    End Sub

    ''' <summary>
    ''' Typing a display name into the item combo and moving focus away lets the combo match "MOTOR
    ''' OIL" to item OIL, which then adds with quantity 2.
    ''' </summary>
    <Fact>
    Public Sub AnItemPickedByNameIsAdded()
        UI.AnswerMessages()
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "berg")
            f.ComboItem.Focus()
            f.ComboItem.Text = "MOTOR OIL"
            f.TextQTY.Focus()
            UI.Pump()
            f.TextQTY.Text = "2"
            f.ButtonAdd.PerformClick()
            UI.Pump()
            Assert.Equal({"OIL|2"}, f.invoice_detail.Rows.Cast(Of DataRow).Select(Function(r) r("item") & "|" & r("qty")))
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>
    ''' With EnergyTankforBudget on, overriding the tank after choosing bill-to 1002 must not clear
    ''' that account's loaded term (NET 30) or address.
    ''' </summary>
    <Fact>
    Public Sub ABillToAccountsInfoStaysLoadedWithTheTankOverridden()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.EnergyTankforBudget = True
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            f.CheckBill2.Checked = True
            f.ComboBillTo.SelectedValue = 1002
            f.CheckOverrideTank.Checked = True
            UI.Pump()
            Assert.Equal("NET 30", f.ComboTerm.Text)
            Assert.Contains("40 Oak St", f.TextAIAddress.Text)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>
    ''' Group 1 on account 1001 splits 50/50 with 1003. Both split rows must keep tank seq 1 once
    ''' the group is chosen after the item.
    ''' </summary>
    <Fact>
    Public Sub ASplitGroupKeepsTheTank()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.UseSplits = True
        Db.Execute(Db.Local, "INSERT INTO splits_master (sm_account, sm_group, sm_desc) VALUES (1001, 1, 'FAMILY')")
        Db.Execute(Db.Local, "INSERT INTO splits_detail (sd_group, sd_account, sd_name, sd_percent) VALUES (1, 1001, 'ANDERSON FARMS', 50), (1, 1003, 'CARLSON GRAIN', 50)")
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            f.TabControl1.SelectedTab = f.TabPage3
            f.CheckSplit.Checked = True
            f.ComboItem.SelectedValue = "LP"
            f.ComboSplitGroups.SelectedValue = 1
            UI.Pump()
            Assert.Equal({"1001|1", "1003|1"}, f.Invoice.Tables("split_detail").Rows.Cast(Of DataRow).Select(Function(r) r("sd_account") & "|" & r("sd_seq")))
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>
    ''' With no driver set, closing the form must still dispose it, with no message box raised on
    ''' the way.
    ''' </summary>
    <Fact>
    Public Sub ClosingWithNoDriverSetLeavesTheProgramRunning()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.EnergyDriver = ""
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            f.Close()
            Assert.True(f.IsDisposed)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>
    ''' A tax exemption row with a NULL expiry date counts as in force, so the oil line is saved
    ''' with no tax.
    ''' </summary>
    <Fact>
    Public Sub AnExemptionWithNoExpiryDateLeavesTheLineUntaxed()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.AllowTaxExempt = True
        Db.Execute(Db.Local, "UPDATE item_balance SET ib_exemptOver = 0, ib_qtyExempt = 'N'")
        Db.Execute(Db.Local, "INSERT INTO account_exempt (ae_account, ae_taxcode, ae_prompt, ae_verifyDate, ae_expDate) VALUES (1002, 'ST', 0, 0, NULL)")
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "berg")
            AddLine(f, "OIL", "2")
            Assert.Equal({"OIL|12|0"}, f.invoice_detail.Rows.Cast(Of DataRow).Select(Function(r) r("item") & "|" & r("amt") & "|" & r("tax")))
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>
    ''' ST names LT as a sub-code, and account 1002's exemption for LT asks before applying. The
    ''' answer No is recorded in the prompt's text. Only ST's 5%, 0.60 on 12, is charged.
    ''' </summary>
    <Fact>
    Public Sub TheChargeTaxPromptNamesTheSubCodeAsked()
        UI.AnswerMessages(DialogResult.No)
        BelmeNia.My.MySettings.Default.AllowTaxExempt = True
        Db.Execute(Db.Local, "UPDATE item_balance SET ib_exemptOver = 0, ib_qtyExempt = 'N'")
        Db.Execute(Db.Local, "UPDATE tax_codes SET tc_code0 = 'LT' WHERE tc_code = 'ST'")
        Db.Execute(Db.Local, "INSERT INTO tax_codes (tc_code, tc_loc, tc_desc, tc_type, tc_rate, tc_item) VALUES ('LT', 0, 'LOCAL TAX', 'A', 1, 'STAX')")
        Db.Execute(Db.Local, "INSERT INTO account_exempt (ae_account, ae_taxcode, ae_prompt, ae_verifyDate, ae_expDate) VALUES (1002, 'LT', 1, 0, ?)", Today.AddYears(1))
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "berg")
            AddLine(f, "OIL", "2")
            Assert.Equal("$ 0.60", f.TextTax.Text)
        End Using
        Assert.Equal({"Charge Tax?: Do you want to charge LOCAL TAX"}, UI.Messages)
    End Sub

    ''' <summary>
    ''' The price combo accepts either a typed number or a list entry such as "-1.5 - CREDIT", whose
    ''' value is -1.5. Two units give -12 and -3.
    ''' </summary>
    <Fact>
    Public Sub APriceBelowZeroIsTakenTypedOrFromTheList()
        UI.AnswerMessages()
        BelmeNia.My.MySettings.Default.AllowPriceLevelChanges = True
        Db.Execute(Db.Local, "INSERT INTO plevel_item (pi_pricetype, pi_loc, pi_item, pi_desc, pi_display, pi_upr) VALUES ('CR', 0, 'OIL', 'CREDIT', '-1.5 - CREDIT', -1.5)")
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "berg")
            For Each price In {"-6", "-1.5 - CREDIT"}
                f.ComboItem.SelectedValue = "OIL"
                UI.Pump()
                f.TextQTY.Text = "2"
                f.ComboUPR.Focus()
                f.ComboUPR.Text = price
                f.TextQTY.Focus()
                UI.Pump()
                f.ButtonAdd.PerformClick()
                UI.Pump()
            Next
            Assert.Equal({"OIL|-6|-12", "OIL|-1.5|-3"}, f.invoice_detail.Rows.Cast(Of DataRow).Select(Function(r) r("item") & "|" & r("upr") & "|" & r("amt")))
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>
    ''' The reset is confirmed with Yes. Reset clears the deposit and tank override, so a new line
    ''' after recalling the last account carries deposit False and account 1001.
    ''' </summary>
    <Fact>
    Public Sub AResetClearsTheLineAndKeepsTheLastAccount()
        UI.AnswerMessages(DialogResult.Yes)
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            f.CheckOverrideTank.Checked = True
            f.CheckDeposit.Checked = True
            f.ButtonReset.PerformClick()
            UI.Pump()
            f.ButtonLastAccount.PerformClick()
            UI.Pump()
            AddLine(f, "OIL", "2")
            Assert.Equal({"1001|OIL|False"}, f.invoice_detail.Rows.Cast(Of DataRow).Select(Function(r) r("acct") & "|" & r("item") & "|" & r("deposit")))
        End Using
        Assert.Equal({"BelmeNia: Are you sure you want to reset this ticket?"}, UI.Messages)
    End Sub

    ''' <summary>
    ''' Leaving the bill-to combo with 9999, which is no account, sets the error provider's text on
    ''' that combo instead of raising a message box.
    ''' </summary>
    <Fact>
    Public Sub ABillToNumberThatIsNoAccountIsFlagged()
        UI.AnswerMessages()
        Using f As New xRemoteInvoicing
            f.Show()
            UI.Pump()
            ChooseAccount(f, "anderson")
            f.CheckBill2.Checked = True
            f.ComboBillTo.Focus()
            f.ComboBillTo.Text = "9999"
            f.TextComment1.Focus()
            UI.Pump()
            Assert.Equal("The account number you entered could not be found.", f.ErrPro.GetError(f.ComboBillTo))
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    ''' <summary>Picks the account through the account lookup, as the driver does.</summary>
    Private Shared Sub ChooseAccount(f As xRemoteInvoicing, name As String)
        ' The lookup opens modally from the button click. Its handler is therefore queued first
        ' and runs from inside the lookup's own loop.
        OnDialog(Of LookupAccount)(Sub(lookup)
                                       lookup.TextFilter.Text = name
                                       lookup.DataGridAccounts.Rows(0).Selected = True
                                       lookup.ButtonSelect.PerformClick()
                                   End Sub)
        f.ButtonLookupAccount.PerformClick()
        ' The check comes after the click returns, since only then has the lookup closed and any
        ' failure in its callback been recorded.
        If failure IsNot Nothing Then Throw failure
        UI.Pump()
    End Sub

    ''' <summary>Splits the ticket with Carlson on the Splits tab, as the driver does.</summary>
    Private Shared Sub SplitWithCarlson(f As xRemoteInvoicing)
        ' The split controls are on the third tab page. Selecting it before checking CheckSplit
        ' matches how the screen is used.
        f.TabControl1.SelectedTab = f.TabPage3
        f.CheckSplit.Checked = True
        OnDialog(Of LookupAccount)(Sub(lookup)
                                       lookup.TextFilter.Text = "carlson"
                                       lookup.DataGridAccounts.Rows(0).Selected = True
                                       lookup.ButtonSelect.PerformClick()
                                   End Sub)
        f.ButtonAddSplit.PerformClick()
        UI.Pump()
        ' SplitCustomer is expected to open only after Add Split has returned, so its handler is
        ' queued after that click.
        OnDialog(Of SplitCustomer)(Sub(split) split.OK_Button.PerformClick())
    End Sub

    ''' <summary>
    ''' The item is chosen and pumped first so the form can load its price and tax code before
    ''' quantity is set. If given, percent full is filled before the quantity.
    ''' </summary>
    Private Shared Sub AddLine(f As xRemoteInvoicing, item As String, quantity As String, Optional percentFull As String = Nothing)
        f.ComboItem.SelectedValue = item
        UI.Pump()
        If percentFull IsNot Nothing Then f.TextPercentFull.Text = percentFull
        f.TextQTY.Text = quantity
        f.ButtonAdd.PerformClick()
        UI.Pump()
    End Sub

    ''' <summary>The fields of the first row, joined by "|", dates as yyyy-MM-dd.</summary>
    Private Shared Function Fields(sql As String, ParamArray values() As Object) As String
        ' The query runs on its own connection to the local database. It can therefore read what
        ' the form saved after the form's connections have closed.
        Using conn = Db.Open(Db.Local), cmd = conn.CreateCommand()
            cmd.CommandText = sql
            For Each v In values
                ' Parameters are added in order without names, so they bind to the ? marks in the
                ' SQL by position.
                Dim p = cmd.CreateParameter()
                p.Value = v
                cmd.Parameters.Add(p)
            Next
            Using r = cmd.ExecuteReader()
                ' Returns Nothing when the query finds no row, which the tests use to prove a line
                ' or header was not saved.
                If Not r.Read() Then Return Nothing
                ' Only the first row is read. Date fields are written as yyyy-MM-dd, other fields
                ' through CStr, and all are joined by "|".
                Return String.Join("|", Enumerable.Range(0, r.FieldCount).Select(Function(i) If(TypeOf r(i) Is Date, CDate(r(i)).ToString("yyyy-MM-dd"), CStr(r(i)))))
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Holds the first exception thrown inside an OnDialog callback. The callback runs in a timer
    ''' tick where a thrown assertion would not reach the test, so tests rethrow this after the
    ''' action that opened the dialog.
    ''' </summary>
    Private Shared failure As Exception

    ''' <summary>
    ''' Finds a non-public instance method of the form by name and calls it with the form as sender
    ''' and e, or EventArgs.Empty when no e is given.
    ''' </summary>
    Private Shared Sub Handler(ByVal f As Form, ByVal name As String, Optional e As EventArgs = Nothing)
        f.GetType.GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Runs act on the dialog of type T once it shows, from within its modal loop.</summary>
    Private Shared Sub OnDialog(Of T As Form)(act As Action(Of T))
        ' The timer must be started before the click that opens the dialog. While ShowDialog
        ' blocks, its message loop still dispatches the ticks, checking every 100 ms for the
        ' dialog.
        Dim poll As New Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  ' Only the first open form of type T is taken, and only once it
                                  ' is visible, so its controls exist when act touches them.
                                  Dim d As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                  If d IsNot Nothing AndAlso d.Visible Then
                                      ' The timer stops before act runs, so the action happens
                                      ' once even if act itself pumps messages.
                                      poll.Stop()
                                      Try
                                          act(d)
                                      Catch ex As Exception
                                          ' Only the first failure is kept. Closing the dialog
                                          ' ends its modal loop, so the click that opened it
                                          ' returns and the test can rethrow.
                                          If failure Is Nothing Then failure = ex
                                          d.Close()
                                      End Try
                                  End If
                              End Sub
        poll.Start()
    End Sub

End Class
