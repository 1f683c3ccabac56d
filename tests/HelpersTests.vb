Imports BelmeNia
Imports S = BelmeNia.My.MySettings

''' <summary>
''' The pricing and invoicing rules of the Helpers module and the classes beside it, on rows
''' written to the local database for each test.
''' </summary>
Public Class HelpersTests

    ''' <summary>
    ''' Each test that needs data passes all its INSERT statements here at once, so the
    ''' UI.AnswerMessages and Db.Reset calls always come before any of its rows.
    ''' </summary>
    Private Shared Sub Rows(ParamArray statements() As String)
        UI.AnswerMessages()
        Db.Reset()
        For Each statement In statements
            Db.Execute(Db.Local, statement)
        Next
    End Sub

    ''' <summary>The tax table the invoicing screen hands to TaxLineData.</summary>
    Private Shared Function TaxLines() As DataTable
        ' The six columns are added with no type, so they hold strings; Line turns the numeric
        ' ones back through Double before comparing.
        Dim t As New DataTable
        For Each c In {"item", "desc", "amt", "upr", "qty", "type"}
            t.Columns.Add(c)
        Next
        Return t
    End Function

    ''' <summary>The tax-on-tax totals the invoicing screen keeps, keyed on the tax item.</summary>
    Private Shared Function TaxOnTax() As DataTable
        Dim t As New DataTable
        t.Columns.Add("tot_item")
        t.Columns.Add("tot_amt", GetType(Double))
        ' The key on tot_item is what lets the test read one tax item's total with Rows.Find.
        t.PrimaryKey = {t.Columns("tot_item")}
        Return t
    End Function

    Private Shared Function Line(r As DataRow) As String()
        ' Item, description, quantity, amount and unit price as text; going through CDbl makes a
        ' stored 12.00 and a stored 12 both read as 12, so the checks do not depend on how
        ' TaxLineData wrote the number.
        Return {CStr(r("item")), CStr(r("desc")), CStr(CDbl(r("qty"))), CStr(CDbl(r("amt"))), CStr(CDbl(r("upr")))}
    End Function

    <Fact>
    Public Sub TaxForALineComesFromTheItemsCodeAndItsComponentsWithTaxOnTax()
        ' LPG has no rate of its own and names two components: ST, 6% of the amount, billed as
        ' STAX, and FEX, 0.05 a unit, billed as FET. Account 42 carries ST as its own code.
        Rows("INSERT INTO item_balance (ib_item, ib_loc, ib_taxcode) VALUES ('PROPANE', 1, 'LPG')",
             "INSERT INTO item_balance (ib_item, ib_loc, ib_taxcode) VALUES ('FET', 1, 'ST')",
             "INSERT INTO item_master (im_item, im_desc) VALUES ('STAX', 'SALES TAX')",
             "INSERT INTO item_master (im_item, im_desc) VALUES ('FET', 'FEDERAL EXCISE')",
             "INSERT INTO tax_codes (tc_code, tc_loc, tc_type, tc_rate, tc_code0, tc_code1) VALUES ('LPG', 1, 'A', 0, 'ST', 'FEX')",
             "INSERT INTO tax_codes (tc_code, tc_loc, tc_type, tc_rate, tc_item) VALUES ('ST', 1, 'A', 6, 'STAX')",
             "INSERT INTO tax_codes (tc_code, tc_loc, tc_type, tc_rate, tc_item) VALUES ('FEX', 1, 'Q', 0.05, 'FET')",
             "INSERT INTO account_master (am_account, am_taxcode) VALUES (42, 'ST')")
        With S.Default
            ' Location 1 for sales, tax and inventory matches the loc column of every row above.
            .LocSales = 1 : .LocSalesTax = 1 : .LocInv = 1
            .AllowTaxExempt = False : .EnergyCalcTaxOnTax = True
        End With

        ' Account 0 has no account_master row, so the item's own code at location 1 comes back.
        Dim code = Helpers.TaxCode("PROPANE", 1, 0)
        Assert.Equal("LPG", code)
        ' 6% of 200.00 and 0.05 a gallon on 100 gallons; the excise is itself taxed at 6%.
        Dim tot = TaxOnTax()
        ' Quantity 100, amount 200.00, no exempt code, and the tax-on-tax table for the call to
        ' fill.
        Dim tax As New oldTax(code, 100, 200, "", False, 0, 0, tot)
        ' 12.00 sales tax plus 5.00 excise makes 17.00; the tax on the excise is not in this
        ' figure but goes into tot.
        Assert.Equal(17, tax.TaxAmount, 6)
        ' 6% of the 5.00 excise is 0.30, recorded under the sales tax item STAX.
        Assert.Equal(0.3, CDbl(tot.Rows.Find("STAX")("tot_amt")), 6)

        ' The same code as invoice lines, one per component: here the ST line comes first and the
        ' FEX line second.
        Dim lines = Helpers.TaxLineData(TaxLines(), code, 100, 200, "", tot, 1, 1)
        Assert.Equal(2, lines.Rows.Count)
        ' For the percent code the quantity column holds the 200.00 being taxed and the unit price
        ' holds the rate as a fraction, 6 / 100 = 0.06, so 200 × 0.06 = 12.
        Assert.Equal({"STAX", "SALES TAX", "200", "12", "0.06"}, Line(lines.Rows(0)))
        ' For the per-unit code it is 100 units at 0.05, making 5.
        Assert.Equal({"FET", "FEDERAL EXCISE", "100", "5", "0.05"}, Line(lines.Rows(1)))
        ' The per-gallon code charged on its own keeps its rate as the unit price.
        Assert.Equal({"FET", "FEDERAL EXCISE", "100", "5", "0.05"}, Line(Helpers.TaxLineData(TaxLines(), "FEX", 100, 200, "", TaxOnTax(), 1, 1).Rows(0)))
        Assert.Empty(UI.Messages)

        ' An exempt component adds nothing; the account's own code replaces the item's.
        Assert.Equal(12, New oldTax(code, 100, 200, "FEX").TaxAmount, 6)
        ' Naming FEX as exempt drops its line and leaves only the STAX one.
        Assert.Equal(1, Helpers.TaxLineData(TaxLines(), code, 100, 200, "FEX", tot, 1, 1).Rows.Count)
        ' With exemptions off, account 42's code ST is returned in place of the item's LPG.
        Assert.Equal("ST", Helpers.TaxCode("PROPANE", 1, 42))
        S.Default.AllowTaxExempt = True
        ' With AllowTaxExempt on, the same call returns the item's code instead.
        Assert.Equal("LPG", Helpers.TaxCode("PROPANE", 1, 42))
    End Sub

    <Fact>
    Public Sub PriceComesFromTheAccountsPriceLevel()
        Rows("INSERT INTO item_balance (ib_item, ib_loc, ib_upr, ib_transferCost) VALUES ('PROPANE', 1, 2.00, 1.40)",
             "INSERT INTO item_balance (ib_item, ib_loc, ib_upr) VALUES ('PROPANE', 2, 2.10)",
             "INSERT INTO account_master (am_account, am_pricetype) VALUES (42, 'P1')",
             "INSERT INTO account_master (am_account, am_pricetype) VALUES (43, 'P2')",
             "INSERT INTO plevel_master (pm_pricetype, pm_description, pm_percent, pm_amount) VALUES ('P1', 'FIVE OFF', 0.95, 0)",
             "INSERT INTO plevel_master (pm_pricetype, pm_description, pm_percent, pm_amount) VALUES ('P2', 'CONTRACT', 0, 0)",
             "INSERT INTO plevel_item (pi_pricetype, pi_loc, pi_item, pi_desc, pi_display, pi_upr) VALUES ('P2', 0, 'PROPANE', 'CONTRACT', '1.75 - CONTRACT', 1.75)")
        With S.Default
            ' A single inventory location, no default price level, and levels read as prices
            ' rather than as discounts.
            .LocSales = 1 : .LocInv = 1 : .LocInvRange = "1"
            .EnergyDefaultPriceLevel = "" : .EnergyPriceLevelIsDiscount = False
            .ShowPriceLevelsForSalesLoc = False : .EnergyShowOnlyLocTaxes = False
        End With

        ' Account 0 has no price type, so the retail 2.00 at location 1 comes back.
        Assert.Equal(2.0, CDbl(Helpers.ItemPrice("PROPANE", 0)), 6)
        ' P1 has no item row and a percent of 0.95, so 2.00 × 0.95 = 1.90.
        Assert.Equal(1.9, CDbl(Helpers.ItemPrice("PROPANE", 42)), 6)
        ' P2 has an item row for PROPANE at 1.75, and that is the price returned.
        Assert.Equal(1.75, CDbl(Helpers.ItemPrice("PROPANE", 43)), 6)
        ' With the last argument True the result is the location's transfer cost, 1.40, in place
        ' of the level price.
        Assert.Equal(1.4, CDbl(Helpers.ItemPrice("PROPANE", 43, 0, True)), 6)

        ' The levels for the item, with the retail price added as a level of its own.
        Dim levels As DataTable = Helpers.ItemPriceLevels("PROPANE", New DataTable)
        ' Sorted before comparing, so the order ItemPriceLevels returns its rows in does not
        ' matter; the retail level shows as the price followed by " - Retail Price".
        Assert.Equal({"1.75 - CONTRACT", "2 - Retail Price"}, levels.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("pi_display"))).OrderBy(Function(x) x).ToArray)
        ' With a range of inventory locations each location gets a retail level of its own.
        S.Default.LocInvRange = "1,2"
        ' Location 2's 2.10 shows as 2.1.
        levels = Helpers.ItemPriceLevels("PROPANE", New DataTable)
        Assert.Equal({"1.75 - CONTRACT", "2 - Retail Price", "2.1 - Retail Price"}, levels.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("pi_display"))).OrderBy(Function(x) x).ToArray)
        ' The settings object is shared by every test, so the single location is put back.
        S.Default.LocInvRange = "1"
    End Sub

    <Fact>
    Public Sub DiscountAndPayByDateFollowTheDiscountCode()
        Rows("INSERT INTO discount_codes (dc_discount, dc_type, dc_term, dc_qora, dc_rate) VALUES (1, 'N', 10, 'A', 2)",
             "INSERT INTO discount_codes (dc_discount, dc_type, dc_term, dc_qora, dc_rate) VALUES (2, 'S', 31, 'Q', 0.05)",
             "INSERT INTO discount_codes (dc_discount, dc_type, dc_term, dc_qora, dc_rate) VALUES (3, 'P', 10, 'A', 1)")

        ' 2% of 200.00, paid within ten days.
        Dim d As New Discount("1", #1/15/2025#, #2/14/2025#, 100, 200)
        ' Code 1 applies rate 2 as a percent of the 200.00 amount: 200 × 2 / 100 = 4.
        Assert.Equal(4, d.DiscountAmt, 6)
        ' Its term of 10 days from 15 January gives 25 January.
        Assert.Equal(#1/25/2025#, d.PaidBy)
        ' nDiscount gives the same date for a plain term in days.
        Assert.Equal(#1/25/2025#, New nDiscount("1", #1/15/2025#, #2/14/2025#).PaidBy)
        ' A day the next month lacks falls to its last day in Discount, to the month before in
        ' nDiscount.
        d = New Discount("2", #1/15/2025#, #2/14/2025#, 100, 200)
        ' Code 2 applies 0.05 a unit to 100 units, giving 5.
        Assert.Equal(5, d.DiscountAmt, 6)
        ' Day 31 in February 2025 becomes 28 February.
        Assert.Equal(#2/28/2025#, d.PaidBy)
        Assert.Equal(#1/31/2025#, New nDiscount("2", #1/15/2025#, #2/14/2025#).PaidBy)
        ' Prox: an invoice on or after the period's day is paid by the tenth two months on.
        Assert.Equal(#3/10/2025#, New Discount("3", #1/26/2025#, #2/14/2025#, 0, 0, 25).PaidBy)
        ' 20 January is before day 25, so it is due on the tenth of the next month, 10 February.
        Assert.Equal(#2/10/2025#, New Discount("3", #1/20/2025#, #2/14/2025#, 0, 0, 25).PaidBy)
        ' A code with no discount_codes row gives no discount.
        Assert.Equal(0, New Discount("9", #1/15/2025#, #2/14/2025#, 100, 200).DiscountAmt)
    End Sub

    <Fact>
    Public Sub DueDateFollowsTheTermCode()
        Rows("INSERT INTO term_codes (tc_code, tc_type, tc_term, tc_fixed) VALUES (1, 'N', 30, 0)",
             "INSERT INTO term_codes (tc_code, tc_type, tc_term, tc_fixed) VALUES (2, 'F', 0, 315)",
             "INSERT INTO term_codes (tc_code, tc_type, tc_term, tc_fixed) VALUES (3, 'P', 0, 0)",
             "INSERT INTO statement_cycles (sc_cycle, sc_day) VALUES (5, 20)")

        ' Net 30: 15 January plus 30 days is 14 February.
        Assert.Equal(#2/14/2025#, New DueDate(#1/15/2025#, "1", 0, 1).Value)
        ' The fixed code 315 gives 15 March; from a date in November that is the next year's, and
        ' both dates are built from Today so the check holds in any year.
        Assert.Equal(New Date(Today.Year + 1, 3, 15), New DueDate(New Date(Today.Year, 11, 2), "2", 0, 1).Value)
        ' Prox on the statement cycle's day: past the day it goes two months on.
        Assert.Equal(#2/20/2025#, New DueDate(#1/15/2025#, "3", 5, 1).Value)
        Assert.Equal(#3/20/2025#, New DueDate(#1/25/2025#, "3", 5, 1).Value)
        ' An unknown term code leaves the due date at the invoice date.
        Assert.Equal(#1/15/2025#, New DueDate(#1/15/2025#, "9", 0, 1).Value)
    End Sub

    <Fact>
    Public Sub CodLevelComesFromTheCodCode()
        Rows("INSERT INTO cod_codes (cc_cod, cc_desc, cc_override) VALUES ('C2', 'CASH ON DELIVERY', 2)")

        ' Description and override level come straight from the cod_codes row.
        With New COD("C2")
            Assert.Equal("CASH ON DELIVERY", .CODDesc)
            Assert.Equal(2, .Override)
        End With
        ' A code not in the table gives an override of 0.
        Assert.Equal(0, New COD("XX").Override)
    End Sub

    <Fact>
    Public Sub SettingsGoToSettingsXmlAndComeBackBesideTheMainWindowsOwn()
        UI.AnswerMessages()
        ' A settings.xml already holding an AldeRiaVersion entry, which the test expects to find
        ' again after the export and import.
        File.WriteAllText("settings.xml", "<?xml version=""1.0""?><Settings><AldeRiaVersion Type=""System.String"" Value=""8.1"" /></Settings>")
        Try
            S.Default.CoName = "Farm Supply Co"
            ' Writes the current settings, CoName among them, to settings.xml.
            Helpers.ExportMySettings(False, False)
            ' Changed so that only the import can bring the first name back.
            S.Default.CoName = "changed"

            Helpers.ImportMySettings(False)
            Assert.Equal("Farm Supply Co", S.Default.CoName)
            Dim xml As New Xml.XmlDocument
            xml.Load("settings.xml")
            Assert.Equal("8.1", xml.DocumentElement("AldeRiaVersion").GetAttribute("Value"))
            ' DocumentElement(name) gives the first child element of that name or Nothing, so this
            ' checks the connection string was not written to the file.
            Assert.Null(xml.DocumentElement("dataConnectionString"))
        Finally
            ' Deleted even when an assert fails, so no other test reads this file.
            File.Delete("settings.xml")
        End Try
    End Sub

End Class
