' Loads what the invoice screen shows for a customer after the account or bill-to choice changes.
' GetCustomerinfo refills the exemption, contract, split and tank tables for the account or
' bill-to, picks the tank when there is just one, and rebuilds the shared AccountInfo a. It then
' runs a common tail: tax code, splits, due date, terms, item price, address, and the PO, COD and
' budget checks, some of which flash a field to draw the eye. The COD and budget checks both set
' the tran code list, so the budget check, which runs last, decides the tran code whenever a
' budget applies. GetDueDate reads a's cycle, so a must be rebuilt before the due date is worked
' out.
Imports System.Threading
Imports BelmeNia.Helpers

Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' acct is the account whose tanks are loaded. billto True means the bill-to list changed, so
    ''' exemptions, contracts and splits come from the bill-to account instead of the sold-to
    ''' account.
    ''' </summary>
    Private Sub GetCustomerinfo(ByVal acct As Long, Optional ByVal billto As Boolean = False)
        ' Collects the quoted fuel names for the tank filter. It starts as Nothing on each call,
        ' and only one of the two fuel blocks below runs per call.
        Dim TempStr As String
        ' Counts the flashes in the PO, COD and budget warnings below.
        Dim SR As Integer


        Try
            ' Before the form has finished loading, all table refills are skipped, but the common
            ' tail after this block still runs.
            If bIsLoaded Then

                TextTankInfo.Text = EnergyHelpers.TankInfo(acct)

                ' With no account row selected, control goes to the Else branch further down,
                ' which fills from whatever value ComboAccount holds.
                If ComboAccount.SelectedIndex <> -1 Then
                    ' When the account and bill-to are the same, nothing in this branch runs and
                    ' only the common tail updates the screen.
                    If ComboAccount.SelectedValue <> ComboBillTo.SelectedValue Then
                        If billto = False Then
                            ButtonAdd.Enabled = True

                            ' Exemptions are emptied before the fill, so only the chosen account's
                            ' rows are left for the tax code lookup in GetTaxCode.
                            Data.account_exempt.Rows.Clear()
                            Account_exemptTableAdapter.Fill_Account(Data.account_exempt, CType(ComboAccount.SelectedValue, Integer))

                            ' With ContractOnInv set, only contracts active today are loaded;
                            ' otherwise every contract of the account is loaded. Both sort by
                            ' item, then creation.
                            If My.Settings.ContractOnInv Then
                                Contract_masterTableAdapter.Fill_ActiveDate(Data.contract_master, CInt(ComboAccount.SelectedValue), Today)
                                Contract_masterBindingSource.Sort = "cm_item, cm_created"
                            Else
                                Contract_masterTableAdapter.Fill_Account(Data.contract_master, CInt(ComboAccount.SelectedValue))
                                Contract_masterBindingSource.Sort = "cm_item, cm_created"
                            End If

                            ' Bill-thru: if any company row names the current bill-to account as
                            ' its bill-thru, all of the account's contracts are loaded again with
                            ' Fill_Account, replacing any date-limited choice made above.
                            If My.Settings.EnergyEnableBillThru Then
                                Dim cidr As data.company_infoRow
                                Dim enableCR As Boolean = False
                                For Each cidr In dtCI
                                    If cidr.ci_billthru = ComboBillTo.SelectedValue Then
                                        enableCR = True
                                        Exit For
                                    End If
                                Next

                                If enableCR Then
                                    Contract_masterTableAdapter.Fill_Account(Data.contract_master, CInt(ComboAccount.SelectedValue))
                                    Contract_masterBindingSource.Sort = "cm_item, cm_created"
                                End If

                            End If


                            ' Tanks are always loaded for acct, the caller's account, not the
                            ' selected value.
                            Data.tank_master.Rows.Clear()
                            Tank_masterTableAdapter.Fill_Account(Data.tank_master, acct)
                            Tank_masterBindingSource.Sort = "tm_tank"


                            Data.splits_master.Rows.Clear()
                            Splits_masterTableAdapter.Fill_Account(Data.splits_master, ComboAccount.SelectedValue)
                            ' With BoundComboBox, -1 leaves no split group selected instead of
                            ' moving to the first group.
                            ComboSplitGroups.SelectedIndex = -1

                            TextDeliveryType.BackColor = Color.Gainsboro

                            ' A setting of Nothing or "" compares equal to Nothing in VB, so an
                            ' empty fuel list leaves the tank filter as it was.
                            If My.Settings.EnergyFuelTypes <> Nothing Then

                                Dim aNames() As String = My.Settings.EnergyFuelTypes.Split(","c)
                                Dim maxIndex As Integer = UBound(aNames)
                                Dim ctr As Integer = 0
                                ' Builds a quoted, comma-separated list. For example, "FO2,LP"
                                ' gives 'FO2','LP' and the filter tm_fuel IN ('FO2','LP').
                                Do While ctr <= maxIndex
                                    If TempStr = Nothing Then
                                        TempStr = "'" & aNames(ctr) & "'"
                                    Else
                                        TempStr = TempStr & ",'" & aNames(ctr) & "'"
                                    End If

                                    ctr = ctr + 1
                                Loop

                                Tank_masterBindingSource.Filter = ("tm_fuel IN (" & TempStr & ")")
                            End If

                            ' Uses the table's row count, not the filtered view. A tank is chosen
                            ' for the user only when exactly one tank row was loaded and the list
                            ' shows it.
                            If Data.tank_master.Rows.Count = 1 And ComboTank.Items.Count <> 0 Then
                                ' Going through -1 to 0 makes the change event fire even if row 0
                                ' was already selected, since setting the same index again raises
                                ' no event.
                                ComboTank.SelectedIndex = -1
                                ComboTank.SelectedIndex = 0
                                ' Both branches set the bill-to from the tank's own bill-to
                                ' account. When bill-to on the fly is allowed, this is skipped
                                ' while CheckBill2 is checked, so a manual bill-to is kept.
                                If My.Settings.EnergyAllowBillToOnFly = False Then
                                    Dim AcctNo As Integer = CInt(ComboAccount.SelectedValue)
                                    Dim TankNo As Integer = CInt(ComboTank.SelectedValue)
                                    Dim BillToAcct As Integer
                                    ' An Integer compared with Nothing compares with 0, so an
                                    ' account value of 0 skips the lookup.
                                    If AcctNo <> Nothing Then
                                        BillToAcct = CType(Tank_masterTableAdapter.BillToAcctNum(AcctNo, TankNo), Integer)
                                        ' A tank with no bill-to account (0) clears the bill-to
                                        ' selection. BoundComboBox keeps -1 as no row selected.
                                        If BillToAcct <> Nothing Then
                                            ComboBillTo.SelectedValue = BillToAcct
                                        Else
                                            ComboBillTo.SelectedIndex = -1
                                        End If
                                    End If
                                Else
                                    If My.Settings.EnergyAllowBillToOnFly = True Then
                                        If CheckBill2.Checked = False Then
                                            Dim AcctNo As Integer = CInt(ComboAccount.SelectedValue)
                                            Dim TankNo As Integer = CInt(ComboTank.SelectedValue)
                                            Dim BillToAcct As Integer
                                            If AcctNo <> Nothing Then
                                                BillToAcct = CType(Tank_masterTableAdapter.BillToAcctNum(AcctNo, TankNo), Integer)
                                                If BillToAcct <> Nothing Then
                                                    ComboBillTo.SelectedValue = BillToAcct
                                                Else
                                                    ComboBillTo.SelectedIndex = -1
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                                If My.Settings.EnergyAllowTankCheck Then ButtonTankCheck.Enabled = True
                                If My.Settings.EnergyAllowTankEdit Then ButtonTankEdit.Enabled = True
                                ' Shows the last delivery and related tank details for the chosen
                                ' account and tank.
                                GetTankInfo(CLng(ComboAccount.SelectedValue), CLng(ComboTank.SelectedValue))
                            Else
                                ' With no tank or several tanks, no tank is chosen, the tank
                                ' buttons are disabled where those features are on, and the
                                ' last-delivery fields are blanked.
                                ComboTank.SelectedIndex = -1
                                If My.Settings.EnergyAllowTankCheck Then ButtonTankCheck.Enabled = False
                                If My.Settings.EnergyAllowTankEdit Then ButtonTankEdit.Enabled = False
                                TextLastDelivery.Text = Nothing
                                TextLastGallons.Text = Nothing
                                TextDeliveryType.Text = Nothing
                            End If



                            ' Each account change resets the tran code to value 2, re-enables it
                            ' and clears the discount. The COD and budget checks in the tail may
                            ' then change the tran code again.
                            ComboTranCode.SelectedValue = 2
                            ComboTranCode.Enabled = True
                            ComboDiscounts.SelectedIndex = -1
                            a = New AccountInfo(ComboAccount.SelectedValue)
                        Else

                            ' Bill-to branch: a sold-to value of 0 skips everything, which leaves
                            ' a as it was.
                            If Not ComboAccount.SelectedValue = 0 Then
                                ButtonAdd.Enabled = True

                                Data.account_exempt.Rows.Clear()
                                Account_exemptTableAdapter.Fill_Account(Data.account_exempt, CInt(ComboBillTo.SelectedValue))

                                ' Contracts come from the bill-to account, except under bill-thru
                                ' below, where they come from the sold-to account.
                                Data.contract_master.Rows.Clear()
                                If My.Settings.ContractOnInv Then
                                    Contract_masterTableAdapter.Fill_ActiveDate(Data.contract_master, CInt(ComboBillTo.SelectedValue), Today)
                                    Contract_masterBindingSource.Sort = "cm_item, cm_created"
                                Else
                                    Contract_masterTableAdapter.Fill_Account(Data.contract_master, CInt(ComboBillTo.SelectedValue))
                                    Contract_masterBindingSource.Sort = "cm_item, cm_created"
                                End If

                                Dim crInvoice As Boolean = False
                                If My.Settings.EnergyEnableBillThru Then
                                    Dim cidr As data.company_infoRow
                                    For Each cidr In dtCI
                                        If cidr.ci_billthru = ComboBillTo.SelectedValue Then
                                            crInvoice = True
                                            Exit For
                                        End If
                                    Next
                                    If crInvoice Then
                                        Contract_masterTableAdapter.Fill_Account(Data.contract_master, CInt(ComboAccount.SelectedValue))
                                        Contract_masterBindingSource.Sort = "cm_item, cm_created"
                                    End If
                                End If

                                Data.splits_master.Rows.Clear()
                                Splits_masterTableAdapter.Fill_Account(Data.splits_master, ComboBillTo.SelectedValue)
                                ComboSplitGroups.SelectedIndex = -1

                                TextDeliveryType.BackColor = Color.Gainsboro
                                ' Re-prices the item already on the line against the newly loaded
                                ' bill-to data.
                                If ComboItem.SelectedIndex >= 0 Then
                                    GetItemData(ComboItem.SelectedValue, True)
                                End If

                                ComboTranCode.SelectedValue = 2
                                ComboTranCode.Enabled = True
                                ComboDiscounts.SelectedIndex = -1

                                ' Under bill-thru, the account info is the sold-to account's;
                                ' otherwise it is the bill-to's.
                                If crInvoice Then
                                    a = New AccountInfo(CType(ComboAccount.SelectedValue, Long))
                                Else
                                    a = New AccountInfo(CType(ComboBillTo.SelectedValue, Long))
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Reached when no account row is selected. This branch fills from
                    ' ComboAccount's value like the first branch, but it picks the tank only on
                    ' account changes.
                    ButtonAdd.Enabled = True

                    Data.account_exempt.Rows.Clear()
                    Account_exemptTableAdapter.Fill_Account(Data.account_exempt, CInt(ComboAccount.SelectedValue))

                    If My.Settings.ContractOnInv Then
                        Contract_masterTableAdapter.Fill_ActiveDate(Data.contract_master, CInt(ComboAccount.SelectedValue), Today)
                        Contract_masterBindingSource.Sort = "cm_item, cm_created"
                    Else
                        Contract_masterTableAdapter.Fill_Account(Data.contract_master, CInt(ComboAccount.SelectedValue))
                        Contract_masterBindingSource.Sort = "cm_item, cm_created"
                    End If

                    If My.Settings.EnergyEnableBillThru Then
                        Dim cidr As data.company_infoRow
                        Dim enableCR As Boolean = False
                        For Each cidr In dtCI
                            If cidr.ci_billthru = ComboBillTo.SelectedValue Then
                                enableCR = True
                                Exit For
                            End If
                        Next
                        If enableCR Then
                            Contract_masterTableAdapter.Fill_Account(Data.contract_master, CInt(ComboAccount.SelectedValue))
                            Contract_masterBindingSource.Sort = "cm_item, cm_created"
                        End If
                    End If

                    Data.splits_master.Rows.Clear()
                    Splits_masterTableAdapter.Fill_Account(Data.splits_master, ComboAccount.SelectedValue)
                    ComboSplitGroups.SelectedIndex = -1

                    TextDeliveryType.BackColor = Color.Gainsboro
                    If My.Settings.EnergyFuelTypes <> Nothing Then
                        Dim aNames() As String = My.Settings.EnergyFuelTypes.Split(","c)
                        Dim maxIndex As Integer = UBound(aNames)
                        Dim ctr As Integer = 0
                        Do While ctr <= maxIndex
                            If TempStr = Nothing Then
                                TempStr = "'" & aNames(ctr) & "'"
                            Else
                                TempStr = TempStr & ",'" & aNames(ctr) & "'"
                            End If

                            ctr = ctr + 1
                        Loop


                        Tank_masterBindingSource.Filter = ("tm_fuel IN (" & TempStr & ")")

                    End If
                    If billto = False Then
                        ' Unlike the first branch, no -1 is set first, so the change event fires
                        ' only if the index actually moves to 0.
                        If Data.tank_master.Rows.Count = 1 And ComboTank.Items.Count <> 0 Then
                            ComboTank.SelectedIndex = 0
                            If My.Settings.EnergyAllowTankCheck Then ButtonTankCheck.Enabled = True
                            If My.Settings.EnergyAllowTankEdit Then ButtonTankEdit.Enabled = True
                            GetTankInfo(CLng(ComboAccount.SelectedValue), CLng(ComboTank.SelectedValue))
                        Else
                            ComboTank.SelectedIndex = -1
                            If My.Settings.EnergyAllowTankCheck Then ButtonTankCheck.Enabled = False
                            If My.Settings.EnergyAllowTankEdit Then ButtonTankEdit.Enabled = False
                            TextLastDelivery.Text = Nothing
                            TextLastGallons.Text = Nothing
                            TextDeliveryType.Text = Nothing
                        End If
                    Else
                        ' On a bill-to change here, the tank buttons are disabled where enabled by
                        ' setting, and the last-delivery fields are blanked unless IsTankSelect is
                        ' set.
                        If My.Settings.EnergyAllowTankCheck Then ButtonTankCheck.Enabled = False
                        If My.Settings.EnergyAllowTankEdit Then ButtonTankEdit.Enabled = False

                        If IsTankSelect = False Then
                            TextLastDelivery.Text = Nothing
                            TextLastGallons.Text = Nothing
                            TextDeliveryType.Text = Nothing
                        End If
                    End If
                    ComboTranCode.SelectedValue = 2
                    ComboTranCode.Enabled = True
                    ComboDiscounts.SelectedIndex = -1
                    a = New AccountInfo(CType(ComboAccount.SelectedValue, Long))
                End If
            End If

            ' During a reset, lastCustomer keeps its earlier value.
            If bReset = False Then
                lastCustomer = ComboAccount.SelectedValue
            End If

            GetTaxCode()


            ' Unless splits are locked by CheckSplit, they are reset to the new account before
            ' being totalled.
            If CheckSplit.Checked = False Then ResetSplits()
            TotalSplits()
            ' GetDueDate uses a's cycle as set in the branches above, before any bill-to
            ' replacement below.
            GetDueDate()


            ' On a bill-to call, everything from here on reads the bill-to account's info,
            ' whichever AccountInfo the branches above built.
            If billto = True Then
                a = New AccountInfo(CType(ComboBillTo.SelectedValue, Long))
            End If

            With a
                If My.Settings.ShowMember Then TextMember.Text = .csmber
                ' A term code of 0 falls back to the default term in settings.
                If .TermCode <> 0 Then
                    ComboTerm.SelectedValue = .TermCode
                Else
                    ComboTerm.SelectedValue = My.Settings.TermCode
                End If

                ' The selected item is priced again for the account now in a.
                GetItemData(ComboItem.SelectedValue, True)
                TextAIAddress.Text = .TextAddress
                TextAIInfo.Text = .TextInfo


                If My.Settings.EnforcePORequirements Then
                    TextPORequired.Text = .POREQ
                    ' POREQ "Y" sets POReq and flashes the field three times, for SR = 0, 1 and 2.
                    ' Each flash is 150 ms salmon and 150 ms white, about 0.9 s in all, and
                    ' DoEvents repaints between steps.
                    If .POREQ = "Y" Then
                        POReq = True
                        SR = 0
                        Do While SR <= 2
                            With TextPORequired
                                .BackColor = Color.LightSalmon
                                Application.DoEvents()
                                Thread.Sleep(150)
                                .BackColor = Color.White
                                Application.DoEvents()
                                Thread.Sleep(150)
                            End With
                            SR += 1
                        Loop
                    End If

                End If

                ' A COD code shows as "code (description)", with "No Description" when the COD
                ' record has none.
                If .CODCode <> Nothing Then
                    Dim c As New COD(.CODCode)
                    If c.CODDesc = Nothing Then
                        TextCOD.Text = String.Format("{0} ({1})", .CODCode, "No Description")
                    Else
                        TextCOD.Text = String.Format("{0} ({1})", .CODCode, c.CODDesc)
                    End If

                    ' Any override above 1 flashes the COD field three times before its final
                    ' colour is set below.
                    If c.Override > 1 Then

                        SR = 0
                        Do While SR <= 2
                            With TextCOD
                                .BackColor = Color.LightSalmon
                                Application.DoEvents()
                                Thread.Sleep(150)
                                .BackColor = Color.White
                                Application.DoEvents()
                                Thread.Sleep(150)
                            End With
                            SR += 1
                        Loop

                    End If

                    ' Override 1 leaves the tran code as it is. Overrides 2 and 3 move to the
                    ' first tran code, and 3 locks it unless EnergyOverrideCOD is set. Override 4
                    ' also hides tran code 2 from the list. Any other value, such as 0, moves to
                    ' the first code in salmon.
                    Select Case c.Override
                        Case 1
                            TextCOD.BackColor = Color.White
                            ComboTranCode.Enabled = True
                        Case 2
                            ComboTranCode.SelectedIndex = 0
                            TextCOD.BackColor = Color.MistyRose
                            ComboTranCode.Enabled = True
                        Case 3
                            ComboTranCode.SelectedIndex = 0
                            TextCOD.BackColor = Color.LightSalmon
                            ComboTranCode.Enabled = My.Settings.EnergyOverrideCOD
                        Case 4
                            ComboTranCode.SelectedIndex = 0
                            TextCOD.BackColor = Color.Red
                            ' BoundComboBox keeps the current row selected when the list is
                            ' filtered.
                            TrancodesBindingSource.Filter = " tc_code <> 2"
                        Case Else
                            ComboTranCode.SelectedIndex = 0
                            TextCOD.BackColor = Color.LightSalmon
                    End Select

                    ' Farm plan accounts (COD code "F") get the first tran code, tran type R and
                    ' the farm plan pay type when FarmPlanAutoSelect is on.
                    If .CODCode = "F" And My.Settings.FarmPlanAutoSelect Then

                        ComboTranCode.SelectedIndex = 0
                        ComboTranType.SelectedValue = "R"
                        ComboPayType.SelectedValue = My.Settings.EnergyFarmPlanPtype
                    End If
                Else
                    TextCOD.Text = Nothing
                    TextCOD.BackColor = Color.White
                End If

                Dim sVersion As OperatingSystem = Environment.OSVersion
                ' Only on OS version 6.1 does the tran type list switch to flat style for each
                ' flash and back to standard afterwards. Both paths otherwise behave the same.
                If sVersion.Version.Major = 6 AndAlso sVersion.Version.Minor = 1 Then


                    ' A budget balance or payment selects the second tran code and tran type B,
                    ' overriding the COD choices above. Without one, the tran type is always R.
                    If .BudgetBalance <> Nothing Or .BudgetPayment <> Nothing Then
                        ComboTranCode.SelectedIndex = 1
                        ComboTranType.SelectedValue = "B"

                        SR = 0
                        Do While SR <= 2
                            With ComboTranType
                                .FlatStyle = FlatStyle.Flat
                                .BackColor = Color.LightSalmon
                                Application.DoEvents()
                                Thread.Sleep(150)
                                .BackColor = Color.White
                                Application.DoEvents()
                                Thread.Sleep(150)
                                .FlatStyle = FlatStyle.Standard
                            End With
                            SR += 1
                        Loop

                    Else
                        ComboTranType.SelectedValue = "R"
                    End If

                Else

                    If .BudgetBalance <> Nothing Or .BudgetPayment <> Nothing Then
                        ComboTranCode.SelectedIndex = 1
                        ComboTranType.SelectedValue = "B"

                        SR = 0
                        Do While SR <= 2
                            With ComboTranType
                                .BackColor = Color.LightSalmon
                                Application.DoEvents()
                                Thread.Sleep(150)
                                .BackColor = Color.White
                                Application.DoEvents()
                                Thread.Sleep(150)
                            End With
                            SR += 1
                        Loop

                    Else
                        ComboTranType.SelectedValue = "R"
                    End If
                End If

            End With

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' Runs even after an error: a lone tank is selected again through -1 so that its
            ' change handlers run.
            If Data.tank_master.Rows.Count = 1 And ComboTank.Items.Count <> 0 Then
                ComboTank.SelectedIndex = -1
                ComboTank.SelectedIndex = 0
            End If

            ' Contracts are checked against a, which is the bill-to's info on a bill-to call.
            If My.Settings.ContractOnInv Then ContractCheck(a)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the due date from the invoice date, the chosen term, the account's billing cycle and
    ''' the FirstDay setting.
    ''' </summary>
    Private Sub GetDueDate()
        ' A locked due date is never recomputed, including on account changes.
        If CheckLockDueDate.Checked = False Then

            Try
                Dim cycle As Integer
                ' With no account info yet, cycle stays 0.
                If Not a Is Nothing Then cycle = a.Cycle
                Dim d As New DueDate(DateTimeInv.Value, ComboTerm.SelectedValue, cycle, My.Settings.FirstDay)
                DateTimeDue.Value = d.Value
            Catch ex As Exception
                Helpers.ShowEx(ex, False, Nothing)
            End Try
        End If

    End Sub

End Class
