Imports BelmeNia

''' <summary>
''' The delivery and invoicing screen on a local database holding three accounts, a tank, items with
''' their prices and tax code, the term, tran and pay codes, and the invoice range, put in afresh for
''' each test.
''' </summary>
Public Class InvoicingTests

    Public Sub New()
        Db.Reset()
        failure = Nothing
        ' Settings start at their defaults, with the truck's own set. Mono's Reset keeps what another
        ' run saved, so each default is put back by hand.
        Dim s = BelmeNia.My.MySettings.Default
        For Each p As Configuration.SettingsProperty In s.Properties
            s(p.Name) = ComponentModel.TypeDescriptor.GetConverter(p.PropertyType).ConvertFromInvariantString(CStr(p.DefaultValue))
        Next
        s.dataConnectionString = Db.Local
        s.EnergyDriver = "7"
        s.EnergyTruck = "12"
        s.TermCode = "1"
        s.FirstDay = "1"
        s.InterfaceType = "iSeries"
        s.InvoiceNext = 1001
        s.EnergyPrintDefault = True
        s.EnergyPrintCopies = 1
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
            Db.Execute(Db.Local, statement)
        Next
    End Sub

    <Fact>
    Public Sub ACashTicketWithTwoLinesIsSavedAndPrinted()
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
            Dim ticket As String = Printed(Sub() f.ButtonComplete.PerformClick(), "1001")
            Assert.Matches("INVOICE +1001", ticket)
            Assert.Matches("INVOICE TOTAL .*275\.10", ticket)
            Assert.Matches("AMOUNT DUE +.0\.00", ticket)
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("1001|275.1|275.1|7", Fields("SELECT ih_account, ih_amount, ih_balance, ih_driver FROM invoice_header WHERE ih_invoice = 1001"))
        Assert.Equal("1|LP|100|2.5|250|1|1|3|STAX|13.1", Fields("SELECT d.id_seq, d.id_item, d.id_qty, d.id_upr, d.id_amt, d.id_trancode, d.id_paytype, t.id_seq, t.id_item, t.id_amt FROM invoice_detail d, invoice_detail t WHERE d.id_invoice = 1001 AND d.id_seq = 1 AND t.id_invoice = 1001 AND t.id_item = 'STAX'"))
        Assert.Equal("1002", Fields("SELECT ir_next FROM invoice_ranges WHERE ir_type = 'I'"))
    End Sub

    ''' <summary>Picks the account through the account lookup, as the driver does.</summary>
    Private Shared Sub ChooseAccount(f As xRemoteInvoicing, name As String)
        OnDialog(Of LookupAccount)(Sub(lookup)
                                       lookup.TextFilter.Text = name
                                       lookup.DataGridAccounts.Rows(0).Selected = True
                                       lookup.ButtonSelect.PerformClick()
                                   End Sub)
        f.ButtonLookupAccount.PerformClick()
        If failure IsNot Nothing Then Throw failure
        UI.Pump()
    End Sub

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
        Using conn = Db.Open(Db.Local), cmd = conn.CreateCommand()
            cmd.CommandText = sql
            For Each v In values
                Dim p = cmd.CreateParameter()
                p.Value = v
                cmd.Parameters.Add(p)
            Next
            Using r = cmd.ExecuteReader()
                If Not r.Read() Then Return Nothing
                Return String.Join("|", Enumerable.Range(0, r.FieldCount).Select(Function(i) If(TypeOf r(i) Is Date, CDate(r(i)).ToString("yyyy-MM-dd"), CStr(r(i)))))
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Runs print and gives the text, read back with tesseract, of the new PDF in the printer
    ''' stand-in's folder (~/PDF) that shows mark; other prints may land there too.
    ''' </summary>
    Private Shared Function Printed(print As Action, mark As String) As String
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Directory.CreateDirectory(folder)
        Dim seen As New HashSet(Of String)(Directory.GetFiles(folder, "*.pdf"))
        print()
        Dim until As Date = Now.AddSeconds(30)
        Do While Now < until
            Threading.Thread.Sleep(500)
            For Each pdf In Directory.GetFiles(folder, "*.pdf").Where(Function(f) Not seen.Contains(f) AndAlso Run("pdfinfo", f) IsNot Nothing)
                seen.Add(pdf)
                Dim page As String = Path.Combine(Path.GetTempPath, "belmenia-invoicing")
                Run("pdftoppm", "-r", "200", "-gray", "-png", "-singlefile", pdf, page)
                Dim text As String = Run("tesseract", page & ".png", "-", "--psm", "6")
                If text.Contains(mark) Then Return text
            Next
        Loop
        Throw New Xunit.Sdk.XunitException("No PDF showing " & mark & " came out of the printer.")
    End Function

    Private Shared Function Run(program As String, ParamArray args() As String) As String
        Using p = Process.Start(New ProcessStartInfo(program, String.Join(" ", args.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim text As String = p.StandardOutput.ReadToEnd
            p.WaitForExit()
            Return If(p.ExitCode = 0, text, Nothing)
        End Using
    End Function

    Private Shared failure As Exception

    Private Shared Sub Handler(ByVal f As Form, ByVal name As String)
        f.GetType.GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
    End Sub

    ''' <summary>Runs act on the dialog of type T once it shows, from within its modal loop.</summary>
    Private Shared Sub OnDialog(Of T As Form)(act As Action(Of T))
        Dim poll As New Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  Dim d As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                  If d IsNot Nothing AndAlso d.Visible Then
                                      poll.Stop()
                                      Try
                                          act(d)
                                      Catch ex As Exception
                                          If failure Is Nothing Then failure = ex
                                          d.Close()
                                      End Try
                                  End If
                              End Sub
        poll.Start()
    End Sub

End Class
