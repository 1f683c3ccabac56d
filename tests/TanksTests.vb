Imports BelmeNia

''' <summary>
''' The tank and inventory screens on a local database holding two accounts with their tanks, two
''' appliance types and four items, put in afresh for each test.
''' </summary>
Public Class TanksTests

    Public Sub New()
        Db.Reset()
        BelmeNia.My.MySettings.Default.dataConnectionString = Db.Local
        For Each statement As String In {
            "INSERT INTO account_master (am_account, am_display, am_address1, am_city, am_state, am_zip, am_phone) VALUES (1001, 'ANDERSON FARMS', '12 Elm Rd', 'Ames', 'IA', 50010, '515-555-0101')",
            "INSERT INTO account_master (am_account, am_display, am_address1, am_city, am_state, am_zip, am_phone) VALUES (1002, 'BERG DAIRY', '40 Oak St', 'Nevada', 'IA', 50201, '515-555-0102')",
            "INSERT INTO tank_master (tm_account, tm_tank, tm_modified, tm_serial, tm_desc, tm_lookup, tm_kfactor, tm_nextfill, tm_comment1, tm_comment2, tm_comment3, tm_comment4, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5, tm_address1, tm_address2, tm_city, tm_state, tm_zip) VALUES (1001, 1, 0, 'S-100', 'HOUSE TANK', '1 HOUSE TANK', 25, #2026-01-15#, '', '', '', '', '', '', '', '', '', '12 Elm Rd', '', 'Ames', 'IA', 50010)",
            "INSERT INTO tank_master (tm_account, tm_tank, tm_modified, tm_serial, tm_desc, tm_lookup, tm_kfactor, tm_nextfill, tm_comment1, tm_comment2, tm_comment3, tm_comment4, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5, tm_address1, tm_address2, tm_city, tm_state, tm_zip) VALUES (1001, 2, 0, 'S-200', 'SHOP TANK', '2 SHOP TANK', 30, #2026-02-01#, '', '', '', '', '', '', '', '', '', '14 Elm Rd', '', 'Ames', 'IA', 0)",
            "INSERT INTO tank_master (tm_account, tm_tank, tm_modified, tm_serial, tm_desc, tm_lookup, tm_kfactor, tm_nextfill, tm_comment1, tm_comment2, tm_comment3, tm_comment4, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5, tm_address1, tm_address2, tm_city, tm_state, tm_zip) VALUES (1002, 1, 0, 'B-1', 'BARN TANK', '1 BARN TANK', 20, #2026-03-01#, '', '', '', '', '', '', '', '', '', '40 Oak St', '', 'Nevada', 'IA', 50201)",
            "INSERT INTO tank_master2 (tm_account, tm_tank, tm_po, tm_sDot, tm_Pheld, tm_memo1, tm_memo2) VALUES (1001, 1, '', '', '', '', '')",
            "INSERT INTO appliance_master (am_appliance, am_desc, am_galperday) VALUES ('FUR', 'FURNACE', 2.5)",
            "INSERT INTO appliance_master (am_appliance, am_desc, am_galperday) VALUES ('WH', 'WATER HEATER', 0.8)",
            "INSERT INTO tank_appliances (ta_account, ta_tank, ta_appliance, ta_model, ta_manufacturer, ta_serial, ta_datecheck, ta_dateinstall, ta_galperday, ta_btu, ta_shutoff, ta_sediment, ta_ctrlmodel, ta_ctrlmanufacturer, ta_pilot, ta_ignition, ta_thermostat, ta_burner, ta_ventalation, ta_combustion, ta_misc1, ta_misc2, ta_modified) VALUES (1001, 1, 'FUR', 'M1', 'ACME', 'F-1', #2025-10-01#, #2020-05-01#, 0, 80000, 'Y', 'N', '', '', '', '', '', '', '', '', '', '', 0)",
            "INSERT INTO item_master (im_item, im_desc, im_display, im_dept, im_energy, im_service, im_track, im_transfer) VALUES ('LP', 'PROPANE', 'PROPANE', 'E', 1, 0, 1, '')",
            "INSERT INTO item_master (im_item, im_desc, im_display, im_dept, im_energy, im_service, im_track, im_transfer) VALUES ('DSL', 'DIESEL', 'DIESEL', 'E', 1, 0, 1, '')",
            "INSERT INTO item_master (im_item, im_desc, im_display, im_dept, im_energy, im_service, im_track, im_transfer) VALUES ('SVC', 'SERVICE CALL', 'SERVICE CALL', 'S', 0, 1, 0, '')",
            "INSERT INTO item_master (im_item, im_desc, im_display, im_dept, im_energy, im_service, im_track, im_transfer) VALUES ('OIL', 'MOTOR OIL', 'MOTOR OIL', 'A', 0, 0, 0, '')",
            "INSERT INTO item_balance (ib_item, ib_loc, ib_balance) VALUES ('LP', 0, 1000)",
            "INSERT INTO item_balance (ib_item, ib_loc, ib_balance) VALUES ('DSL', 0, 500)"}
            Db.Execute(Db.Local, statement)
        Next
        BelmeNia.My.MySettings.Default.EnergyAllowTankCheck = True
        BelmeNia.My.MySettings.Default.EnergyAllowTankEdit = True
    End Sub

    <Fact>
    Public Sub EditATankAndItsApplianceFromTankMaintenance()
        UI.AnswerMessages()
        Dim holdDate As Date = Today.AddDays(10)
        Using f As New TankMaintenance
            f.Show()
            UI.Pump()
            f.ComboAccount.SelectedValue = 1001
            f.ComboTank.SelectedValue = 1
            UI.Pump()
            OnDialog(Of TankEditor)(Sub(editor)
                                        Assert.Equal("HOUSE TANK", editor.TextTankDesc.Text)
                                        editor.TextTankDesc.Text = "HOUSE TANK NORTH"
                                        editor.TextSerial.Text = "S-101"
                                        editor.DateNextFill.Value = #4/1/2026#
                                        editor.DateTimeHoldDate.Value = holdDate
                                        editor.TabControl1.SelectedTab = editor.TabPage2
                                        UI.Pump()
                                        editor.DataGridAppliances.Rows(0).Selected = True
                                        Assert.True(editor.ButtonEdit.Enabled, "edit " & editor.DataGridAppliances.Rows.Count & " " & CStr(editor.DataGridAppliances.Rows(0).Cells("ta_desc").Value))
                                        OnDialog(Of ApplianceEditor)(Sub(appliance)
                                                                         Assert.Equal("M1", appliance.TextModel.Text)
                                                                         appliance.TextModel.Text = "M2"
                                                                         appliance.TextBTU.Text = "90000"
                                                                         appliance.ButtonSave.PerformClick()
                                                                     End Sub)
                                        editor.ButtonEdit.PerformClick()
                                        Assert.Equal("M2", CType(editor.data, DataSet).Tables("tank_appliances").Rows(0)("ta_model"))
                                        editor.ButtonSave.PerformClick()
                                    End Sub)
            f.ButtonEditTank.PerformClick()
            If failure IsNot Nothing Then Throw failure
        End Using
        Assert.Empty(UI.Messages)
        Assert.Equal("HOUSE TANK NORTH|S-101|1|2026-04-01", Fields("SELECT tm_desc, tm_serial, tm_modified, tm_nextfill FROM tank_master WHERE tm_account = 1001 AND tm_tank = 1"))
        Assert.Equal(holdDate.ToString("yyyy-MM-dd"), Fields("SELECT tm_holdDate FROM tank_master2 WHERE tm_account = 1001 AND tm_tank = 1"))
        Assert.Equal("M2|90000|True", Fields("SELECT ta_model, ta_btu, ta_modified FROM tank_appliances WHERE ta_account = 1001 AND ta_tank = 1 AND ta_appliance = 'FUR'"))
    End Sub

    <Fact>
    Public Sub AnAccountNumberTypedIntoTankMaintenancePicksTheAccount()
        UI.AnswerMessages()
        Using f As New TankMaintenance
            f.Show()
            UI.Pump()
            f.ComboAccount.Text = "1002"
            f.GetType.GetMethod("ComboAccount_LostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
            UI.Pump()
            Assert.Equal(1002, CInt(f.ComboAccount.SelectedValue))
            Assert.Equal(1, f.ComboTank.Items.Count)
        End Using
    End Sub

    ''' <summary>The fields of the first row, joined by "|", dates as yyyy-MM-dd.</summary>
    Private Shared Function Fields(sql As String) As String
        Using conn = Db.Open(Db.Local), cmd = conn.CreateCommand()
            cmd.CommandText = sql
            Using r = cmd.ExecuteReader()
                If Not r.Read() Then Return Nothing
                Return String.Join("|", Enumerable.Range(0, r.FieldCount).Select(Function(i) If(TypeOf r(i) Is Date, CDate(r(i)).ToString("yyyy-MM-dd"), CStr(r(i)))))
            End Using
        End Using
    End Function

    Private Shared failure As Exception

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
