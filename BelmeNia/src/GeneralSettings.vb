''' <summary>
''' Shows the application's saved settings in a dialog, lets the user edit them, and writes them
''' back to My.Settings. LoadSettings fills the controls when the form opens. Apply and OK then run
''' SaveSettings, which forces every validator to run, refuses to save while any ErrPro error
''' remains, and converts the text fields back to settings. The three version check boxes share the
''' customer-select list and the restriction controls, and their handlers set one another, so one
''' click can run several handlers in a row. Almost every edit handler only turns ButtonApply on,
''' and that button is the form's sign of unsaved changes. OK also writes an XML copy of all
''' settings after a successful save.
''' </summary>
Public Class GeneralSettings

    Dim Err As Helpers.ErrorWriter
    Dim Settings As Helpers.Settings
    Dim ProcLog As Helpers.ProcessLog

    ''' <summary>
    ''' These write-only properties let the caller hand the shared helper objects to the form before
    ''' showing it. The form keeps them in the private fields above.
    ''' </summary>
    Public WriteOnly Property ErrorWriter() As Helpers.ErrorWriter
        Set(value As Helpers.ErrorWriter)
            Err = value
        End Set
    End Property

    Public WriteOnly Property MySettings() As Helpers.Settings
        Set(value As Helpers.Settings)
            Settings = value
        End Set
    End Property

    Public WriteOnly Property ProcessLog() As Helpers.ProcessLog
        Set(value As Helpers.ProcessLog)
            ProcLog = value
        End Set
    End Property

    Private Sub GeneralSettings_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+B shows the hidden bill-through button. Load has already enabled or disabled it by
        ' the energy flag, so showing it does not by itself make it usable.
        If e.Control Then
            Select Case e.KeyCode
                Case Keys.B : ButtonBillThru.Visible = True
            End Select
        End If
    End Sub

    Private Sub GeneralSettings_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ButtonAgronomySettings.Enabled = EnableAgronomy
        ButtonEnergySettings.Enabled = EnableEnergy

        ' The bill-through button follows the energy flag, like the energy settings button.
        ButtonBillThru.Enabled = EnableEnergy

        ' The settings must be loaded before the password button text is chosen. Both read
        ' My.Settings, but only LoadSettings fires the control handlers and then resets
        ' ButtonApply.
        LoadSettings()
        SetPasswordElements()
    End Sub

    Private Sub ButtonAgronomySettings_Click(sender As Object, e As System.EventArgs) Handles ButtonAgronomySettings.Click
        Dim f As New AgronomySettings
        f.ShowDialog()
        ' The child dialog edits its own settings. Here an OK result only marks this form as
        ' having unsaved changes.
        If f.DialogResult = Windows.Forms.DialogResult.OK Then
            ButtonApply.Enabled = True
        End If
    End Sub

    Private Sub ButtonApply_Click(sender As Object, e As System.EventArgs) Handles ButtonApply.Click
        SaveSettings()
    End Sub

    Private Sub ButtonBillThru_Click(sender As Object, e As System.EventArgs) Handles ButtonBillThru.Click
        Dim f As New SetupBillThru
        f.ShowDialog()
    End Sub

    Private Sub ButtonBrowseLogo_Click(sender As Object, e As System.EventArgs) Handles ButtonBrowseLogo.Click
        Dim f As New OpenFileDialog
        With f
            Try
                ' The filter has four entries, and any file can still be chosen through "All
                ' files". Picking a file changes TextLogoFile, and its TextChanged handler then
                ' enables Apply.
                .DefaultExt = Nothing
                .Filter = "JPG files|*.jpg|GIF files|*.gif|TIFF files|*.tif|All files|*.*"
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    TextLogoFile.Text = .FileName
                End If
            Catch ex As Exception
                ShowEx(ex, False, Nothing)
            Finally
                ' The dialog is disposed in Finally, so it is released even when ShowDialog
                ' throws.
                f.Dispose()
            End Try
        End With
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As System.EventArgs) Handles ButtonCancel.Click
        ' Setting DialogResult closes this modal form without saving. Changes already saved
        ' through Apply remain saved.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ButtonEnergySettings_Click(sender As Object, e As System.EventArgs) Handles ButtonEnergySettings.Click
        Dim f As New EnergySettings
        ' The parent's screen position is passed so the energy dialog can place itself relative to
        ' this form.
        f.parentXposition = Me.Location.X
        f.parentYposition = Me.Location.Y
        f.ShowDialog()
        If f.DialogResult = Windows.Forms.DialogResult.OK Then
            ButtonApply.Enabled = True
        End If
    End Sub

    Private Sub ButtonExport_Click(sender As Object, e As System.EventArgs) Handles ButtonExport.Click
        ExportMySettings(True, False)
    End Sub

    Private Sub ButtonImport_Click(sender As Object, e As System.EventArgs) Handles ButtonImport.Click
        ' The imported values go through LoadSettings into the controls and are then saved back
        ' through SaveSettings. The save therefore goes through the same validation, and it
        ' persists nothing if a field fails.
        ImportMySettings(True)
        LoadSettings()
        SaveSettings()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As System.EventArgs) Handles ButtonOK.Click
        ' The form closes only after a successful save, and the XML copy is written only then. A
        ' failed validation keeps the form open with the ErrPro marks visible.
        If SaveSettings() Then
            ExportCopy()
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub ButtonSetPassword_Click(sender As Object, e As System.EventArgs) Handles ButtonSetPassword.Click
        Dim f As New SetPassword
        Try
            ' The button toggles. With no password stored it opens the set-password dialog, and
            ' otherwise it clears the stored password at once. A stored empty string counts as no
            ' password.
            If My.Settings.AdminPassword = Nothing Then
                f.ShowDialog()
            Else
                My.Settings.AdminPassword = Nothing
            End If
            ' The button text is refreshed after either branch, so it shows "Clear Password" only
            ' if a password now exists.
            SetPasswordElements()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            f.Dispose()
        End Try
    End Sub

    Private Sub CheckAldeRiaVersion7_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckAldeRiaVersion7.CheckedChanged
        ' Version 7 limits the customer list to "All" and "Energy". It also unchecks and locks the
        ' V8 box, which runs that box's Else branch when it was checked.
        If CheckAldeRiaVersion7.Checked Then
            CheckEnergyOnly.Visible = True
            TextEnergyItems.Visible = True
            ComboCustomerSelect.Items.Clear()
            CheckUseContractRestrictions.Visible = True
            TextContractRestrictions.Visible = True
            Dim s() As String = {"All", "Energy"}
            ComboCustomerSelect.Items.AddRange(s)
            CheckAldeRiaV8.Checked = False
            CheckAldeRiaV8.Enabled = False
        Else
            CheckEnergyOnly.Visible = False
            CheckEnergyOnly.Checked = False
            TextEnergyItems.Visible = False
            ComboCustomerSelect.Items.Clear()
            CheckUseContractRestrictions.Visible = False
            TextContractRestrictions.Visible = False
            ' With no version box checked, the list offers "All", "Energy" and fifteen numbered
            ' selections, 17 entries in all.
            Dim s() As String = {"All", "Energy", "Select 1", "Select 2", "Select 3",
                                 "Select 4", "Select 5", "Select 6", "Select 7", "Select 8",
                                 "Select 9", "Select 10", "Select 11", "Select 12", "Select 13",
                                 "Select 14", "Select 15"}
            ComboCustomerSelect.Items.AddRange(s)
            ' Only V8 is re-enabled here. Checkv81 is left as it is.
            CheckAldeRiaV8.Enabled = True
        End If
    End Sub

    Private Sub CheckAldeRiaV8_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckAldeRiaV8.CheckedChanged
        ' V8 excludes both version 7 and v8.1, and it also turns off pay-type restrictions and
        ' hides their text box.
        If CheckAldeRiaV8.Checked Then
            CheckEnergyOnly.Visible = True
            TextEnergyItems.Visible = True
            ComboCustomerSelect.Items.Clear()
            CheckUseContractRestrictions.Visible = True
            TextContractRestrictions.Visible = True
            Dim s() As String = {"All", "Energy"}
            ComboCustomerSelect.Items.AddRange(s)
            ' These assignments run the handlers of CheckAldeRiaVersion7 and Checkv81 when their
            ' value changes. Those handlers can re-enable boxes or refill the customer list in
            ' between these lines.
            CheckAldeRiaVersion7.Checked = False
            CheckAldeRiaVersion7.Enabled = False
            Checkv81.Checked = False
            Checkv81.Enabled = False
            CheckPaytypes.Checked = False
            TextPayTypeRestrictions.Visible = False
        Else
            TextEnergyItems.Visible = False
            CheckEnergyOnly.Visible = False
            CheckEnergyOnly.Checked = False
            ComboCustomerSelect.Items.Clear()
            CheckUseContractRestrictions.Visible = False
            TextContractRestrictions.Visible = False
            Dim s() As String = {"All", "Energy", "Select 1", "Select 2", "Select 3",
                                 "Select 4", "Select 5", "Select 6", "Select 7", "Select 8",
                                 "Select 9", "Select 10", "Select 11", "Select 12", "Select 13",
                                 "Select 14", "Select 15"}
            ComboCustomerSelect.Items.AddRange(s)
            ' Unchecking V8 re-enables the other two version boxes but checks neither of them.
            CheckAldeRiaVersion7.Enabled = True
            Checkv81.Enabled = True
        End If
    End Sub

    Private Sub CheckCustomHeader_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckCustomHeader.CheckedChanged
        Try
            ' A custom header replaces the printed address block and logo. Those fields are locked
            ' while it is on, and only the header-spacing field is editable.
            TextLocationName.Enabled = Not CheckCustomHeader.Checked
            TextAddress1.Enabled = Not CheckCustomHeader.Checked
            TextAddress2.Enabled = Not CheckCustomHeader.Checked
            TextCity.Enabled = Not CheckCustomHeader.Checked
            TextState.Enabled = Not CheckCustomHeader.Checked
            TextZip.Enabled = Not CheckCustomHeader.Checked
            TextPhone.Enabled = Not CheckCustomHeader.Checked
            TextLogoFile.Enabled = Not CheckCustomHeader.Checked
            TextHeaderSpaces.Enabled = CheckCustomHeader.Checked
            ButtonApply.Enabled = True
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub CheckEnergyOnly_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckEnergyOnly.CheckedChanged
        TextEnergyItems.Enabled = CheckEnergyOnly.Checked
        ' Turning energy-only off also empties the item list, so the next save stores an empty
        ' EnergyItems.
        If Not CheckEnergyOnly.Checked Then TextEnergyItems.Text = Nothing
    End Sub

    Private Sub CheckEnableXML_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckEnableXML.CheckedChanged
        ' The XML path and sync interval can be edited only while XML is enabled. Their values are
        ' still saved when it is off.
        TextXMLPath.Enabled = CheckEnableXML.Checked
        TextXMLSynch.Enabled = CheckEnableXML.Checked
        ButtonApply.Enabled = True
    End Sub

    Private Sub CheckUpAndDown_CheckedChanged(sender As Object, e As EventArgs) Handles CheckUpAndDown.CheckedChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub CheckUseContractRestrictions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckUseContractRestrictions.CheckedChanged
        If CheckUseContractRestrictions.Checked Then
            TextContractRestrictions.Enabled = True
        Else
            TextContractRestrictions.Enabled = False
        End If
    End Sub

    Private Sub CheckUseCustomerRestrictions_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckUseCustomerRestrictions.CheckedChanged
        ' Customer restrictions and the customer-select combo exclude each other. The combo is
        ' disabled while the restriction text is in use, and the text is cleared when restrictions
        ' are turned off.
        ComboCustomerSelect.Enabled = Not CheckUseCustomerRestrictions.Checked
        TextCustomerRestrictions.Enabled = CheckUseCustomerRestrictions.Checked
        If CheckUseCustomerRestrictions.Checked = False Then
            TextCustomerRestrictions.Text = Nothing
        End If
    End Sub

    Private Sub ComboCustomerSelect_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboCustomerSelect.SelectedIndexChanged
        ButtonApply.Enabled = True
    End Sub


    Private Sub ComboItemSelect_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboItemSelect.SelectedIndexChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextAddress1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextAddress1.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextAddress2_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextAddress2.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextCity_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextCity.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextCompanyName_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextCompanyName.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextHeaderSpaces_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextHeaderSpaces.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextInvLoc_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextInvLoc.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextInvLocRange_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextInvLocRange.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextIseries_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextIseries.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextLib_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextLib.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextLocationName_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextLocationName.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextLogoFile_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextLogoFile.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextPhone_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextPhone.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextSalesLoc_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextSalesLoc.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextLocSalesTax_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextLocSalesTax.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextSecondary_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextSecondary.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextState_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextState.TextChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextZip_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextZip.TextChanged
        ButtonApply.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes every setting except dataConnectionString to settings2.xml in the current working
    ''' directory, replacing any earlier copy. Each setting becomes an empty element named after the
    ''' setting, with a Type and a Value attribute, for example CoName with Type System.String and
    ''' the company name as Value. Any failure is reported through ShowEx and is not passed back to
    ''' the caller.
    ''' </summary>
    Private Sub ExportCopy()
        Try
            Dim fName As String = "settings2.xml"
            If System.IO.File.Exists(fName) Then
                System.IO.File.Delete(fName)
            End If
            If fName <> Nothing Then
                Dim tempWriter As Xml.XmlTextWriter = New Xml.XmlTextWriter(fName, Nothing)
                With tempWriter
                    .WriteStartDocument()
                    .WriteComment("BelmeNia Settings Export")
                    ' A timestamp comment records when the copy was written.
                    .WriteComment(Date.Now())
                    .WriteStartElement("Settings")
                    For Each i As System.Configuration.SettingsProperty In My.Settings.Properties
                        If i.Name <> "dataConnectionString" Then
                            .WriteStartElement(i.Name)
                            .WriteAttributeString("Type", i.PropertyType.ToString)
                            ' Each value is converted with CStr, so numbers and booleans are
                            ' written in their VB string form.
                            .WriteAttributeString("Value", CStr(My.Settings(i.Name)))
                            .WriteEndElement()
                        End If
                    Next
                    .WriteEndElement()
                    .WriteEndDocument()
                    .Close()
                End With
            End If
        Catch ex As Exception
            ShowEx(ex, True, Nothing)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Each assignment below fires the matching TextChanged or CheckedChanged handler. That turns
    ''' Apply on and can cascade through the version boxes, which is why Apply is switched off again
    ''' at the end.
    ''' </summary>
    Private Sub LoadSettings()
        With My.Settings
            TextCompanyName.Text = .CoName
            TextLocationName.Text = .CoLocation
            TextAddress1.Text = .CoAddress1
            TextAddress2.Text = .CoAddress2
            TextCity.Text = .CoCity
            TextState.Text = .CoState
            TextZip.Text = .CoZip
            TextPhone.Text = .CoPhone
            TextLogoFile.Text = .LogoPath
            CheckEnableXML.Checked = .EnableXML
            CheckUpAndDown.Checked = .downloadOnUpload
            ' A stored interval of zero leaves the text box as the designer set it.
            If .XMLSynch <> Nothing Then TextXMLSynch.Text = CStr(.XMLSynch)
            ' An empty stored path shows the default URL. SaveSettings stores an empty path again
            ' when the default is left in place.
            If .iseriesXMLPath <> "" Then
                TextXMLPath.Text = .iseriesXMLPath.Trim
            Else
                TextXMLPath.Text = "http://server/uwebxml/UXMLREQ.PGM"
            End If
            ' Setting this box runs its handler, which rebuilds the customer-select list before
            ' CustomerSelect is shown.
            CheckAldeRiaVersion7.Checked = .AldeRiaVersion7
            TextIseries.Text = .iSeriesAddress
            TextSecondary.Text = .iSeriesSecondary
            TextLib.Text = .iSeriesLib
            ' The box is checked when a restriction string is stored. Because unchecking clears
            ' the text, TextCustomerRestrictions is filled only after this line.
            CheckUseCustomerRestrictions.Checked = (.CustomerRestrictions <> Nothing)
            CheckUseContractRestrictions.Checked = .UseContractRestrictions
            TextContractRestrictions.Text = .ContractRestrictions
            TextCustomerRestrictions.Text = .CustomerRestrictions
            ComboCustomerSelect.Text = .CustomerSelect
            ' Index 0 means all items and index 1 means a limited set. SaveSettings maps these
            ' back the same way.
            If .DownloadAllItems Then
                ComboItemSelect.SelectedIndex = 0
            Else
                ComboItemSelect.SelectedIndex = 1
            End If
            CheckCustomHeader.Checked = .InvoiceCustomHeader
            TextHeaderSpaces.Text = CStr(.InvoiceHeaderSpaces)
            TextInvLoc.Text = CStr(.LocInv)
            TextInvLocRange.Text = CStr(.LocInvRange)
            TextSalesLoc.Text = CStr(.LocSales)
            CheckTaxesByLocation.Checked = .EnergyShowOnlyLocTaxes
            TextLocSalesTax.Text = CStr(.LocSalesTax)
            CheckAutoSync.Checked = .AutoLoadSync
            CheckCheckForUpdates.Checked = .CheckForUpdates
            ' V8 and v8.1 are set after the other fields because their handlers clear and refill
            ' the customer list and the energy controls. The energy-only values and CustomerSelect
            ' are therefore assigned again after them.
            CheckAldeRiaV8.Checked = .AgVV8
            CheckEnergyOnly.Checked = .EnergyItemsOnly
            TextEnergyItems.Text = .EnergyItems
            ComboCustomerSelect.Text = .CustomerSelect
            CheckPromptForDriver.Checked = .PromptForDriver
            CheckPriceLevelsForSalesLoc.Checked = .ShowPriceLevelsForSalesLoc
            CheckRequireShiftInfo.Checked = .forceShiftData
            Checkv81.Checked = .agvv81
            CheckPaytypes.Checked = .usePayTypeRestrictions
            TextPayTypeRestrictions.Text = .PayTypeRestrictions
            TextSplitDepts.Text = .splitDeptRestrictions
            CheckSplitDepts.Checked = .useSplitDeptRestrictions
        End With
        ' This is reset last, because the handlers fired above have turned Apply on.
        ButtonApply.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns True only when every check passed and the settings were saved. Nothing is written to
    ''' My.Settings when it returns False.
    ''' </summary>
    Private Function SaveSettings() As Boolean
        SaveSettings = True

        'check for errors...
        ErrPro.Clear()
        ' Moving focus through these boxes in turn raises the validation events of each box as it
        ' is left. Each validator below then sets or clears its ErrPro mark before the marks are
        ' checked. Focusing ButtonApply last validates TextLocSalesTax.
        TextCompanyName.Focus()
        TextIseries.Focus()
        TextHeaderSpaces.Focus()
        TextInvLoc.Focus()
        TextInvLocRange.Focus()
        TextSalesLoc.Focus()
        TextLocSalesTax.Focus()
        ButtonApply.Focus()

        Dim xmlGood = True
        ' The value must be numeric and at least 10. It is then converted with CLng at 1461.
        If Not IsNumeric(TextXMLSynch.Text) OrElse CDbl(TextXMLSynch.Text) < 10 Then xmlGood = False

        ' The sync interval is checked here directly instead of through a focus-driven validator.
        If xmlGood = False Then
            MessageBox.Show("XML Synch must be a numeric value, and must be 10 or greater.", "XML Synch Timer", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ErrPro.SetError(TextXMLSynch, "XML Synch must be a numeric value, and must be 10 or greater.")
            SaveSettings = False
        End If

        With ErrPro
            ' GetError returns an empty string when a control has no error, so any non-empty
            ' message blocks the save.
            If .GetError(TextCompanyName) <> Nothing Or _
               .GetError(TextIseries) <> Nothing Or _
               .GetError(TextHeaderSpaces) <> Nothing Or _
               .GetError(TextInvLoc) <> Nothing Or _
               .GetError(TextInvLocRange) <> Nothing Or _
               .GetError(TextSalesLoc) <> Nothing Or .GetError(TextLocSalesTax) <> Nothing Or .GetError(TextXMLSynch) <> Nothing Then
                SaveSettings = False
            End If
        End With
        If SaveSettings = True Then
            With My.Settings
                .FirstRun = False
                .CoName = TextCompanyName.Text
                .CoLocation = TextLocationName.Text
                .CoAddress1 = TextAddress1.Text
                .CoAddress2 = TextAddress2.Text
                .CoCity = TextCity.Text
                .CoState = TextState.Text
                .CoZip = TextZip.Text
                .CoPhone = TextPhone.Text
                .LogoPath = TextLogoFile.Text
                .EnableXML = CheckEnableXML.Checked
                ' CLng rounds any fraction, so an entry of 10.6 passes the check and is stored as
                ' 11.
                .XMLSynch = CLng(TextXMLSynch.Text)
                .downloadOnUpload = CheckUpAndDown.Checked
                ' The default path is never stored. Entering it clears the stored
                ' iseriesXMLPath, and LoadSettings shows the default whenever the stored
                ' path is empty.
                If TextXMLPath.Text <> "http://server/uwebxml/UXMLREQ.PGM" Then
                    .iseriesXMLPath = TextXMLPath.Text.Trim
                Else
                    .iseriesXMLPath = ""
                End If

                .iSeriesLib = TextLib.Text
                .AldeRiaVersion7 = CheckAldeRiaVersion7.Checked
                .AgVV8 = CheckAldeRiaV8.Checked
                .agvv81 = Checkv81.Checked
                ' When both new-version boxes are checked, v8.1 wins and AgVV8 is stored as False.
                If Checkv81.Checked = True Then .AgVV8 = False
                .iSeriesAddress = TextIseries.Text
                .iSeriesSecondary = TextSecondary.Text
                .UseContractRestrictions = CheckUseContractRestrictions.Checked
                .EnergyItemsOnly = CheckEnergyOnly.Checked
                .EnergyItems = TextEnergyItems.Text
                ' Customer restrictions are kept only under one of the three version modes, and
                ' without one of them the stored value is cleared.
                If .AldeRiaVersion7 = True Or .AgVV8 = True Or .agvv81 = True Then
                    .CustomerRestrictions = TextCustomerRestrictions.Text
                Else
                    .CustomerRestrictions = Nothing
                End If
                ' Without any version mode, ContractRestrictions is not written and keeps its
                ' previous stored value.
                If CheckAldeRiaVersion7.Checked = True Or _
                    .AgVV8 = True Or .agvv81 = True Then
                    If CheckUseContractRestrictions.Checked Then
                        .ContractRestrictions = TextContractRestrictions.Text
                    Else
                        .ContractRestrictions = Nothing
                    End If
                End If
                .CustomerSelect = ComboCustomerSelect.Text
                ' These conversions rely on the validators having accepted the text as numeric.
                ' CInt rounds a fractional entry, so 2.5 becomes 2 under banker's rounding.
                .LocInv = CInt(TextInvLoc.Text)
                ' The inventory range is validated as numeric but stored as text.
                .LocInvRange = TextInvLocRange.Text
                .LocSales = CInt(TextSalesLoc.Text)
                .LocSalesTax = CInt(TextLocSalesTax.Text)
                .EnergyShowOnlyLocTaxes = CheckTaxesByLocation.Checked
                .InvoiceCustomHeader = CheckCustomHeader.Checked
                .InvoiceHeaderSpaces = CInt(TextHeaderSpaces.Text)
                .AutoLoadSync = CheckAutoSync.Checked
                .CheckForUpdates = CheckCheckForUpdates.Checked
                If ComboItemSelect.SelectedIndex = 0 Then
                    .DownloadAllItems = True
                Else
                    .DownloadAllItems = False
                End If
                .PromptForDriver = CheckPromptForDriver.Checked
                .ShowPriceLevelsForSalesLoc = CheckPriceLevelsForSalesLoc.Checked
                .forceShiftData = CheckRequireShiftInfo.Checked
                .PayTypeRestrictions = TextPayTypeRestrictions.Text.Trim
                .usePayTypeRestrictions = CheckPaytypes.Checked

                .useSplitDeptRestrictions = CheckSplitDepts.Checked
                .splitDeptRestrictions = TextSplitDepts.Text

            End With
            ' This persists everything assigned above, and disabling Apply then marks the form as
            ' having no unsaved changes.
            My.Settings.Save()
            ButtonApply.Enabled = False
        End If
    End Function

    ''' <summary>
    ''' Shows which action the password button will take next, based on whether a password is
    ''' stored.
    ''' </summary>
    Private Sub SetPasswordElements()
        If My.Settings.AdminPassword = Nothing Then
            ButtonSetPassword.Text = "Set Password"
        Else
            ButtonSetPassword.Text = "Clear Password"
        End If
    End Sub

    ''' <summary>
    ''' Each validator clears its mark first, so a corrected field loses its earlier error.
    ''' </summary>
    Private Sub TextCompanyName_Validated(sender As Object, e As System.EventArgs) Handles TextCompanyName.Validated
        ErrPro.SetError(TextCompanyName, Nothing)
        If TextCompanyName.Text = Nothing Then
            ErrPro.SetError(TextCompanyName, "Company name is required.")
        End If
    End Sub

    Private Sub TextHeaderSpaces_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles TextHeaderSpaces.Validating
        ErrPro.SetError(TextHeaderSpaces, Nothing)
        ' IsNumeric accepts 0 and also fractional values, which SaveSettings then rounds with
        ' CInt.
        If Not IsNumeric(TextHeaderSpaces.Text) Then
            ErrPro.SetError(TextHeaderSpaces, "Custom invoice header spaces is required and must be numeric (0 is OK).")
        End If
    End Sub

    Private Sub TextInvLoc_Validated(sender As Object, e As System.EventArgs) Handles TextInvLoc.Validated
        ErrPro.SetError(TextInvLoc, Nothing)
        If Not IsNumeric(TextInvLoc.Text) Then
            ErrPro.SetError(TextInvLoc, "Inventory location range is required and must be numeric.")
        End If
    End Sub

    Private Sub TextInvLocRange_Validated(sender As Object, e As System.EventArgs) Handles TextInvLocRange.Validated
        ErrPro.SetError(TextInvLocRange, Nothing)
        If Not IsNumeric(TextInvLocRange.Text) Then
            ErrPro.SetError(TextInvLocRange, "Inventory location range is required and must be numeric.")
        End If
    End Sub

    Private Sub TextIseries_Validated(sender As Object, e As System.EventArgs) Handles TextIseries.Validated
        ErrPro.SetError(TextIseries, Nothing)
        ' The address is required only while its box is enabled, and a disabled box never blocks
        ' the save.
        If TextIseries.Enabled And TextIseries.Text = Nothing Then
            ErrPro.SetError(TextIseries, "A valid iSeries IP/URL is required.")
        End If
    End Sub

    Private Sub TextLocSalesTax_Validated(sender As Object, e As System.EventArgs) Handles TextLocSalesTax.Validated
        ErrPro.SetError(TextLocSalesTax, Nothing)
        If Not IsNumeric(TextLocSalesTax.Text) Then
            ErrPro.SetError(TextLocSalesTax, "Sales tax location is required and must be numeric.")
        End If
    End Sub

    Private Sub TextSalesLoc_Validated(sender As Object, e As System.EventArgs) Handles TextSalesLoc.Validated
        ErrPro.SetError(TextSalesLoc, Nothing)
        If Not IsNumeric(TextSalesLoc.Text) Then
            ErrPro.SetError(TextSalesLoc, "Sales location is required and must be numeric.")
        End If
    End Sub

    Private Sub CheckPriceLevelsForSalesLoc_CheckedChanged(sender As Object, e As EventArgs) Handles CheckPriceLevelsForSalesLoc.CheckedChanged
        ButtonApply.Enabled = True
    End Sub

    Private Sub TextInventoryRange_TextChanged(sender As Object, e As EventArgs)
        ButtonApply.Enabled = True
    End Sub

    Private Sub CheckPromptForDriver_CheckedChanged(sender As Object, e As EventArgs) Handles CheckPromptForDriver.CheckedChanged
        ' The shift-data requirement can be changed only while the driver prompt is on. Its
        ' checked state is kept and saved even while the box is disabled.
        CheckRequireShiftInfo.Enabled = CheckPromptForDriver.Checked
    End Sub

    Private Sub Checkv81_CheckedChanged(sender As Object, e As EventArgs) Handles Checkv81.CheckedChanged
        ' v8.1 unchecks and locks V8 and unchecks version 7, and each of those changes can run the
        ' other box's handler first. Version 7 is left unchecked but disabled.
        If Checkv81.Checked Then
            CheckAldeRiaV8.Enabled = False
            CheckAldeRiaV8.Checked = False
            CheckAldeRiaVersion7.Checked = False
            CheckEnergyOnly.Visible = True
            TextEnergyItems.Visible = True
            ComboCustomerSelect.Items.Clear()
            CheckUseContractRestrictions.Visible = True
            TextContractRestrictions.Visible = True
            Dim s() As String = {"All", "Energy"}
            ComboCustomerSelect.Items.AddRange(s)
            ' The list was just rebuilt, so the saved customer selection is shown again.
            ComboCustomerSelect.Text = My.Settings.CustomerSelect
            CheckAldeRiaVersion7.Enabled = False
            Checkv81.Enabled = True
            CheckPaytypes.Visible = True
            TextPayTypeRestrictions.Visible = True
            ' Unchecking CheckAldeRiaV8 above runs its Else branch, which clears CheckEnergyOnly
            ' and therefore TextEnergyItems, so the next two lines reload both from the saved
            ' settings.
            TextCustomerRestrictions.Visible = True
            CheckEnergyOnly.Checked = My.Settings.EnergyItemsOnly
            TextEnergyItems.Text = My.Settings.EnergyItems
        Else
            TextEnergyItems.Visible = False
            CheckEnergyOnly.Visible = False
            CheckEnergyOnly.Checked = False
            ComboCustomerSelect.Items.Clear()
            CheckUseContractRestrictions.Visible = False
            TextContractRestrictions.Visible = False
            Dim s() As String = {"All", "Energy", "Select 1", "Select 2", "Select 3",
                                 "Select 4", "Select 5", "Select 6", "Select 7", "Select 8",
                                 "Select 9", "Select 10", "Select 11", "Select 12", "Select 13",
                                 "Select 14", "Select 15"}
            ComboCustomerSelect.Items.AddRange(s)
            CheckAldeRiaVersion7.Enabled = True
            CheckAldeRiaV8.Enabled = True
            CheckPaytypes.Visible = False
            TextPayTypeRestrictions.Visible = False
        End If
    End Sub

    Private Sub CheckPaytypes_CheckedChanged(sender As Object, e As EventArgs) Handles CheckPaytypes.CheckedChanged
        ' The pay-type text is shown and editable only while its check box is on. Its text is
        ' still saved when the box is off.
        TextPayTypeRestrictions.Visible = CheckPaytypes.Checked
        TextPayTypeRestrictions.Enabled = CheckPaytypes.Checked
    End Sub

    Private Sub CheckSplitDepts_CheckedChanged(sender As Object, e As EventArgs) Handles CheckSplitDepts.CheckedChanged
        TextSplitDepts.Enabled = CheckSplitDepts.Checked
    End Sub
End Class
