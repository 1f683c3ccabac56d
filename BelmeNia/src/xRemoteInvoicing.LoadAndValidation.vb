' Sets up the remote invoicing form and checks its entry fields. On load, settings decide which
' tabs and controls show, which one meter or controller interface is started, and whether
' bill-thru is on, based on how many rows daCI fills into dtCI. The Shown event opens the vehicle
' inspection forms and sets bIsLoaded, the flag that the price combo handlers wait for before they
' recalculate through CalcItemAMT. The Validating handlers only set or clear ErrorProvider
' messages. The GPS helpers colour the status and satellite panels and close the GPS link.
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.ComponentModel

Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form


    Private Sub RemoteInvoicing_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Turns off the runtime check that throws when a control is used from a thread other
            ' than the one that created it. The Neptune branch below sets it again.
            Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
            Try
                ' The driver prompt opens only when three things hold: the prompt setting is on,
                ' shift data is forced and not yet checked, and Helpers.checkShift(True) returns
                ' True. An error here is shown, and loading goes on.
                If My.Settings.PromptForDriver Then
                    If My.Settings.forceShiftData And Not _shiftChecked Then
                        If Helpers.checkShift(True) = True Then
                            Dim dsprompt As New DriverPrompt
                            dsprompt.ShowDialog()
                        End If
                    End If
                End If
            Catch ex As Exception
                Helpers.ShowEx(ex, False, Nothing)
            End Try
            ' Removing a tab hides it for the life of this form. Nothing here adds a tab back.
            If Not My.Settings.UseSplits Then
                TabControl1.TabPages.Remove(TabPage3)
            End If

            ButtonDeliveriesLookup.Visible = My.Settings.EnergySynchCalls

            If My.Settings.hideOverrideTank Then
                CheckOverrideTank.Visible = False
            End If
            '-------------------------------------------------------------------------------
            'set default settings for the party... 

            DataGridViewSplit.AutoGenerateColumns = False
            DataGridViewInvoice.AutoGenerateColumns = False

            TextLocation.Text() = My.Settings.LocSales
            TextDriver.Text = My.Settings.EnergyDriver

            ' Starts the meter combo on its first entry. This assumes the designer gives it at
            ' least one item.
            ComboMidComMeter.SelectedIndex = 0
            '----------------------------------------------------------------------------------------
            If My.Settings.ShowMember Then
                Labelmember.Visible = True
                TextMember.Visible = True
            Else
                Labelmember.Visible = False
                TextMember.Visible = False
            End If

            ' fillOperationalData runs after the location and driver defaults above are set.
            fillOperationalData()


            LabelPO.Visible = My.Settings.EnforcePORequirements
            TextPORequired.Visible = My.Settings.EnforcePORequirements

            '---------------------------------------
            'enable deposits

            CheckDeposit.Enabled = ((My.Settings.DepositItem <> Nothing And My.Settings.InterfaceType <> "Agris 9"))
            '---------------------------------------
            'Start the GPS tab
            If My.Settings.EnableGPS Then
                ' The GPS controls are only enabled here. The connection itself is opened by
                ' GPS_Start in the Finally block below.
                EnableGPS()
            Else
                TabComponents.TabPages.Remove(TabGPS)
            End If
            '----------------------------------------
            'start the Level Controllers
            If My.Settings.EnableLC Then
                ' Each device branch removes TabGPS again when GPS is off. Removing a page that is
                ' no longer in the collection does nothing, so the repeat causes no error.
                If Not My.Settings.EnableGPS Then
                    TabComponents.TabPages.Remove(TabGPS)
                End If
                ' SelectedIndex counts the pages that are still present at this point, before the
                ' removals that follow. When more than one device setting is on, a later branch
                ' removes tabs an earlier one kept. For example, with LC and EMH both on, the LC
                ' branch removes TabEMH and the EMH branch then removes TabLC.
                TabComponents.SelectedIndex = 1
                TabComponents.TabPages.Remove(TabEMH)
                TabComponents.TabPages.Remove(TabPage5)
                TabComponents.TabPages.Remove(TabPage7)
                TabComponents.TabPages.Remove(TabMidcom)
                EnableLCInterface()
            End If

            '----------------------------------------
            'start the Midcom Counter
            If My.Settings.EnableMidcom Then
                If Not My.Settings.EnableGPS Then
                    TabComponents.TabPages.Remove(TabGPS)
                End If

                ' Any MidcomInterface value other than "eCount" takes the Midcom path. Only the
                ' exact text "eCount" keeps TabPage5 and starts the eCount interface.
                If My.Settings.MidcomInterface <> "eCount" Then
                    TabComponents.SelectedIndex = 2
                    TabComponents.TabPages.Remove(TabEMH)
                    TabComponents.TabPages.Remove(TabLC)
                    TabComponents.TabPages.Remove(TabPage7)
                    TabComponents.TabPages.Remove(TabPage5)
                    EnableMidcomInterface()
                Else
                    TabComponents.SelectedIndex = 4
                    TabComponents.TabPages.Remove(TabEMH)
                    TabComponents.TabPages.Remove(TabLC)
                    TabComponents.TabPages.Remove(TabPage7)
                    TabComponents.TabPages.Remove(TabMidcom)
                    EnableECountInterface()
                End If

            End If

            '-------------------------------
            'V81 uses PercentFull Hidden Tab..
            If Not My.Settings.agvv81 Then
                ' UpdatePercentFull stays in TabControl2 only when agvv81 is set.
                TabControl2.TabPages.Remove(UpdatePercentFull)
            End If

            '----------------------------------------
            'start the EMH Counter
            If My.Settings.EnableEMH Then
                If Not My.Settings.EnableGPS Then
                    TabComponents.TabPages.Remove(TabGPS)
                End If
                TabComponents.SelectedIndex = 3
                TabComponents.TabPages.Remove(TabLC)
                TabComponents.TabPages.Remove(TabMidcom)
                TabComponents.TabPages.Remove(TabPage5)
                TabComponents.TabPages.Remove(TabPage7)
                EnableEMHInterface()

            End If
            'need to enable nucomm timer
            If My.Settings.EnableNucomm And System.IO.Directory.Exists(My.Settings.NucommFolder) Then

                NucommTimer.Start()
            End If


            '----------------------------------------
            'start Neptune scanning
            If My.Settings.EnableNeptune Then
                If Not My.Settings.EnableGPS Then
                    TabComponents.TabPages.Remove(TabGPS)
                End If

                Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
                TabComponents.SelectedTab = TabPage7
                TabComponents.TabPages.Remove(TabEMH)
                TabComponents.TabPages.Remove(TabLC)
                TabComponents.TabPages.Remove(TabMidcom)
                TabComponents.TabPages.Remove(TabPage5)
                EnableNeptune()

            End If

            ' With none of the five device settings on, every device tab is removed. TabGPS was
            ' already removed earlier.
            If Not My.Settings.EnableGPS And Not My.Settings.EnableLC And Not My.Settings.EnableMidcom And Not My.Settings.EnableEMH And Not My.Settings.EnableNeptune Then
                TabComponents.TabPages.Remove(TabEMH)
                TabComponents.TabPages.Remove(TabLC)
                TabComponents.TabPages.Remove(TabMidcom)
                TabComponents.TabPages.Remove(TabPage5)
                TabComponents.TabPages.Remove(TabPage7)
            End If

            '---------------------------------------
            'check for bill thru option..

            daCI.Fill(dtCI)
            ' Bill-thru follows the row count just filled. For example, 0 rows sets
            ' EnergyEnableBillThru to False, and 3 rows sets it to True. The setting is
            ' overwritten on every load.
            Dim curInv As Integer = dtCI.Rows.Count

            If curInv = 0 Then
                My.Settings.EnergyEnableBillThru = False
            Else
                My.Settings.EnergyEnableBillThru = True
            End If
            CheckOverrideTank.Checked = My.Settings.EnergyOverrideTank

            ' Locking taxes only hides the tax controls. Their values are left as they are.
            If My.Settings.lockTaxes = True Then
                CheckNoTax.Visible = False
                LabelTaxCode.Visible = False
                ComboTaxCode.Visible = False
            End If

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally

            ' This runs even when setup above throws, so GPS start and a ticket reset always
            ' happen after load.
            GPS_Start()
            ResetTicket(False)
        End Try


    End Sub


    Private Sub RemoteInvoicing_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        Try
            ' Focus goes to the account combo before any inspection forms open. Those forms are
            ' shown modeless, so this form stays usable.
            ComboAccount.Focus()
            If My.Settings.HideAccountInfo Then
                TabControl1.TabPages.Remove(TabPage2)
            End If


            ' The two inspection settings are independent. When both are on, both forms open as
            ' MDI children of this form's parent.
            If My.Settings.EnergyLoadVIR Then
                Dim mdi As New VehicleInspection
                With mdi
                    .AlwaysUpperCase = ForceUpperCase
                    .SetSecurityLevel = SecurityLevel
                    .MdiParent = Me.MdiParent
                    .Caller = "main"
                    .Show()

                End With
            End If

            If My.Settings.EnergyLoadEVIR Then
                Dim mdi As New VehicleInspectionExpanded
                With mdi
                    .MdiParent = Me.MdiParent
                    .Caller = "main"
                    .Show()

                End With
            End If
            ' No bill-to entry is selected when the form first appears.
            ComboBillTo.SelectedIndex = -1
            If My.Settings.EnergyAllowBillToOnFly Then
                CheckBill2.Visible = True
            End If

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' This is set in Finally, so the price handlers become active even if the code above
            ' fails.
            bIsLoaded = True
        End Try

    End Sub

    Private Sub TabControl_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Clicking TabPage6 opens CustomerInfo as a dialog. It opens on its second tab when an
        ' account with a nonzero value is selected, and on its first tab otherwise. A CustomerInfo
        ' is created on every tab change and disposed at the end, whether or not it was shown.
        Dim acct As String = ComboAccount.SelectedValue

        Dim ci As New CustomerInfo
        If TabControl1.SelectedTab Is TabPage6 Then
            If acct <> 0 Then
                ci.acct = acct
                ci.TabControl1.SelectTab(1)
                ci.ShowDialog()
            Else
                ci.TabControl1.SelectTab(0)
                ci.ShowDialog()
            End If
        End If
        ci.Dispose()

    End Sub

    Private Sub TextLCMax1_Click(sender As System.Object, e As System.EventArgs) Handles TextLCMax1.Click
        ' Selecting all the text means typing replaces the current maximum instead of adding to
        ' it.
        TextLCMax1.SelectAll()
    End Sub

    Private Sub TextLCMax1_GotFocus(sender As System.Object, e As System.EventArgs) Handles TextLCMax1.GotFocus
        TextLCMax1.SelectAll()
    End Sub

    Private Sub TextLCMax2_Click(sender As System.Object, e As System.EventArgs) Handles TextLCMax2.Click
        TextLCMax2.SelectAll()
    End Sub

    Private Sub TextLCMax2_GotFocus(sender As System.Object, e As System.EventArgs) Handles TextLCMax2.GotFocus
        TextLCMax2.SelectAll()
    End Sub

    Private Sub TextPercentFull_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextPercentFull.TextChanged
        ' Typing in percent full also turns on bIsLoaded, so the price handlers can run even
        ' before Shown has fired.
        bIsLoaded = True
    End Sub

    ''' <summary>
    ''' Recalculates the line amount as the quantity changes, unless the form is in _roaMode or the
    ''' quantity is empty. Without price levels, both the quantity and the selected price must be
    ''' numeric. With price levels, the price comes from the combo. If the combo text has no dash,
    ''' the typed text is used when nothing is selected, and the selected value otherwise. If the
    ''' text has a dash, the text before the first space is used.
    ''' </summary>
    Private Sub TextQTY_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextQTY.TextChanged
        If Not _roaMode Then
            If TextQTY.Text <> Nothing Then
                If hasPriceLevels = False Then
                    If IsNumeric(TextQTY.Text) And IsNumeric(ComboUPR.SelectedValue) Then
                        CalcItemAMT(TextQTY.Text, ComboUPR.SelectedValue)
                    End If
                Else

                    If Not ComboUPR.Text.Contains("-") Then
                        If ComboUPR.SelectedValue = Nothing And ComboUPR.Text <> Nothing Then
                            CalcItemAMT(TextQTY.Text, ComboUPR.Text)
                        Else
                            CalcItemAMT(TextQTY.Text, ComboUPR.SelectedValue)
                        End If
                    Else
                        ' For example, "2.15000 - Retail Price" gives "2.15000". Text with a dash
                        ' but no space is not recalculated, and errors from CalcItemAMT in this
                        ' case are ignored.
                        Dim Index As Integer = ComboUPR.Text.IndexOf(" ")
                        If Index <> -1 Then
                            Dim tmp As String = ComboUPR.Text.Substring(0, Index)
                            Try

                                CalcItemAMT(TextQTY.Text, tmp)
                            Catch ex As Exception

                            End Try
                        End If
                    End If

                End If
            End If
        End If
    End Sub

    Private Sub ComboUPR_DropDown(sender As System.Object, e As System.EventArgs) Handles ComboUPR.DropDown
        ' The drop-down list is widened to 250 pixels, whatever the combo's own width is.
        ComboUPR.DropDownWidth = 250
    End Sub

    ''' <summary>
    ''' Compares the selected price (roa) with the price parsed from the combo text. When they
    ''' differ, a new row carrying the typed price is added to pl and selected. For example, with
    ''' 2.15 selected and "2.05" typed, 2.05 is added and selected. A missing selection or
    ''' non-numeric text counts as 0.
    ''' </summary>
    Private Sub ComboUPR_LostFocus(sender As System.Object, e As System.EventArgs) Handles ComboUPR.LostFocus
        If bIsLoaded Then
            Dim roa As Double = ComboUPR.SelectedValue
            Dim UPR As Double

            If ComboUPR.Text.Contains("-") And Not IsNumeric(ComboUPR.Text) Then
                ' IndexOf("-", 1) - 1 also drops the space before the dash, and a leading minus stays
                ' with the price. For example, "2.15000 - Retail Price" gives "2.15000".
                Dim str As String = ComboUPR.Text.Substring(0, Math.Max(ComboUPR.Text.IndexOf("-", 1) - 1, 0))

                If Not IsNothing(str) Then
                    str = ComboUPR.Text.Substring(0, Math.Max(ComboUPR.Text.IndexOf("-", 1) - 1, 0))
                End If
                If IsNumeric(str) Then UPR = str
            Else
                If IsNumeric(ComboUPR.Text) Then
                    UPR = ComboUPR.Text
                End If
            End If

            If roa <> UPR Then
                Dim dr As DataRow
                dr = pl.NewRow
                ' The columns written depend on AllowPriceLevelChanges, so pl must have the pi_*
                ' columns in that mode and the UPR and desc columns otherwise. An error while
                ' adding the row is ignored, and the value is still selected.
                If My.Settings.AllowPriceLevelChanges Then
                    dr("pi_upr") = UPR
                    dr("pi_pricetype") = ""
                    dr("pi_loc") = TextLocation.Text
                    dr("pi_display") = ComboUPR.Text
                    dr("pi_item") = ""
                Else
                    dr("UPR") = UPR
                    dr("desc") = ComboUPR.Text
                End If
                Try
                    pl.Rows.Add(dr)
                Catch ex As Exception

                End Try
                ComboUPR.SelectedValue = UPR
            End If
        End If
    End Sub

    Private Sub ComboUPR_TextChanged(sender As System.Object, e As System.EventArgs) Handles ComboUPR.TextChanged

        ' Runs only after the form has loaded and outside _roaMode. Once _ItemAdd is True, later
        ' text changes are ignored here.
        If bIsLoaded = True And _roaMode = False And _ItemAdd = False Then
            Try
                If My.Settings.AllowPriceLevelChanges = True And Not _isTransfer Then
                    ' A single character, such as "5", skips the price level search and
                    ' recalculates only if it is numeric.
                    If ComboUPR.Text.Length > 1 Then


                        If Not ComboUPR.Text.Contains("-") Then

                            ' With no dash, the selected value is used when an item is selected.
                            ' Otherwise the typed number is used.
                            Dim sindex As Integer = ComboUPR.SelectedIndex

                            If ComboUPR.SelectedIndex <> -1 Then

                                CalcItemAMT(TextQTY.Text, ComboUPR.SelectedValue)
                            Else

                                CalcItemAMT(TextQTY.Text, ComboUPR.Text)
                            End If
                        Else
                            ' With a dash, the handler looks for a pl row whose pi_upr text equals
                            ' the selected value's text. A match means a listed price level was
                            ' chosen: it clears PriceLevelOverride and exits, which skips the
                            ' import block below. With no match, PriceLevelOverride is set and the
                            ' price before the dash is used.
                            For Each row As DataRow In pl.Rows
                                Dim pl_upr As String = row.Item("pi_upr")
                                If ComboUPR.SelectedValue IsNot Nothing AndAlso pl_upr = ComboUPR.SelectedValue.ToString Then
                                    If TextQTY.Text <> Nothing Then
                                        CalcItemAMT(TextQTY.Text, ComboUPR.SelectedValue)
                                    End If

                                    PriceLevelOverride = False
                                    Exit Sub
                                End If
                            Next
                            PriceLevelOverride = True
                            If ComboUPR.SelectedIndex <> -1 And TextQTY.Text <> "" And TextQTY.Text <> Nothing Then
                                If Not ComboUPR.Text.Contains("-") Then
                                    If IsNumeric(ComboUPR.Text) Then



                                        CalcItemAMT(TextQTY.Text, CType(ComboUPR.Text, Double))
                                    End If
                                Else
                                    ' IndexOf minus 1 drops the space before the dash, so "2.05 -
                                    ' Custom" gives "2.05".
                                    Dim IDX As Integer = ComboUPR.Text.IndexOf("-") - 1
                                    Dim txt As String = ComboUPR.Text.Substring(0, IDX)
                                    CalcItemAMT(TextQTY.Text, txt)
                                End If
                            End If
                        End If
                    Else
                        If IsNumeric(ComboUPR.Text) Then
                            CalcItemAMT(TextQTY.Text, ComboUPR.Text)
                        End If
                    End If
                Else
                    If IsNumeric(ComboUPR.Text) Then
                        CalcItemAMT(TextQTY.Text, ComboUPR.Text)
                    End If
                End If

            Catch ex As Exception
                ' The error is shown unless its text contains both "Conversion" and "Cast".
                If Not ex.ToString.Contains("Conversion") Or Not ex.ToString.Contains("Cast") Then Helpers.ShowEx(ex, False, Nothing)
            End Try

            ' While importing with a nonzero _callUPR and no price level changes, DT2 is rebuilt
            ' with a single "Retail Price" row, and the combo is bound to it. For example, a
            ' _callUPR of 2.15 displays "2.15000 - Retail Price". With price level changes on, the
            ' imported price is only selected, and a failure to select it is ignored.
            If _callUPR <> 0 And _callImporting = True Then
                If My.Settings.AllowPriceLevelChanges = False Then
                    Me.DS1.Tables("DT2").Clear()
                    Dim dr As DataRow
                    dr = Me.DS1.Tables("DT2").NewRow
                    dr.Item("upr") = _callUPR
                    dr.Item("desc") = String.Format("{0} - {1}", FormatNumber(_callUPR, 5), "Retail Price")
                    dr.Item("pi_priceType") = ""
                    Me.DS1.Tables("DT2").Rows.Add(dr)
                    ComboUPR.DataSource = DS1.Tables("DT2")
                    ComboUPR.DisplayMember = "desc"
                    ComboUPR.ValueMember = "upr"
                    ComboUPR.SelectedValue = _callUPR
                    ' Setting _ItemAdd stops this handler from recalculating again after an
                    ' automatic item set.
                    If _itemAutoSet And _callUPR <> 0 Then
                        _ItemAdd = True
                    End If
                Else
                    Try
                        ComboUPR.SelectedValue = _callUPR

                    Catch ex As Exception

                    End Try
                End If
            End If

        End If
    End Sub

    Private Sub ComboTank_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComboTank.Validating

        ' None of these Validating handlers sets e.Cancel. They only mark the control with an
        ' error icon, so focus can still leave a field that has an error.
        If ComboTank.SelectedValue = Nothing Then
            ErrPro.SetError(ComboTank, "The selected item requires that it be deliverd to a tank.")
        Else
            ErrPro.SetError(ComboTank, Nothing)
        End If
    End Sub
    Private Sub TextAMT_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextAMT.Validating
        Try
            ' The first character is skipped, as with a leading currency sign. For example,
            ' "$12.50" checks "12.50". Empty text also sets the error.
            If TextAMT.Text.Trim.Length < 2 OrElse Not IsNumeric(TextAMT.Text.Substring(1, TextAMT.Text.Trim.Length - 1)) Then
                ErrPro.SetError(TextAMT, "Amount is required and must be a number.")
            Else
                ErrPro.SetError(TextAMT, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TextDriver_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextDriver.Validating
        If Not IsNumeric(TextDriver.Text) Then
            ErrPro.SetError(TextDriver, "Driver is required and must be numeric.")
        Else
            ' For the iSeries interface, a driver longer than three characters, such as "1234",
            ' passes only when one of the three version settings is on. Any other interface
            ' accepts any numeric driver.
            If My.Settings.InterfaceType = "iSeries" And TextDriver.Text.Length > 3 Then
                If My.Settings.AldeRiaVersion7 Or My.Settings.AgVV8 Or My.Settings.agvv81 Then
                    ErrPro.SetError(TextDriver, Nothing)
                Else
                    ErrPro.SetError(TextDriver, "Driver number cannot be more than three digits long.")
                End If
            Else
                ErrPro.SetError(TextDriver, Nothing)
            End If
        End If
    End Sub
    Private Sub TextLocation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextLocation.Validating

        If Not IsNumeric(TextLocation.Text) Then
            ErrPro.SetError(TextLocation, "Location is required and must be a number.")
        Else
            ErrPro.SetError(TextLocation, Nothing)
        End If
    End Sub
    Private Sub TextPercentFull_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextPercentFull.Validating
        If Not IsNumeric(TextPercentFull.Text) Then
            ErrPro.SetError(TextPercentFull, "Percent Full is required and must be numeric.")
        Else
            ErrPro.SetError(TextPercentFull, Nothing)
        End If
    End Sub

    Private Sub TextQTY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextQTY.Validating
        If Not IsNumeric(TextQTY.Text) Then
            ErrPro.SetError(TextQTY, "Quantity is required and must be a number.")
        Else
            ErrPro.SetError(TextQTY, Nothing)
        End If
    End Sub
    Private Sub ComboUPR_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ComboUPR.Validating
    End Sub
    ''' <summary>
    ''' The status panel is green when connected and dark red otherwise. For a satellite count n
    ''' from 1 to 8, the first n of the eight panels turn green and the rest turn silver. For
    ''' example, 5 lights Panel1 to Panel5. A count of 0 leaves all eight silver, and a count over 8
    ''' lights all eight.
    ''' </summary>
    Private Sub ColorGPSPanels(ByVal connected As Boolean, ByVal satellites As Integer)
        Select Case connected
            Case True
                PanelStatus.BackColor = Color.GreenYellow
            Case False
                PanelStatus.BackColor = Color.Firebrick
        End Select
        Select Case satellites
            Case 0
                Panel1.BackColor = Color.Silver
                Panel2.BackColor = Color.Silver
                Panel3.BackColor = Color.Silver
                Panel4.BackColor = Color.Silver
                Panel5.BackColor = Color.Silver
                Panel6.BackColor = Color.Silver
                Panel7.BackColor = Color.Silver
                Panel8.BackColor = Color.Silver
            Case 1
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.Silver
                Panel3.BackColor = Color.Silver
                Panel4.BackColor = Color.Silver
                Panel5.BackColor = Color.Silver
                Panel6.BackColor = Color.Silver
                Panel7.BackColor = Color.Silver
                Panel8.BackColor = Color.Silver

            Case 2
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.Silver
                Panel4.BackColor = Color.Silver
                Panel5.BackColor = Color.Silver
                Panel6.BackColor = Color.Silver
                Panel7.BackColor = Color.Silver
                Panel8.BackColor = Color.Silver
            Case 3
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.GreenYellow
                Panel4.BackColor = Color.Silver
                Panel5.BackColor = Color.Silver
                Panel6.BackColor = Color.Silver
                Panel7.BackColor = Color.Silver
                Panel8.BackColor = Color.Silver
            Case 4
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.GreenYellow
                Panel4.BackColor = Color.GreenYellow
                Panel5.BackColor = Color.Silver
                Panel6.BackColor = Color.Silver
                Panel7.BackColor = Color.Silver
                Panel8.BackColor = Color.Silver
            Case 5
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.GreenYellow
                Panel4.BackColor = Color.GreenYellow
                Panel5.BackColor = Color.GreenYellow
                Panel6.BackColor = Color.Silver
                Panel7.BackColor = Color.Silver
                Panel8.BackColor = Color.Silver
            Case 6
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.GreenYellow
                Panel4.BackColor = Color.GreenYellow
                Panel5.BackColor = Color.GreenYellow
                Panel6.BackColor = Color.GreenYellow
                Panel7.BackColor = Color.Silver
                Panel8.BackColor = Color.Silver
            Case 7
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.GreenYellow
                Panel4.BackColor = Color.GreenYellow
                Panel5.BackColor = Color.GreenYellow
                Panel6.BackColor = Color.GreenYellow
                Panel7.BackColor = Color.GreenYellow
                Panel8.BackColor = Color.Silver
            Case 8
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.GreenYellow
                Panel4.BackColor = Color.GreenYellow
                Panel5.BackColor = Color.GreenYellow
                Panel6.BackColor = Color.GreenYellow
                Panel7.BackColor = Color.GreenYellow
                Panel8.BackColor = Color.GreenYellow
            Case Else
                Panel1.BackColor = Color.GreenYellow
                Panel2.BackColor = Color.GreenYellow
                Panel3.BackColor = Color.GreenYellow
                Panel4.BackColor = Color.GreenYellow
                Panel5.BackColor = Color.GreenYellow
                Panel6.BackColor = Color.GreenYellow
                Panel7.BackColor = Color.GreenYellow
                Panel8.BackColor = Color.GreenYellow

        End Select
    End Sub
    ''' <summary>
    ''' Only enables the GPS controls. Both Start and Stop are enabled here, and GPS_End later turns
    ''' Stop off. Any error is shown and not rethrown.
    ''' </summary>
    Private Sub EnableGPS()
        Try
            TextLat.Enabled = True
            TextLong.Enabled = True
            ButtonStart.Enabled = True
            ButtonStop.Enabled = True
            PanelStatus.Enabled = True
            Panel1.Enabled = True
            Panel2.Enabled = True
            Panel3.Enabled = True
            Panel4.Enabled = True
            Panel5.Enabled = True
            Panel6.Enabled = True
            Panel7.Enabled = True
            Panel8.Enabled = True
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub


    Private Sub GPS_End()

        ' The window title is reset even when GPS is disabled.
        Me.Text = "Delivery & Invoicing"
        If My.Settings.EnableGPS Then
            Try
                ' The timer is stopped before GPS is closed. If either step fails, the error is
                ' shown, and the panels are still reset below.
                GPSTimer.Stop()
                GPS.Close()
                ButtonStart.Enabled = True
                ButtonStop.Enabled = False
                TextLat.Text() = Nothing
                TextLong.Text() = Nothing

            Catch ex As Exception
                Helpers.ShowEx(ex, False, Nothing)
            Finally
                ' The Finally block resets the panels to the same state as ColorGPSPanels(False,
                ' 0) and clears gpsOpen, even when closing failed.
                PanelStatus.BackColor = Color.Firebrick
                Panel1.BackColor = Color.Silver
                Panel2.BackColor = Color.Silver
                Panel3.BackColor = Color.Silver
                Panel4.BackColor = Color.Silver
                Panel5.BackColor = Color.Silver
                Panel6.BackColor = Color.Silver
                Panel7.BackColor = Color.Silver
                Panel8.BackColor = Color.Silver
                gpsOpen = False
            End Try
        End If
    End Sub
End Class
