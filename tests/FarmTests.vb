Imports BelmeNia

''' <summary>
''' Farm planning on a local database holding an account with a farm, a field of 80 acres and its
''' soil test for this year, corn and soybeans, a dry formula of urea, DAP and potash, a starter,
''' and an older plan (4) of the account; another account has a plan 9. Put in afresh for each test.
''' </summary>
Public Class FarmTests

    ''' <summary>
    ''' Year is read once, when the class is first used, so the soil test, the saved plans and every
    ''' assertion share one value even if a run crosses into a new year.
    ''' </summary>
    Private Shared ReadOnly Year As Integer = Date.Now.Year

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every one; failure is Shared
    ''' and would otherwise carry a dialog error from an earlier test into the next.
    ''' </summary>
    Public Sub New()
        Db.Reset()
        failure = Nothing
        ' Settings start at their defaults, whatever another run kept in the user settings file.
        For Each setting As Configuration.SettingsProperty In BelmeNia.My.MySettings.Default.Properties
            ' Each DefaultValue is held as a string, so the TypeDescriptor converter for the
            ' setting's own type parses it with the invariant culture, and a Double default such
            ' as "1.5" reads the same under any regional format.
            BelmeNia.My.MySettings.Default(setting.Name) = ComponentModel.TypeDescriptor.GetConverter(setting.PropertyType).ConvertFromInvariantString(CStr(setting.DefaultValue))
        Next
        ' Plan 4 of account 2001 means a new plan for that account is numbered 5; plan 9 belongs
        ' to account 2002, and the tests expect 5, so numbering is per account.
        For Each statement As String In {
            "INSERT INTO account_master (am_account, am_company, am_firstname, am_lastname, am_address1, am_address2, am_city, am_state, am_zip, am_pricetype) VALUES (2001, '', 'KARL', 'HOFFMAN', '8 RIVER ROAD', '', 'DECORAH', 'IA', 52101, '')",
            "INSERT INTO farm_master (fm_farm, fm_account, fm_desc, fm_county, fm_township, fm_range, fm_section, fm_directions, fm_modified) VALUES ('H1', 2001, 'HOME FARM', 'WINNESHIEK', '98N', '8W', '12', 'NORTH OF TOWN', 0)",
            "INSERT INTO field_master (fd_field, fd_farm, fd_account, fd_desc1, fd_acres, fd_modified) VALUES ('F1', 'H1', 2001, 'NORTH 80', 80, 0)",
            "INSERT INTO crop_master (cm_crop, cm_desc, cm_N1, cm_N2) VALUES ('CORN', 'Corn', 0, 0)",
            "INSERT INTO crop_master (cm_crop, cm_desc, cm_N1, cm_N2) VALUES ('BEANS', 'Soybeans', 40, 10)",
            "INSERT INTO manure_master (mm_manure, mm_desc) VALUES ('DAIRY', 'Dairy, solid')",
            "INSERT INTO unit_master (um_unit, um_desc) VALUES ('LBS', 'Pounds')",
            "INSERT INTO unit_master (um_unit, um_desc) VALUES ('TON', 'Tons')",
            "INSERT INTO unit_conversion (uc_from, uc_to, uc_factor) VALUES ('LBS', 'TON', 2000)",
            "INSERT INTO item_master (im_item, im_desc, im_fertilizer, im_chemical, im_service) VALUES ('UREA', 'UREA 46-0-0', 1, 0, 0)",
            "INSERT INTO item_master (im_item, im_desc, im_fertilizer, im_chemical, im_service) VALUES ('DAP', 'DAP 18-46-0', 1, 0, 0)",
            "INSERT INTO item_master (im_item, im_desc, im_fertilizer, im_chemical, im_service) VALUES ('POTASH', 'POTASH 0-0-60', 1, 0, 0)",
            "INSERT INTO item_master (im_item, im_desc, im_fertilizer, im_chemical, im_service) VALUES ('STARTER', 'STARTER 10-34-0', 1, 0, 0)",
            "INSERT INTO item_balance (ib_item, ib_loc, ib_aunit, ib_sunit, ib_upr, ib_quantity) VALUES ('UREA', 0, 'LBS', 'TON', 600, 0)",
            "INSERT INTO item_balance (ib_item, ib_loc, ib_aunit, ib_sunit, ib_upr, ib_quantity) VALUES ('DAP', 0, 'LBS', 'TON', 800, 0)",
            "INSERT INTO item_balance (ib_item, ib_loc, ib_aunit, ib_sunit, ib_upr, ib_quantity) VALUES ('POTASH', 0, 'LBS', 'TON', 500, 0)",
            "INSERT INTO item_balance (ib_item, ib_loc, ib_aunit, ib_sunit, ib_upr, ib_quantity) VALUES ('STARTER', 0, 'LBS', 'TON', 900, 0)",
            "INSERT INTO item_source (is_item, is_weight, is_N, is_P, is_K) VALUES ('UREA', 1, 46, 0, 0)",
            "INSERT INTO item_source (is_item, is_weight, is_N, is_P, is_K) VALUES ('DAP', 1, 18, 46, 0)",
            "INSERT INTO item_source (is_item, is_weight, is_N, is_P, is_K) VALUES ('POTASH', 1, 0, 0, 60)",
            "INSERT INTO formula_master (fm_formula, fm_desc, fm_liquid) VALUES (1, 'DRY NPK', 0)",
            "INSERT INTO formula_detail (fd_formula, fd_item, fd_ftype, fd_use, fd_seqB, fd_seqM, fd_seqP) VALUES (1, 'UREA', 'N', 1, 1, 1, 1)",
            "INSERT INTO formula_detail (fd_formula, fd_item, fd_ftype, fd_use, fd_seqB, fd_seqM, fd_seqP) VALUES (1, 'DAP', 'P', 1, 2, 2, 2)",
            "INSERT INTO formula_detail (fd_formula, fd_item, fd_ftype, fd_use, fd_seqB, fd_seqM, fd_seqP) VALUES (1, 'POTASH', 'K', 1, 3, 3, 3)",
            "INSERT INTO plan_master (pm_account, pm_pid, pm_desc, pm_year, pm_acres, pm_yield, pm_amt, pm_modified) VALUES (2001, 4, 'OLD PLAN', 2024, 10, 150, 0, 0)",
            "INSERT INTO plan_master (pm_account, pm_pid, pm_desc, pm_year, pm_acres, pm_yield, pm_amt, pm_modified) VALUES (2002, 9, 'OTHER ACCOUNT', 2024, 10, 150, 0, 0)"}
            Db.Execute(Db.Local, statement)
        Next
        ' The year goes in as a parameter so the soil test belongs to the current Year, the one
        ' the new plan in the first test picks up.
        Db.Execute(Db.Local, "INSERT INTO soil_tests (st_field, st_farm, st_account, st_year, st_Nppm, st_Pppm, st_Kppm, st_Sppm, st_organic) VALUES ('F1', 'H1', 2001, ?, 10, 14, 120, 0, 3)", Year)
    End Sub

    ''' <summary>Plan 5 of account 2001 as the screen saves it: corn on field F1, a starter and urea.</summary>
    Private Shared Sub SavePlan()
        ' The same starter row that StarterEditor creates in the first test, so a reopened plan
        ' can credit the starter at 10-34-0.
        Db.Execute(Db.Local, "INSERT INTO starter_master (sm_item, sm_N, sm_P, sm_K) VALUES ('STARTER', 10, 34, 0)")
        ' pm_amt 5700 is the sum of the two detail lines, 1800 + 3900; the needs and soil values
        ' are the ones the first test computes for corn at 180 on this field.
        Db.Execute(Db.Local, "INSERT INTO plan_master (pm_account, pm_pid, pm_desc, pm_year, pm_crop, pm_farm, pm_field, pm_acres, pm_yield, pm_amt, pm_reqN, pm_reqP, pm_reqK, pm_ssN, pm_ssP, pm_ssK, pm_modified) VALUES (2001, 5, 'SPRING CORN', ?, 'CORN', 'H1', 'F1', 80, 180, 5700, 170, 38, 52, 10, 14, 120, 1)", Year)
        ' pd_starter holds the text 'True' or 'False', which the grid shows back; 2 TON at 900 is
        ' 1800.
        Db.Execute(Db.Local, "INSERT INTO plan_detail (pd_account, pd_pid, pd_seq, pd_item, pd_desc, pd_stage, pd_starter, pd_uom, pd_qty, pd_upr, pd_amt, pd_pricetype) VALUES (2001, 5, 0, 'STARTER', 'STARTER 10-34-0', 'At Planting', 'True', 'TON', 2, 900, 1800, '')")
        Db.Execute(Db.Local, "INSERT INTO plan_detail (pd_account, pd_pid, pd_seq, pd_item, pd_desc, pd_stage, pd_starter, pd_uom, pd_qty, pd_upr, pd_amt, pd_pricetype) VALUES (2001, 5, 1, 'UREA', 'UREA 46-0-0', 'Side Dress', 'False', 'TON', 6.5, 600, 3900, '')")
    End Sub

    ''' <summary>
    ''' Worked through below: needs of 170, 38 and 52, less manure of 50, 20 and 40 and a bean
    ''' credit of 40 N, leave 80, 18 and 12; a 50 LBS starter of 10-34-0 then takes 5 N and 17 P
    ''' more.
    ''' </summary>
    <Fact>
    Public Sub ANewPlanTakesItsNeedsFromCropSoilAndYieldLessTheCreditsAndSavesAsTheNextPlan()
        ' A second formula: the plan opens with the first chosen, the one its blend is made from.
        Db.Execute(Db.Local, "INSERT INTO formula_master (fm_formula, fm_desc, fm_liquid) VALUES (2, 'LIQUID NPK', 1)")
        UI.AnswerMessages()
        Using f As New FarmPlanning
            f.Account = 2001
            f.Show()
            UI.Pump()
            f.ComboFarm.SelectedValue = "H1"
            f.ComboField.SelectedValue = "F1"
            f.ComboCrop.SelectedValue = "CORN"
            f.TextYield.Text = "180"
            UI.Pump()
            ' Corn at 180 on the field's soil test (N 10, P 14, K 120 ppm, 3% organic matter).
            Assert.Equal("80|10|14|120|3", String.Join("|", f.TextAcres.Text, f.TextNppm.Text, f.TextPppm.Text, f.TextKppm.Text, f.TextOM.Text))
            Assert.Equal("170|38|52", String.Join("|", f.TextNeededN.Text, f.TextNeededP.Text, f.TextNeededK.Text))

            ' This year's manure: 5 tons an acre of 10, 4 and 8 LBS a ton.
            OnDialog(Of Manure)(Sub(m)
                                    m.ButtonAdd.PerformClick()
                                    Dim r = CType(m.Manure_detailBindingSource.Current, DataRowView)
                                    ' At a rate of 5, the asserted credits of 50, 20 and 40 show
                                    ' these per-ton fractions being taken as 10, 4 and 8 LBS,
                                    ' since 0.005 × 2000 = 10.
                                    r("md_manure") = "DAIRY" : r("md_rate") = 5 : r("md_N") = 0.005 : r("md_P") = 0.002 : r("md_K") = 0.004
                                    m.ButtonSave.PerformClick()
                                End Sub)
            ' Invoking through reflection would run even on a disabled link, so the test checks
            ' Enabled itself.
            Assert.True(f.LinkManure.Enabled)
            InvokeLink(f.LinkManure)
            ' Soybeans last year leave 40 N.
            OnDialog(Of CropHistory)(Sub(c)
                                         c.ButtonAdd.PerformClick()
                                         ' BEANS carries cm_N1 = 40, the 40 N crop credit asserted
                                         ' below.
                                         CType(c.Field_cropsBindingSource.Current, DataRowView)("fc_crop") = "BEANS"
                                         c.ButtonSave.PerformClick()
                                     End Sub)
            InvokeLink(f.LinkPreviousCrop)
            ' A starter of 10-34-0, added to the starters and applied at 50 LBS an acre.
            OnDialog(Of StarterEditor)(Sub(s)
                                           s.ButtonAdd.PerformClick()
                                           Dim r = CType(s.Starter_masterBindingSource.Current, DataRowView)
                                           r("sm_item") = "STARTER" : r("sm_N") = 10 : r("sm_P") = 34
                                           s.ButtonSave.PerformClick()
                                       End Sub)
            InvokeLink(f.LinkStarters)
            ' Any exception caught inside a dialog callback is rethrown here, on the test's own
            ' path, once all three dialogs have run.
            If failure IsNot Nothing Then Throw failure
            Assert.Equal("50|20|40|40", String.Join("|", f.TextNManureCredit.Text, f.TextPManureCredit.Text, f.TextKManureCredit.Text, f.TextNCropCredit.Text))
            Assert.Equal("80|18|12", String.Join("|", f.TextNAC.Text, f.TextPAC.Text, f.TextKAC.Text))
            f.ComboStarter.SelectedValue = "STARTER"
            f.TextStarterRate.Text = "50"
            f.ButtonAddStarter.PerformClick()
            ' 50 LBS × 10% = 5 N and × 34% = 17 P; 80 − 5 = 75 and 18 − 17 = 1, while K stays at
            ' 12 because the starter has none.
            Assert.Equal("5|17|75|1|12", String.Join("|", f.TextNStarterCredit.Text, f.TextPStarterCredit.Text, f.TextNAC.Text, f.TextPAC.Text, f.TextKAC.Text))

            ' The blend for what is left, from the formula.
            f.TextRec0.Text = "75" : f.TextRec1.Text = "1" : f.TextRec2.Text = "12"
            ' ButtonCalc converts these boxes to Double, as the fourth test shows with "75 lbs";
            ' the values typed in are the remainders just asserted.
            f.ButtonCalc.PerformClick()
            f.TextPlanDesc.Text = "SPRING CORN"
            f.ButtonSave.PerformClick()
            Assert.True(f.ButtonPrint.Enabled)
        End Using
        Assert.Empty(UI.Messages)
        ' The total 6182.61 is 1800 + 3913.04 + 69.57 + 400 from the detail lines; the filter
        ' pm_pid > 4 leaves out the older plan.
        Assert.Equal($"5|SPRING CORN|{Year}|CORN|H1|F1|80|180|170|38|52|10|14|120|6182.61", Fields("SELECT pm_pid, pm_desc, pm_year, pm_crop, pm_farm, pm_field, pm_acres, pm_yield, pm_reqN, pm_reqP, pm_reqK, pm_ssN, pm_ssP, pm_ssK, ROUND(pm_amt, 2) FROM plan_master WHERE pm_account = 2001 AND pm_pid > 4"))
        ' Over 80 acres, 75 × 80 = 6000 LBS N / 0.46 = 13043 LBS = 6.522 TON at 600; P 1 × 80 = 80
        ' / 0.46 = 174 LBS = 0.087 TON at 800, with the 18% N in that DAP not taken off the urea;
        ' K 12 × 80 = 960 / 0.6 = 1600 LBS = 0.8 TON at 500; starter 50 × 80 = 4000 LBS = 2 TON at
        ' 900.
        Assert.Equal("0|STARTER|True|2|1800;1|UREA|False|6.522|3913.04;2|DAP|False|0.087|69.57;3|POTASH|False|0.8|400", Fields("SELECT pd_seq, pd_item, pd_starter, ROUND(pd_qty, 3), ROUND(pd_amt, 2) FROM plan_detail WHERE pd_account = 2001 AND pd_pid = 5 ORDER BY pd_seq"))
    End Sub

    <Fact>
    Public Sub ASavedPlanReopensAndSavesInItsPlace()
        SavePlan()
        ' The plan is moved back a year so the check at the end shows that saving does not stamp
        ' the current year on it.
        Db.Execute(Db.Local, "UPDATE plan_master SET pm_year = ? WHERE pm_pid = 5", Year - 1)
        UI.AnswerMessages()
        Using f As New FarmPlanning
            f.Account = 2001
            ' PlanID is set before Show, so the form loads plan 5 rather than starting a new one.
            f.PlanID = 5
            f.Show()
            UI.Pump()
            Assert.Equal("SPRING CORN|H1|F1|CORN|80|180|10|14|120", String.Join("|", f.TextPlanDesc.Text, f.ComboFarm.SelectedValue, f.ComboField.SelectedValue, f.ComboCrop.SelectedValue, f.TextAcres.Text, f.TextYield.Text, f.TextNppm.Text, f.TextPppm.Text, f.TextKppm.Text))
            ' The starter's 2 tons over 80 acres is 50 LBS an acre of 10-34-0.
            Assert.Equal("170|38|52|5|17|165|21", String.Join("|", f.TextNeededN.Text, f.TextNeededP.Text, f.TextNeededK.Text, f.TextNStarterCredit.Text, f.TextPStarterCredit.Text, f.TextNAC.Text, f.TextPAC.Text))
            Assert.Equal("STARTER|At Planting|True|2.00;UREA|Side Dress|False|6.50", String.Join(";", f.DataGridProducts.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", r.Cells("bd_item").Value, r.Cells("bd_stage").Value, r.Cells("bd_starter").Value, CDbl(r.Cells("bd_QS").Value).ToString("0.00")))))
            Assert.Equal("$5,700.00", f.LabelTotalPrice.Text)
            Assert.True(f.ButtonPrint.Enabled)
            f.TextPlanDesc.Text = "SPRING CORN, SPLIT N"
            f.ButtonSave.PerformClick()
        End Using
        Assert.Empty(UI.Messages)
        ' Saved in place: one plan above 4, still numbered 5, with its amount unchanged because
        ' nothing was recalculated.
        Assert.Equal("5|SPRING CORN, SPLIT N|5700", Fields("SELECT pm_pid, pm_desc, pm_amt FROM plan_master WHERE pm_account = 2001 AND pm_pid > 4"))
        Assert.Equal("0|STARTER;1|UREA", Fields("SELECT pd_seq, pd_item FROM plan_detail WHERE pd_account = 2001 AND pd_pid = 5 ORDER BY pd_seq"))
        Assert.Equal(CStr(Year - 1), Fields("SELECT pm_year FROM plan_master WHERE pm_account = 2001 AND pm_pid = 5"))
    End Sub

    <Fact>
    Public Sub APlanPrintsOnThePagePrinter()
        SavePlan()
        UI.AnswerMessages()
        Using f As New FarmPlanning
            f.Account = 2001
            f.PlanID = 5
            f.Show()
            UI.Pump()
            Dim text = Printed(Sub() f.ButtonPrint.PerformClick(), "SPRING CORN")
            Assert.Contains("KARL HOFFMAN", text)
            ' Each " +" in these patterns lets the printed columns be padded with any number of
            ' spaces.
            Assert.Matches("FIELD +F1 +NORTH 80", text)
            Assert.Matches("NEEDS \(LBS / ACRE\) +170 +38 +52", text)
            ' 6.50 TON × 600.00 = 3,900.00, the urea line as SavePlan stored it.
            Assert.Matches("UREA +UREA 46-0-0 +Side Dress +6\.50 TON +600\.00 +3,900\.00", text)
            Assert.Matches("PLAN TOTAL +\$5,700\.00", text)
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub ANonNumericSoilValueCountsAsNoneAndANonNumericRecommendationGivesTheMessage()
        UI.AnswerMessages()
        Using f As New FarmPlanning
            f.Account = 2001
            f.Show()
            UI.Pump()
            f.ComboCrop.SelectedValue = "CORN"
            f.TextYield.Text = "180"
            f.TextPppm.Text = "high"
            ' "high" counts as no P in the soil, which raises the P need for corn at 180 from 38
            ' to 126.
            Assert.Equal("126", f.TextNeededP.Text)
            Assert.Empty(UI.Messages)
            f.TextRec0.Text = "75 lbs"
            f.ButtonCalc.PerformClick()
            UI.Pump()
            ' The failed conversion leaves the grid empty.
            Assert.Equal(0, f.DataGridProducts.Rows.Count)
            ' Everything up to the first ": " is dropped, so the check holds whatever prefix the
            ' message carries; the rest is the Visual Basic conversion error for the typed text.
            Assert.Equal("Conversion from string ""75 lbs"" to type 'Double' is not valid.", UI.Messages.Single.Substring(UI.Messages.Single.IndexOf(": ") + 2))
            ' Saved with no farm or field and without the P test, the plan reopens whole, with the one
            ' line that has a quantity.
            f.TextRec0.Text = "75"
            ' Only N has a recommendation now, so a single product line gets a quantity.
            f.ButtonCalc.PerformClick()
            f.TextPlanDesc.Text = "NO SOIL TEST"
            f.ButtonSave.PerformClick()
        End Using
        UI.AnswerMessages()
        Using f As New FarmPlanning
            f.Account = 2001
            f.PlanID = 5
            f.Show()
            UI.Pump()
            ' The plan saved without farm or field reopens as plan 5, because plan 4 already
            ' exists for the account; its farm stays empty and its P need is still 126.
            Assert.Equal("NO SOIL TEST||126|1", String.Join("|", f.TextPlanDesc.Text, f.ComboFarm.SelectedValue, f.TextNeededP.Text, f.DataGridProducts.Rows.Count))
        End Using
        Assert.Empty(UI.Messages)
    End Sub

    <Fact>
    Public Sub FarmEditorAddsAFarmAndEditsOne()
        UI.AnswerMessages()
        ' Both editors write to this one in-memory table, and the test sends it to the database
        ' with ta.Update before reading back; H1 was inserted with fm_modified 0 and ends at 1.
        Dim farms As New data.farm_masterDataTable
        Using ta As New dataTableAdapters.farm_masterTableAdapter
            ta.Fill_Account(farms, 2001)
            Using editor As New FarmEditor
                editor.Account = 2001
                editor.FarmDataTable = farms
                editor.Show()
                UI.Pump()
                editor.ButtonSave.PerformClick()
                ' With an empty ID the save is refused and the message sits on the ErrorProvider
                ' against TextFarm.
                Assert.Equal("The Farm ID cannont be left blank.", editor.ErrPro.GetError(editor.TextFarm))
                editor.TextFarm.Text = "R2"
                editor.TextDesc.Text = "RIVER FARM"
                editor.TextCounty.Text = "ALLAMAKEE"
                editor.ButtonSave.PerformClick()
                Assert.Equal(DialogResult.OK, editor.DialogResult)
            End Using
            Using editor As New FarmEditor
                editor.Account = 2001
                editor.Farm = "H1"
                editor.FarmDataTable = farms
                editor.Show()
                UI.Pump()
                ' When an existing farm is opened its ID is read-only, so only the other fields
                ' can change.
                Assert.Equal("HOME FARM|NORTH OF TOWN|True", String.Join("|", editor.TextDesc.Text, editor.TextDirections.Text, editor.TextFarm.ReadOnly))
                editor.TextDesc.Text = "HOME PLACE"
                editor.ButtonSave.PerformClick()
            End Using
            ta.Update(farms)
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("H1|HOME PLACE|WINNESHIEK|1;R2|RIVER FARM|ALLAMAKEE|1", Fields("SELECT fm_farm, fm_desc, fm_county, fm_modified FROM farm_master WHERE fm_account = 2001 ORDER BY fm_farm"))
    End Sub

    ''' <summary>The rows a query gives, fields joined by "|" and rows by ";".</summary>
    Private Shared Function Fields(sql As String) As String
        Dim rows As New List(Of String)
        Using conn = Db.Open(Db.Local), cmd = conn.CreateCommand()
            cmd.CommandText = sql
            Using r = cmd.ExecuteReader()
                While r.Read()
                    ' Each field passes through CStr and they are joined in column order, so one
                    ' row of three columns reads "a|b|c"; a query with no rows yields an empty
                    ' string.
                    rows.Add(String.Join("|", Enumerable.Range(0, r.FieldCount).Select(Function(i) CStr(r(i)))))
                End While
            End Using
        End Using
        Return String.Join(";", rows)
    End Function

    ''' <summary>Clicks a link label as the user does.</summary>
    Private Shared Sub InvokeLink(link As LinkLabel)
        ' LinkLabel has no public call that raises LinkClicked, so the protected OnLinkClicked is
        ' invoked with the label's first link and the handlers run as on a click; the label must
        ' have at least one link.
        link.GetType.GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>
    ''' Holds only the first exception raised inside a dialog callback, for the test to rethrow
    ''' after the dialog has closed.
    ''' </summary>
    Private Shared failure As Exception

    ''' <summary>Runs act on the dialog of type T once it shows, from within its modal loop.</summary>
    Private Shared Sub OnDialog(Of T As Form)(act As Action(Of T))
        ' A Windows Forms Timer ticks on the UI thread through the message loop, which keeps
        ' running inside ShowDialog, so the tick reaches the dialog while the test's own call is
        ' blocked in it.
        Dim poll As New Timer With {.Interval = 100}
        AddHandler poll.Tick, Sub()
                                  ' Waits for the first open form of type T that is already
                                  ' visible; until then each tick just returns.
                                  Dim d As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                  If d IsNot Nothing AndAlso d.Visible Then
                                      ' Stopping first means act runs once, even if it takes
                                      ' longer than the interval or pumps messages itself.
                                      poll.Stop()
                                      Try
                                          act(d)
                                          ' If act leaves the dialog open, ShowDialog would never
                                          ' return, so that case is raised as a failure.
                                          If d.DialogResult = DialogResult.None Then Throw New Xunit.Sdk.XunitException(GetType(T).Name & " stayed open.")
                                      Catch ex As Exception
                                          If failure Is Nothing Then failure = ex
                                          ' Closing ends the modal loop after any failure, so the
                                          ' test reaches its check instead of hanging.
                                          d.Close()
                                      End Try
                                  End If
                              End Sub
        ' Started before the caller opens the dialog, so the first tick already finds it shown.
        poll.Start()
    End Sub

End Class
