' Handles events for the remote invoicing form. It ties the grids, date picker, text boxes and
' combo boxes to recalculation and validation, polls attached devices on timers, and sets up or
' tears down the form on load, show and close. Load reads settings to fill lookup tables, hide
' tabs and start device interfaces, and always ends with ResetTicket. Shown opens optional
' inspection forms and finally sets bIsLoaded; until then the quantity and price handlers do
' nothing and the date handler does not flag a change. The GPS tick writes TextLat and TextLong,
' which the Nucomm tick reads back, and closing shuts each enabled device down on its own before
' exporting settings.
#Region "Imports"
Imports System.IO

#End Region

Partial Public Class RemoteInvoicing
    Inherits Form

#Region "Invoice Grid"

    Private Sub DataGridViewInvoice_CellContentDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewInvoice.CellContentDoubleClick

    End Sub

    ''' <summary>
    ''' An empty DataError handler means the grid does not show its default error dialog; the error
    ''' is neither displayed nor rethrown.
    ''' </summary>
    Private Sub DataGridViewInvoice_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridViewInvoice.DataError

    End Sub

#End Region

#Region "Split Grid"

    ''' <summary>
    ''' Split totals are recomputed after every edited cell value so the total matches the grid.
    ''' </summary>
    Private Sub DataGridViewSplit_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewSplit.CellValueChanged
        TotalSplits()
    End Sub

    ''' <summary>
    ''' Removing rows does not raise CellValueChanged, so the totals are recomputed here as well.
    ''' </summary>
    Private Sub DataGridViewSplit_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles DataGridViewSplit.RowsRemoved
        TotalSplits()
    End Sub

#End Region

#Region "Date Picker"

    ''' <summary>
    ''' isDateChange is raised only for changes made after the form has finished showing and while
    ''' no reset is in progress. GetDueDate runs on every change, including those made during load
    ''' or ResetTicket, so the due date always follows the invoice date.
    ''' </summary>
    Private Sub DateTimeInv_ValueChanged(sender As Object, e As EventArgs) Handles DateTimeInv.ValueChanged
        Try
            If bIsLoaded And bReset = False Then
                isDateChange = True
            End If
            GetDueDate()
        Catch ex As Exception
            Helpers.ShowEx(ex,, Nothing)
        End Try
    End Sub

#End Region

#Region "Discount Grid"

    Private Sub DiscountList_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DiscountList.CellDoubleClick

        ' Double-clicking the description column (index 1) toggles the check cell in column 0 of
        ' that row; RowIndex -1 is the header row and is ignored.
        If e.ColumnIndex = 1 AndAlso e.RowIndex >= 0 Then
            If DiscountList(0, e.RowIndex).Value = True Then
                DiscountList(0, e.RowIndex).Value = False
            Else
                DiscountList(0, e.RowIndex).Value = True
            End If
        End If


    End Sub

    ''' <summary>
    ''' After each bind, every row's dl_desc is filled from its dl_item through
    ''' Helpers.ItemDescription with internal-only text.
    ''' </summary>
    Private Sub DiscountList_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DiscountList.DataBindingComplete
        Try
            For Each row As DataGridViewRow In DiscountList.Rows
                row.Cells("dl_desc").Value = Helpers.ItemDescription(row.Cells("dl_item").Value, ItemDescriptionType.InternalOnly)
            Next
        Catch ex As Exception
            Helpers.ShowEx(ex,, Nothing)

        End Try

    End Sub

    Private Sub DiscountList_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DiscountList.DataError

    End Sub

#End Region

#Region "Scale"

    Private Sub EMHTimer_Tick(sender As Object, e As EventArgs) Handles EMHTimer.Tick

        ' Each tick reads from EMH and appends any received text to TextEMHBuffer, so the buffer
        ' builds up across ticks; if any step throws, GetEMHGallons is called instead of showing
        ' the error.
        Try
            EMH.Read(15)

            ' A nonzero length counts as True, so an empty read leaves the buffer unchanged.
            If EMH.InputStreamString.Length Then
                TextEMHBuffer.Text &= EMH.InputStreamString
            End If

            Dim inputBytes As Byte() = EMH.InputStream
        Catch ex As Exception
            GetEMHGallons()
        End Try

    End Sub

#End Region

#Region "GPS"

    Private Sub GPSTimer_Tick(sender As Object, e As EventArgs) Handles GPSTimer.Tick

        ' Each tick copies the GPS state into the status panels, the latitude and longitude boxes
        ' and the iLat and iLong fields; the Nucomm tick later parses TextLat and TextLong.
        Try
            ColorGPSPanels(Me.GPS.Connected, Me.GPS.Satellites)
            TextLat.Text = Me.GPS.Latitude
            TextLong.Text = Me.GPS.Longitude

            iLat = Me.GPS.Latitude
            iLong = Me.GPS.Longitude

            ' A zero in either coordinate counts as no fix, so latitude 41.5 with longitude 0.0
            ' still shows the searching title. Otherwise both values are shown with six decimals,
            ' so 41.5 appears as 41.500000.
            If Me.GPS.Latitude = 0.0 Or Me.GPS.Longitude = 0.0 Then
                Me.Text = String.Format("Delivery & Invoicing - {0}", "GPS Connected | Searching for signal...")

            Else
                Me.Text = String.Format("Delivery & Invoicing - {0} | Lat: {1} Long: {2}", "GPS Connected", FormatNumber(Me.GPS.Latitude, 6), FormatNumber(Me.GPS.Longitude, 6))

            End If

        Catch ex As Exception
            Helpers.ShowEx(ex,, Nothing)
        End Try

    End Sub

#End Region

#Region "Liquid Controls"

    Private Sub LCTimer_Tick(sender As Object, e As EventArgs) Handles LCTimer.Tick
        Try
            ' When EnergyNewLC is off, quantities are read directly from EnergyHelpers.IntL using
            ' LCQtyType and shown with one decimal. An LCMeters value of 1 fills only TextLCQty1;
            ' any other value fills both boxes from meters 1 and 2.
            If My.Settings.EnergyNewLC = False Then
                'Go the old way without a history file
                If My.Settings.LCMeters = 1 Then
                    TextLCQty1.Text = FormatNumber(EnergyHelpers.IntL.GetQuantity(1, LCQtyType), 1)
                Else
                    TextLCQty1.Text = FormatNumber(EnergyHelpers.IntL.GetQuantity(1, LCQtyType), 1)
                    TextLCQty2.Text = FormatNumber(EnergyHelpers.IntL.GetQuantity(2, LCQtyType), 1)
                End If

            Else

                'New way with a history file
                With New LCRedo
                    ' A new LCRedo is created on every tick. Activity and NorG are set before Show
                    ' so they are in place when it runs, and Hide follows at once so it does not
                    ' stay on screen.
                    .Activity = "Get Gallons"
                    .NorG = LCQtyType
                    .Show()
                    .Hide()
                End With

            End If

        Catch ex As Exception
            Helpers.ShowEx(ex,, Nothing)
        End Try

    End Sub

#End Region

#Region "Nucomm"

    Private Sub NucommTimer_Tick(sender As Object, e As EventArgs) Handles NucommTimer.Tick
        ' The file gps_coord.txt in NucommFolder is overwritten on each tick because append is
        ' False, so it only ever holds the latest position. Load starts this timer only when
        ' EnableNucomm is on and the folder exists.
        Using sw As New StreamWriter(String.Format("{0}\{1}", My.Settings.NucommFolder, "gps_coord.txt"), False)
            Try
                Dim lat As Double
                ' In VB an empty string equals Nothing, so a blank box becomes 0.0. Text that is
                ' not a number makes CDbl throw, and that error is shown.
                If TextLat.Text = Nothing Then
                    lat = 0.0
                Else
                    lat = CDbl(TextLat.Text)
                End If

                Dim lng As Double
                If TextLong.Text = Nothing Then
                    lng = 0.0
                Else
                    lng = CDbl(TextLong.Text)
                End If

                With sw
                    ' Longitude is written before latitude, followed by the quoted time and date.
                    ' For example, TextLat 41.5 and TextLong -93.6 give -93.6, 41.5, then the time
                    ' and date in the machine's culture format.
                    .WriteLine(String.Format("{0}, {1}, ""{2}"", ""{3}""", lng, lat, DateTime.Now.ToLongTimeString(), DateTime.Now.ToShortDateString()))
                    .Close()
                End With
            Catch ex As Exception
                Helpers.ShowEx(ex,, Nothing)
            End Try
        End Using
    End Sub

#End Region

#Region "RemoteInvoicing"

    ''' <summary>
    ''' Each device is shut down inside its own Try, so a failure closing one does not stop the
    ''' others from closing or the settings export from running.
    ''' </summary>
    Private Sub RemoteInvoicing_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Try
            If My.Settings.EnableGPS Then
                GPSTimer.Stop()
                Me.GPS.Close()
            End If
        Catch
            'Don't care about error as GPS maybe disabled so connection will not exist
        End Try

        Try
            If My.Settings.EnableLC Then
                LCTimer.Stop()
                EnergyHelpers.IntL.CloseConnection()
            End If
        Catch
            'Don't care about error as LC maybe disabled so connection will not exist
        End Try

        Try
            If My.Settings.EnableMidcom Then
                EnergyHelpers.IntM.Close()
            End If
        Catch
            'Don't care about error as Midcom maybe disabled so connection will not exist
        End Try

        Try
            If My.Settings.EnableEMH Then
                EMH.Close()
            End If
        Catch
            'Don't care about error as EMH maybe disabled so connection will not exist
        End Try

        Try
            ' Settings are exported last, after the devices are closed, and failures are ignored
            ' so the form still closes.
            Helpers.ExportMySettings(False, False)
            Helpers.ExportMySettings2()
        Catch
            'Don't care about error 
        End Try
    End Sub

    ''' <summary>
    ''' Order matters here. Settings decide which tabs and fields appear, the adapters fill the
    ''' lookup tables, and the device interfaces are started. Finally calls ResetTicket even if an
    ''' earlier step threw.
    ''' </summary>
    Private Sub RemoteInvoicing_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'Insert initial settings based on ag settings - Rare case display of accounts receivable tab for a cash delivery type operation
            If Not My.Settings.UseSplits Then
                TabControl1.TabPages.Remove(TabPage3)
            End If

            'Only allow lookups if forced to use synchronized calls from ca/cr modules
            ButtonDeliveriesLookup.Visible = My.Settings.EnergySynchCalls

            DataGridViewSplit.AutoGenerateColumns = False       'SO IT CAN GET DROPPED DATA

            'FILL DATA INTO DATASET FROM DB TABLE

            DataGridViewInvoice.AutoGenerateColumns = False

            TextLocation.Text = My.Settings.LocSales
            TextDriver.Text = My.Settings.EnergyDriver
            ComboMidComMeter.SelectedIndex = 0

            If My.Settings.ShowMember Then    'TURN ON MEMBER
                Labelmember.Visible = True
                TextMember.Visible = True
            Else                                'TURN OFF MEMBER
                Labelmember.Visible = False
                TextMember.Visible = False
            End If

            If My.Settings.EnforcePORequirements Then
                LabelPO.Visible = True
                TextPORequired.Visible = True
            Else
                LabelPO.Visible = False
                TextPORequired.Visible = False
            End If

            Account_masterTableAdapter.Fill(Data.account_master)
            Account_masterBindingSource.Sort = "am_display"
            Account_masterBindingSource1.Sort = "am_display"

            Item_masterTableAdapter.Fill(Data.item_master)
            Item_masterBindingSource.Sort = "im_display"

            If My.Settings.EnergyShowOnlyLocTaxes Then
                ' With EnergyShowOnlyLocTaxes on, only tax codes for the LocSales location are
                ' loaded, which can leave the table empty.
                Tax_codesTableAdapter.Fill_LocationOnlySales(Data.tax_codes, My.Settings.LocSales)
            Else
                Tax_codesTableAdapter.Fill(Data.tax_codes)
            End If

            Tax_codesBindingSource.Sort = "tc_desc"

            ' With no tax code rows, No Tax is checked and disabled so the user cannot turn it
            ' off.
            If Data.tax_codes.Rows.Count = 0 Then
                CheckNoTax.Checked = True
                CheckNoTax.Enabled = False
            End If

            Term_codesTableAdapter.Fill(Data.term_codes)
            Term_codesBindingSource.Sort = "tc_code"
            Tran_codesTableAdapter.Fill(Data.tran_codes)
            Tran_typesTableAdapter.Fill(Data.tran_types)
            Pay_typesTableAdapter.Fill(Data.pay_types)
            PaytypesBindingSource.Sort = "pt_type"

            Discount_codesTableAdapter.Fill(Data.discount_codes)
            Discount_codesBindingSource.Sort = "dc_discount"
            Discount_linesTableAdapter.Fill(Data.discount_lines)
            Discount_linesBindingSource.Sort = "dl_item"

            ' The discount grid is shown only when at least one discount line was loaded.
            DiscountList.Visible = If(Data.discount_lines.Rows.Count = 0, False, True)
            ' Deposits are allowed only when DepositItem is set and InterfaceType is not "Agris
            ' 9"; And evaluates both conditions.
            CheckDeposit.Enabled = If(Not My.Settings.DepositItem = Nothing And Not My.Settings.InterfaceType = "Agris 9", True, False)

            If My.Settings.EnableGPS Then
                EnableGPS()
            Else
                'No GPS so remove 
                TabComponents.TabPages.Remove(TabGPS)
            End If

            ' Each device block removes the tab pages of the other devices and starts its own
            ' interface. If several device settings are on, every matching block runs in order, so
            ' pages removed earlier stay removed and the last block sets the selection.
            If My.Settings.EnableLC Then
                'Enable Liquid Controls Interface

                If My.Settings.EnableGPS = False Then
                    'No GPS so remove 
                    TabComponents.TabPages.Remove(TabGPS)
                End If

                ' SelectedIndex is set before the removals, so it picks a page by its position at
                ' that moment rather than after the pages are removed.
                TabComponents.SelectedIndex = 1
                TabComponents.TabPages.Remove(TabEMH)
                TabComponents.TabPages.Remove(TabPage5)
                TabComponents.TabPages.Remove(TabPage7)
                TabComponents.TabPages.Remove(TabMidcom)
                EnableLCInterface()
            End If

            If My.Settings.EnableMidcom Then
                'Enable Midcom RFID Interface

                If My.Settings.EnableGPS = False Then
                    'No GPS so remove 
                    TabComponents.TabPages.Remove(TabGPS)
                End If

                ' With MidcomInterface set to "eCount", TabMidcom is removed, TabPage5 is kept and
                ' the eCount interface starts. Any other value keeps TabMidcom, removes TabPage5
                ' and starts the Midcom interface.
                If My.Settings.MidcomInterface = "eCount" Then
                    TabComponents.SelectedIndex = 4

                    TabComponents.TabPages.Remove(TabEMH)
                    TabComponents.TabPages.Remove(TabLC)
                    TabComponents.TabPages.Remove(TabPage7)
                    TabComponents.TabPages.Remove(TabMidcom)
                    EnableECountInterface()

                Else
                    TabComponents.SelectedIndex = 2
                    TabComponents.TabPages.Remove(TabEMH)
                    TabComponents.TabPages.Remove(TabLC)
                    TabComponents.TabPages.Remove(TabPage7)
                    TabComponents.TabPages.Remove(TabPage5)

                    EnableMidcomInterface()
                End If

            End If

            If My.Settings.EnableEMH Then
                'Enable EMH Interface

                If My.Settings.EnableGPS = False Then
                    'No GPS so remove 
                    TabComponents.TabPages.Remove(TabGPS)
                End If

                TabComponents.SelectedIndex = 3
                TabComponents.TabPages.Remove(TabLC)
                TabComponents.TabPages.Remove(TabMidcom)
                TabComponents.TabPages.Remove(TabPage5)
                TabComponents.TabPages.Remove(TabPage7)

                EnableEMHInterface()
            End If

            ' Nucomm has no tab. Only its timer starts, and only if the folder exists, because
            ' each tick writes a file there.
            If My.Settings.EnableNucomm And Directory.Exists(My.Settings.NucommFolder) Then
                'Enable Nucomm Interface
                NucommTimer.Start()
            End If

            If My.Settings.EnableNeptune Then
                If My.Settings.EnableGPS = False Then
                    'No GPS so remove 
                    TabComponents.TabPages.Remove(TabGPS)
                End If

                'Neptune's gunna be wacky without the next line?
                Control.CheckForIllegalCrossThreadCalls = False
                ' Here the selection is made by page rather than by index, so earlier removals
                ' cannot shift it.
                TabComponents.SelectedTab = TabPage7
                TabComponents.TabPages.Remove(TabEMH)
                TabComponents.TabPages.Remove(TabLC)
                TabComponents.TabPages.Remove(TabMidcom)
                TabComponents.TabPages.Remove(TabPage5)

                EnableNeptune()
            End If

            ' With no device setting on, these removals, together with the GPS page removed above,
            ' leave none of the pages named in this method.
            If Not My.Settings.EnableGPS And Not My.Settings.EnableLC And Not My.Settings.EnableMidcom And Not My.Settings.EnableEMH And Not My.Settings.EnableNeptune Then
                TabComponents.TabPages.Remove(TabEMH)
                TabComponents.TabPages.Remove(TabLC)
                TabComponents.TabPages.Remove(TabMidcom)
                TabComponents.TabPages.Remove(TabPage5)
                TabComponents.TabPages.Remove(TabPage7)
            End If

            'Get the current bill thru code
            daCI.Fill(dtCI)
            ' EnergyEnableBillThru is rewritten on every load from the row count: zero rows turns
            ' it off, and one or more turns it on.
            Dim iRowCount As Integer
            iRowCount = dtCI.Rows.Count
            If iRowCount = 0 Then
                My.Settings.EnergyEnableBillThru = False
            Else
                My.Settings.EnergyEnableBillThru = True
            End If

            CheckOverrideTank.Checked = My.Settings.EnergyOverrideTank

        Catch ex As Exception
            Helpers.ShowEx(ex,, Nothing)
        Finally
            ' Always reset ticket after form has been setup to a blank state
            ResetTicket()
        End Try

    End Sub

    Private Sub RemoteInvoicing_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    End Sub

    Private Sub RemoteInvoicing_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' We use .Shown instead of .Load event because we want the form opened and visible first before doing 
        ' the load stuff. This makes the form look like it opens faster. 

        Try
            'Setup Focus on Account name field
            ComboAccount.Focus()

            If My.Settings.HideAccountInfo Then
                ' TabPage2 is removed only after the form is visible when HideAccountInfo is on.
                TabControl1.TabPages.Remove(TabPage2)
            End If

            If My.Settings.EnergyLoadVIR Then
                ' Both inspection forms are opened modelessly in the same MDI parent, so the
                ' invoice form stays usable while they are open.
                Dim VIR As New VehicleInspection With {
                   .AlwaysUpperCase = ForceUpperCase,
                   .SetSecurityLevel = SecurityLevel,
                   .MdiParent = MdiParent
                }
                VIR.Show()
            End If

            If My.Settings.EnergyLoadEVIR Then
                Dim EVIR As New VehicleInspectionExpanded With {
                   .MdiParent = MdiParent
                }
                EVIR.Show()
            End If

            ' The bill-to combo is cleared so no bill-to account is preselected.
            ComboBillTo.SelectedIndex = -1

            If My.Settings.EnergyAllowBillToOnFly Then
                CheckBill2.Visible = True
            End If

        Catch ex As Exception
            Helpers.ShowEx(ex,, Nothing)

        Finally
            ' bIsLoaded is set in Finally, so the quantity, price and date handlers become active
            ' even if a step above failed.
            bIsLoaded = True
        End Try
    End Sub

#End Region

#Region "TabControl"

    Private Sub TabControl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' A CustomerInfo is created on every tab change but shown only when TabPage6 is selected;
        ' it is disposed in every case.
        Dim acctnum As String = CStr(ComboAccount.SelectedValue)
        Dim CustInfo As New CustomerInfo()

        If TabControl1.SelectedTab Is TabPage6 Then

            ' The string account value is converted for a numeric comparison. A nonzero account
            ' opens the dialog for that account on its second tab; otherwise the dialog opens on
            ' its first tab with no account set.
            If Not acctnum = 0 Then
                CustInfo.acct = acctnum
                CustInfo.TabControl1.SelectTab(1)
                CustInfo.ShowDialog()
            Else
                CustInfo.TabControl1.SelectTab(0)
                CustInfo.ShowDialog()
            End If
        End If
        CustInfo.Dispose()
    End Sub

#End Region

#Region "Textbox"

    ''' <summary>
    ''' Clicking or focusing a max box selects all of its text so a new limit can be typed over the
    ''' old one.
    ''' </summary>
    Private Sub TextLCMax1_Click(sender As Object, e As EventArgs) Handles TextLCMax1.Click
        TextLCMax1.SelectAll()
    End Sub

    Private Sub TextLCMax1_GotFocus(sender As Object, e As EventArgs) Handles TextLCMax1.GotFocus
        TextLCMax1.SelectAll()
    End Sub

    Private Sub TextLCMax2_Click(sender As Object, e As EventArgs) Handles TextLCMax2.Click
        TextLCMax2.SelectAll()
    End Sub

    Private Sub TextLCMax2_GotFocus(sender As Object, e As EventArgs) Handles TextLCMax2.GotFocus
        TextLCMax2.SelectAll()
    End Sub

    Private Sub TextPercentFull_TextChanged(sender As Object, e As EventArgs) Handles TextPercentFull.TextChanged
        ' Any text change in TextPercentFull also sets bIsLoaded, which turns on the quantity and
        ' price handlers from that point, even before Shown finishes.
        bIsLoaded = True
    End Sub

    ''' <summary>
    ''' Recomputes the line amount when the quantity changes, using the same price rules as
    ''' ComboUPR_TextChanged; keep the two handlers in step.
    ''' </summary>
    Private Sub TextQTY_TextChanged(sender As Object, e As EventArgs) Handles TextQTY.TextChanged

        Dim i As Integer

        If bIsLoaded Then
            ' This object is not ready until everything is loaded
            If My.Settings.AllowPriceLevelChanges Then
                ' DISCOUNTS
                If ComboUPR.Text.Length > 1 Then
                    ' A price text longer than one character with no dash is passed straight to
                    ' CalcItemAMT as the unit price.
                    If Not ComboUPR.Text.Contains("-") Then
                        i = ComboUPR.SelectedIndex
                        CalcItemAMT(TextQTY.Text, ComboUPR.Text)
                    Else
                        ' A text with a dash is checked against the price levels in pl. If a row's
                        ' pi_upr matches the selected value, that value becomes the price,
                        ' PriceLevelOverride is cleared, and the handler returns.
                        For Each row As DataRow In pl.Rows
                            Dim upr As String = row("pi_upr")
                            If ComboUPR.SelectedValue IsNot Nothing AndAlso upr = ComboUPR.SelectedValue.ToString Then
                                If TextQTY.Text <> Nothing Then
                                    CalcItemAMT(TextQTY.Text, ComboUPR.SelectedValue)
                                End If
                                PriceLevelOverride = False
                                Exit Sub
                            End If
                        Next
                        ' With no matching row, the price counts as overridden. When both a
                        ' selection and a quantity are present, the price is taken from the text
                        ' before the dash.
                        PriceLevelOverride = True
                        If Not ComboUPR.SelectedIndex = -1 And TextQTY.Text <> "" And TextQTY.Text <> Nothing Then
                            If Not ComboUPR.Text.Contains("-") Then
                                If IsNumeric(ComboUPR.Text) Then
                                    CalcItemAMT(TextQTY.Text, ComboUPR.Text)
                                End If
                            Else

                                ' The cut stops one character before the dash to drop the
                                ' preceding space. For example, "3.25 - L2" has its dash at index
                                ' 5, so dashLoc is 4 and newPrice is "3.25".
                                Dim dashLoc As Integer = ComboUPR.Text.IndexOf("-") - 1
                                Dim newPrice As String = ComboUPR.Text.Substring(0, dashLoc)
                                CalcItemAMT(TextQTY.Text, newPrice)
                            End If
                        End If
                    End If
                End If
            Else
                ' NO DISCOUNTS
                If IsNumeric(ComboUPR.Text) Then
                    ' Without price level changes, only a numeric price text triggers a
                    ' recalculation.
                    CalcItemAMT(TextQTY.Text, ComboUPR.Text)
                End If
            End If
        End If
    End Sub

#End Region

#Region "Combobox"

    ' COMBOUPR DESCRIPTION ---- SO IT SHOWS UP UNDER LIST
    Private Sub ComboUPR_DropDown(sender As Object, e As EventArgs) Handles ComboUPR.DropDown
        ' A 250-pixel list lets longer price-level descriptions show under the box without
        ' widening the box itself.
        ComboUPR.DropDownWidth = 250
    End Sub

    ''' <summary>
    ''' Runs the same price rules as TextQTY_TextChanged when the price text changes, so editing
    ''' either the price or the quantity recalculates the amount.
    ''' </summary>
    Private Sub ComboUPR_TextChanged(sender As Object, e As EventArgs) Handles ComboUPR.TextChanged

        Dim i As Integer

        If bIsLoaded Then
            ' This object is not ready until everything is loaded
            If My.Settings.AllowPriceLevelChanges Then
                ' DISCOUNTS
                If ComboUPR.Text.Length > 1 Then
                    If Not ComboUPR.Text.Contains("-") Then
                        i = ComboUPR.SelectedIndex
                        CalcItemAMT(TextQTY.Text, ComboUPR.Text)
                    Else
                        ' Each price level in pl is compared with the selected value as a string;
                        ' the first match sets the price and ends the handler.
                        For Each row As DataRow In pl.Rows
                            Dim upr As String = row("pi_upr")
                            ' Looks like upr can be strings due to the leading relationship. But VB doesn't want to compare them.
                            ' Have to have use stringobj.ToString() to convert from Object to string. 
                            If ComboUPR.SelectedValue IsNot Nothing AndAlso upr = ComboUPR.SelectedValue.ToString Then
                                If TextQTY.Text <> Nothing Then
                                    CalcItemAMT(TextQTY.Text, ComboUPR.SelectedValue)
                                End If
                                PriceLevelOverride = False
                                Exit Sub
                            End If
                        Next

                        ' Reaching this point means the selected value matched no price level, so
                        ' PriceLevelOverride records a typed price.
                        PriceLevelOverride = True
                        If Not ComboUPR.SelectedIndex = -1 And TextQTY.Text <> "" And TextQTY.Text <> Nothing Then
                            If Not ComboUPR.Text.Contains("-") Then
                                If IsNumeric(ComboUPR.Text) Then
                                    CalcItemAMT(TextQTY.Text, ComboUPR.Text)
                                End If
                            Else
                                ' The same cut as in the quantity handler is used: "3.25 - L2"
                                ' yields "3.25".
                                Dim dashLoc As Integer = ComboUPR.Text.IndexOf("-") - 1
                                Dim newPrice As String = ComboUPR.Text.Substring(0, dashLoc)
                                CalcItemAMT(TextQTY.Text, newPrice)
                            End If
                        End If
                    End If
                End If
            Else
                If IsNumeric(ComboUPR.Text) Then
                    CalcItemAMT(TextQTY.Text, ComboUPR.Text)
                End If
            End If
        End If
    End Sub

#End Region

#Region "Validation"

    ''' <summary>
    ''' The Validating handlers only set or clear an ErrPro message. None of them sets e.Cancel, so
    ''' focus can still leave a field that shows an error.
    ''' </summary>
    Private Sub ComboTank_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ComboTank.Validating
        ' A tank combo with no selected value is flagged; selecting a tank clears the message.
        If ComboTank.SelectedValue = Nothing Then
            ErrPro.SetError(ComboTank, "The selected item requires that it be deliverd to a tank.")
        Else
            ErrPro.SetError(ComboTank, String.Empty)
        End If
    End Sub
    Private Sub TextAMT_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextAMT.Validating
        If Not IsNumeric(TextAMT.Text) Then
            ErrPro.SetError(TextAMT, "Amount is required and must be a number.")
        Else
            ErrPro.SetError(TextAMT, String.Empty)
        End If
    End Sub

    Private Sub TextDriver_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextDriver.Validating
        If Not IsNumeric(TextDriver.Text) Then
            ErrPro.SetError(TextDriver, "Driver is required and must be numeric.")
        Else
            ' On iSeries, a driver longer than three characters is flagged unless AldeRiaVersion7,
            ' AgVV8 or agvv81 is set. For example, "1234" with none of them on shows the error,
            ' while a numeric "123" always passes.
            If My.Settings.InterfaceType = "iSeries" And TextDriver.Text.Length > 3 Then

                If My.Settings.AldeRiaVersion7 Or My.Settings.AgVV8 Or My.Settings.agvv81 Then
                    ErrPro.SetError(TextDriver, String.Empty)
                Else
                    ErrPro.SetError(TextDriver, "Driver number cannot be more than three digits long.")
                End If

            Else
                ErrPro.SetError(TextDriver, String.Empty)
            End If
        End If
    End Sub

    Private Sub TextLocation_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        If Not IsNumeric(TextLocation.Text) Then
            ErrPro.SetError(TextLocation, "Location is required and must be a number.")
        Else
            ErrPro.SetError(TextLocation, String.Empty)
        End If
    End Sub

    Private Sub TextPercentFull_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextPercentFull.Validating
        If Not IsNumeric(TextPercentFull.Text) Then
            ErrPro.SetError(TextPercentFull, "Percent Full is required and must be numeric.")
        Else
            ErrPro.SetError(TextPercentFull, String.Empty)
        End If
    End Sub

    Private Sub TextQTY_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextQTY.Validating
        ' Quantity must be numeric. TextQTY_TextChanged still passes the raw text to CalcItemAMT
        ' before this check runs.
        If Not IsNumeric(TextQTY.Text) Then
            ErrPro.SetError(TextQTY, "Quantity is required and must be a number.")
        Else
            ErrPro.SetError(TextQTY, String.Empty)
        End If
    End Sub

    Private Sub ComboUPR_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        ' Not used
    End Sub

#End Region

End Class
