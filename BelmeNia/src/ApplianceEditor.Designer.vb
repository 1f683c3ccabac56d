<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ApplianceEditor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CheckSedimentTrap = New System.Windows.Forms.CheckBox()
        Me.CheckManualShutoff = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBTU = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextGallons = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DateChecked = New System.Windows.Forms.DateTimePicker()
        Me.DateInstalled = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextSerial = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextModel = New System.Windows.Forms.TextBox()
        Me.TextManufacturer = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboApplianceCode = New System.Windows.Forms.ComboBox()
        Me.TextControlManufacturer = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextControlModel = New System.Windows.Forms.TextBox()
        Me.TextPilotInfo = New System.Windows.Forms.TextBox()
        Me.TextIgnitionInfo = New System.Windows.Forms.TextBox()
        Me.TextThermostatInfo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextCombustionInfo = New System.Windows.Forms.TextBox()
        Me.TextVentaliationInfo = New System.Windows.Forms.TextBox()
        Me.TextBurnerInfo = New System.Windows.Forms.TextBox()
        Me.StraightLine1 = New LineControls.Microsoft.Samples.StraightLine()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextMiscInfo2 = New System.Windows.Forms.TextBox()
        Me.TextMiscInfo1 = New System.Windows.Forms.TextBox()
        Me.StraightLine2 = New LineControls.Microsoft.Samples.StraightLine()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CheckSedimentTrap
        '
        Me.CheckSedimentTrap.AutoSize = True
        Me.CheckSedimentTrap.Location = New System.Drawing.Point(91, 282)
        Me.CheckSedimentTrap.Name = "CheckSedimentTrap"
        Me.CheckSedimentTrap.Size = New System.Drawing.Size(95, 17)
        Me.CheckSedimentTrap.TabIndex = 17
        Me.CheckSedimentTrap.Text = "Sediment Trap"
        Me.CheckSedimentTrap.UseVisualStyleBackColor = True
        '
        'CheckManualShutoff
        '
        Me.CheckManualShutoff.AutoSize = True
        Me.CheckManualShutoff.Location = New System.Drawing.Point(91, 264)
        Me.CheckManualShutoff.Name = "CheckManualShutoff"
        Me.CheckManualShutoff.Size = New System.Drawing.Size(98, 17)
        Me.CheckManualShutoff.TabIndex = 16
        Me.CheckManualShutoff.Text = "Manual Shutoff"
        Me.CheckManualShutoff.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 213)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 13)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "BTU:"
        '
        'TextBTU
        '
        Me.TextBTU.Location = New System.Drawing.Point(91, 210)
        Me.TextBTU.Name = "TextBTU"
        Me.TextBTU.Size = New System.Drawing.Size(43, 20)
        Me.TextBTU.TabIndex = 15
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(9, 187)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(50, 13)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Gal/Day:"
        '
        'TextGallons
        '
        Me.TextGallons.Location = New System.Drawing.Point(91, 184)
        Me.TextGallons.Name = "TextGallons"
        Me.TextGallons.Size = New System.Drawing.Size(43, 20)
        Me.TextGallons.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 162)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Checked:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Installed:"
        '
        'DateChecked
        '
        Me.DateChecked.CustomFormat = "MM/dd/yyyy"
        Me.DateChecked.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateChecked.Location = New System.Drawing.Point(91, 158)
        Me.DateChecked.MinDate = New Date(1985, 1, 1, 0, 0, 0, 0)
        Me.DateChecked.Name = "DateChecked"
        Me.DateChecked.Size = New System.Drawing.Size(85, 20)
        Me.DateChecked.TabIndex = 11
        '
        'DateInstalled
        '
        Me.DateInstalled.CustomFormat = "MM/dd/yyyy"
        Me.DateInstalled.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateInstalled.Location = New System.Drawing.Point(91, 132)
        Me.DateInstalled.MinDate = New Date(1985, 1, 1, 0, 0, 0, 0)
        Me.DateInstalled.Name = "DateInstalled"
        Me.DateInstalled.Size = New System.Drawing.Size(85, 20)
        Me.DateInstalled.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 109)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Serial Number:"
        '
        'TextSerial
        '
        Me.TextSerial.Location = New System.Drawing.Point(91, 106)
        Me.TextSerial.MaxLength = 20
        Me.TextSerial.Name = "TextSerial"
        Me.TextSerial.Size = New System.Drawing.Size(143, 20)
        Me.TextSerial.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Model:"
        '
        'TextModel
        '
        Me.TextModel.Location = New System.Drawing.Point(91, 80)
        Me.TextModel.MaxLength = 20
        Me.TextModel.Name = "TextModel"
        Me.TextModel.Size = New System.Drawing.Size(85, 20)
        Me.TextModel.TabIndex = 5
        '
        'TextManufacturer
        '
        Me.TextManufacturer.Location = New System.Drawing.Point(91, 54)
        Me.TextManufacturer.MaxLength = 8
        Me.TextManufacturer.Name = "TextManufacturer"
        Me.TextManufacturer.Size = New System.Drawing.Size(85, 20)
        Me.TextManufacturer.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 57)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Manufacturer:"
        '
        'ComboApplianceCode
        '
        Me.ComboApplianceCode.DisplayMember = "am_desc"
        Me.ComboApplianceCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboApplianceCode.FormattingEnabled = True
        Me.ComboApplianceCode.Location = New System.Drawing.Point(11, 11)
        Me.ComboApplianceCode.Name = "ComboApplianceCode"
        Me.ComboApplianceCode.Size = New System.Drawing.Size(225, 21)
        Me.ComboApplianceCode.TabIndex = 0
        Me.ComboApplianceCode.ValueMember = "am_appliance"
        '
        'TextControlManufacturer
        '
        Me.TextControlManufacturer.Location = New System.Drawing.Point(365, 54)
        Me.TextControlManufacturer.MaxLength = 8
        Me.TextControlManufacturer.Name = "TextControlManufacturer"
        Me.TextControlManufacturer.Size = New System.Drawing.Size(85, 20)
        Me.TextControlManufacturer.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(250, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Control Manufacturer:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(250, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Control Model:"
        '
        'TextControlModel
        '
        Me.TextControlModel.Location = New System.Drawing.Point(365, 80)
        Me.TextControlModel.MaxLength = 20
        Me.TextControlModel.Name = "TextControlModel"
        Me.TextControlModel.Size = New System.Drawing.Size(85, 20)
        Me.TextControlModel.TabIndex = 21
        '
        'TextPilotInfo
        '
        Me.TextPilotInfo.Location = New System.Drawing.Point(365, 106)
        Me.TextPilotInfo.MaxLength = 20
        Me.TextPilotInfo.Name = "TextPilotInfo"
        Me.TextPilotInfo.Size = New System.Drawing.Size(143, 20)
        Me.TextPilotInfo.TabIndex = 23
        '
        'TextIgnitionInfo
        '
        Me.TextIgnitionInfo.Location = New System.Drawing.Point(365, 132)
        Me.TextIgnitionInfo.MaxLength = 20
        Me.TextIgnitionInfo.Name = "TextIgnitionInfo"
        Me.TextIgnitionInfo.Size = New System.Drawing.Size(143, 20)
        Me.TextIgnitionInfo.TabIndex = 25
        '
        'TextThermostatInfo
        '
        Me.TextThermostatInfo.Location = New System.Drawing.Point(365, 158)
        Me.TextThermostatInfo.MaxLength = 20
        Me.TextThermostatInfo.Name = "TextThermostatInfo"
        Me.TextThermostatInfo.Size = New System.Drawing.Size(143, 20)
        Me.TextThermostatInfo.TabIndex = 27
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(250, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Pilot Info:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(250, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Ignition Info:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(250, 161)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Thermostat Info:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(250, 239)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Combustion Info:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(250, 213)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 13)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Ventalation Info:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(250, 187)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Burner Info:"
        '
        'TextCombustionInfo
        '
        Me.TextCombustionInfo.Location = New System.Drawing.Point(365, 236)
        Me.TextCombustionInfo.MaxLength = 20
        Me.TextCombustionInfo.Name = "TextCombustionInfo"
        Me.TextCombustionInfo.Size = New System.Drawing.Size(143, 20)
        Me.TextCombustionInfo.TabIndex = 33
        '
        'TextVentaliationInfo
        '
        Me.TextVentaliationInfo.Location = New System.Drawing.Point(365, 210)
        Me.TextVentaliationInfo.MaxLength = 20
        Me.TextVentaliationInfo.Name = "TextVentaliationInfo"
        Me.TextVentaliationInfo.Size = New System.Drawing.Size(143, 20)
        Me.TextVentaliationInfo.TabIndex = 31
        '
        'TextBurnerInfo
        '
        Me.TextBurnerInfo.Location = New System.Drawing.Point(365, 184)
        Me.TextBurnerInfo.MaxLength = 20
        Me.TextBurnerInfo.Name = "TextBurnerInfo"
        Me.TextBurnerInfo.Size = New System.Drawing.Size(143, 20)
        Me.TextBurnerInfo.TabIndex = 29
        '
        'StraightLine1
        '
        Me.StraightLine1.AntiAlias = True
        Me.StraightLine1.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine1.ForeColor = System.Drawing.Color.Silver
        Me.StraightLine1.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Horizontal
        Me.StraightLine1.Location = New System.Drawing.Point(11, 38)
        Me.StraightLine1.Name = "StraightLine1"
        Me.StraightLine1.Size = New System.Drawing.Size(497, 10)
        Me.StraightLine1.TabIndex = 1
        Me.StraightLine1.Text = "StraightLine1"
        Me.StraightLine1.Thickness = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(250, 265)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 13)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "Misc Info:"
        '
        'TextMiscInfo2
        '
        Me.TextMiscInfo2.Location = New System.Drawing.Point(365, 288)
        Me.TextMiscInfo2.MaxLength = 20
        Me.TextMiscInfo2.Name = "TextMiscInfo2"
        Me.TextMiscInfo2.Size = New System.Drawing.Size(143, 20)
        Me.TextMiscInfo2.TabIndex = 36
        '
        'TextMiscInfo1
        '
        Me.TextMiscInfo1.Location = New System.Drawing.Point(365, 262)
        Me.TextMiscInfo1.MaxLength = 20
        Me.TextMiscInfo1.Name = "TextMiscInfo1"
        Me.TextMiscInfo1.Size = New System.Drawing.Size(143, 20)
        Me.TextMiscInfo1.TabIndex = 35
        '
        'StraightLine2
        '
        Me.StraightLine2.AntiAlias = True
        Me.StraightLine2.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine2.ForeColor = System.Drawing.Color.Silver
        Me.StraightLine2.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Horizontal
        Me.StraightLine2.Location = New System.Drawing.Point(11, 314)
        Me.StraightLine2.Name = "StraightLine2"
        Me.StraightLine2.Size = New System.Drawing.Size(497, 10)
        Me.StraightLine2.TabIndex = 37
        Me.StraightLine2.Text = "StraightLine2"
        Me.StraightLine2.Thickness = 1
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(352, 330)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 38
        Me.ButtonSave.Text = "&Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(433, 330)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 39
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ApplianceEditor
        '
        Me.AcceptButton = Me.ButtonSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(519, 364)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.StraightLine2)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TextMiscInfo2)
        Me.Controls.Add(Me.TextMiscInfo1)
        Me.Controls.Add(Me.StraightLine1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextCombustionInfo)
        Me.Controls.Add(Me.TextVentaliationInfo)
        Me.Controls.Add(Me.TextBurnerInfo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextThermostatInfo)
        Me.Controls.Add(Me.TextIgnitionInfo)
        Me.Controls.Add(Me.TextPilotInfo)
        Me.Controls.Add(Me.TextControlModel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextControlManufacturer)
        Me.Controls.Add(Me.CheckSedimentTrap)
        Me.Controls.Add(Me.CheckManualShutoff)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TextBTU)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TextGallons)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.DateChecked)
        Me.Controls.Add(Me.DateInstalled)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextSerial)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextModel)
        Me.Controls.Add(Me.TextManufacturer)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ComboApplianceCode)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "ApplianceEditor"
        Me.Padding = New System.Windows.Forms.Padding(8)
        Me.Text = "ApplianceEditor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckSedimentTrap As System.Windows.Forms.CheckBox
    Friend WithEvents CheckManualShutoff As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBTU As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextGallons As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DateChecked As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateInstalled As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextSerial As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextModel As System.Windows.Forms.TextBox
    Friend WithEvents TextManufacturer As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboApplianceCode As System.Windows.Forms.ComboBox
    Friend WithEvents TextControlManufacturer As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextControlModel As System.Windows.Forms.TextBox
    Friend WithEvents TextPilotInfo As System.Windows.Forms.TextBox
    Friend WithEvents TextIgnitionInfo As System.Windows.Forms.TextBox
    Friend WithEvents TextThermostatInfo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextCombustionInfo As System.Windows.Forms.TextBox
    Friend WithEvents TextVentaliationInfo As System.Windows.Forms.TextBox
    Friend WithEvents TextBurnerInfo As System.Windows.Forms.TextBox
    Friend WithEvents StraightLine1 As LineControls.Microsoft.Samples.StraightLine
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextMiscInfo2 As System.Windows.Forms.TextBox
    Friend WithEvents TextMiscInfo1 As System.Windows.Forms.TextBox
    Friend WithEvents StraightLine2 As LineControls.Microsoft.Samples.StraightLine
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
