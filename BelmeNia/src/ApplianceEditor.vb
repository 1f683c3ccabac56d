''' <summary>
''' A dialog that edits one tank-appliance row in place. The caller sets ApplianceMaster, which must
''' happen before Load binds the appliance combo to it, and sets TankApplianceRow. Optionally, the
''' caller sets EnableApplianceSelection to lock the code. Load copies the row's fields into the
''' controls, and Save copies them back, flags the row as modified and closes with OK. Cancel leaves
''' the row as it was. Choosing a different appliance code refills gallons per day with that code's
''' default from the appliance master query.
''' </summary>
Public Class ApplianceEditor
    Private drTA As data.tank_appliancesRow
    Private dAM As New dataTableAdapters.appliance_masterTableAdapter
    Private dtAM As data.appliance_masterDataTable

    Public WriteOnly Property ApplianceMaster() As data.appliance_masterDataTable
        Set(ByVal Value As data.appliance_masterDataTable)
            dtAM = Value
        End Set
    End Property

    Public WriteOnly Property EnableApplianceSelection() As Boolean
        Set(ByVal Value As Boolean)
            ComboApplianceCode.Enabled = Value
        End Set
    End Property

    Public Property TankApplianceRow() As data.tank_appliancesRow
        Get
            Return drTA
        End Get
        Set(ByVal Value As data.tank_appliancesRow)
            drTA = Value
        End Set
    End Property

    Private Sub ApplianceEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboApplianceCode.DataSource = dtAM
        ComboApplianceCode.DisplayMember = "am_desc"
        ComboApplianceCode.ValueMember = "am_appliance"

        If Not drTA Is Nothing Then
            ' A row with no appliance code is treated as new, so the controls keep their designer
            ' defaults.
            If Not drTA.IsNull("ta_appliance") Then
                ' Changing SelectedValue can raise SelectedIndexChanged, which overwrites the
                ' gallons box with the master default. Gallons is therefore set after this line so
                ' the row's own value wins.
                ComboApplianceCode.SelectedValue = drTA.ta_appliance
                TextManufacturer.Text = drTA.ta_manufacturer
                TextModel.Text = drTA.ta_model
                TextSerial.Text = drTA.ta_serial
                DateInstalled.Value = drTA.ta_dateinstall
                DateChecked.Value = drTA.ta_datecheck
                ' Zero means no usage was recorded for this row. For example, a stored 0 shows the
                ' master's gallons per day for the chosen code, while a stored 40 shows 40.
                If drTA.ta_galperday = 0 Then
                    TextGallons.Text = dAM.GallonsPerDay(drTA.ta_appliance).Value
                Else
                    TextGallons.Text = drTA.ta_galperday
                End If
                TextBTU.Text = drTA.ta_btu
                ' Only an exact "Y" checks the box. Save always writes back "Y" or "N".
                CheckManualShutoff.Checked = (drTA.ta_shutoff = "Y")
                CheckSedimentTrap.Checked = (drTA.ta_sediment = "Y")
                TextControlManufacturer.Text = drTA.ta_ctrlmanufacturer
                TextControlModel.Text = drTA.ta_ctrlmodel
                TextPilotInfo.Text = drTA.ta_pilot
                TextIgnitionInfo.Text = drTA.ta_ignition
                TextThermostatInfo.Text = drTA.ta_thermostat
                TextBurnerInfo.Text = drTA.ta_burner
                TextCombustionInfo.Text = drTA.ta_combustion
                TextVentaliationInfo.Text = drTA.ta_ventalation
                TextMiscInfo1.Text = drTA.ta_misc1
                TextMiscInfo2.Text = drTA.ta_misc2
            End If
        End If
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            If Not drTA Is Nothing Then
                drTA.ta_appliance = ComboApplianceCode.SelectedValue
                drTA.ta_manufacturer = TextManufacturer.Text
                drTA.ta_model = TextModel.Text
                drTA.ta_serial = TextSerial.Text
                drTA.ta_dateinstall = DateInstalled.Value
                drTA.ta_datecheck = DateChecked.Value
                ' Empty or non-numeric text is stored as 0. On the next Load, that 0 makes the box
                ' show the master default again.
                If Not IsNumeric(TextGallons.Text) Then
                    drTA.ta_galperday = 0
                Else
                    drTA.ta_galperday = CDbl(TextGallons.Text)
                End If
                If Not IsNumeric(TextBTU.Text) Then
                    drTA.ta_btu = 0
                Else
                    ' CInt rounds fractional input, so "1500.4" becomes 1500. A number beyond
                    ' Integer range throws and is caught below, which keeps the dialog open with
                    ' the row partly updated.
                    drTA.ta_btu = CInt(TextBTU.Text)
                End If
                If CheckManualShutoff.Checked Then
                    drTA.ta_shutoff = "Y"
                Else
                    drTA.ta_shutoff = "N"
                End If
                If CheckSedimentTrap.Checked Then
                    drTA.ta_sediment = "Y"
                Else
                    drTA.ta_sediment = "N"
                End If
                drTA.ta_ctrlmanufacturer = TextControlManufacturer.Text
                drTA.ta_ctrlmodel = TextControlModel.Text
                drTA.ta_pilot = TextPilotInfo.Text
                drTA.ta_ignition = TextIgnitionInfo.Text
                drTA.ta_thermostat = TextThermostatInfo.Text
                drTA.ta_burner = TextBurnerInfo.Text
                drTA.ta_combustion = TextCombustionInfo.Text
                drTA.ta_ventalation = TextVentaliationInfo.Text
                drTA.ta_misc1 = TextMiscInfo1.Text
                drTA.ta_misc2 = TextMiscInfo2.Text
                ' Marks the row as edited for whatever code later saves or processes it.
                drTA.ta_modified = 1
            End If

            ' Reached only when no exception occurred. After an error DialogResult stays unset, so
            ' the form remains open for correction. OK is also returned when no row was supplied.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ComboApplianceCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboApplianceCode.SelectedIndexChanged
        Dim dAM As New dataTableAdapters.appliance_masterTableAdapter
        ' Any gallons value the user typed is replaced by the default for the newly selected
        ' appliance code.
        TextGallons.Text = dAM.GallonsPerDay(ComboApplianceCode.SelectedValue).Value
    End Sub

End Class
