<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class BatchDelivery
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)

    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BatchDelivery))
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.CheckDegreeDay = New System.Windows.Forms.CheckBox()
        Me.StraightLine1 = New LineControls.Microsoft.Samples.StraightLine()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextDDStart = New System.Windows.Forms.TextBox()
        Me.TextDDEnd = New System.Windows.Forms.TextBox()
        Me.DateTimeStart = New System.Windows.Forms.DateTimePicker()
        Me.DateTimeEnd = New System.Windows.Forms.DateTimePicker()
        Me.CheckComputedFill = New System.Windows.Forms.CheckBox()
        Me.CheckPercentFull = New System.Windows.Forms.CheckBox()
        Me.TextPercentFull = New System.Windows.Forms.TextBox()
        Me.CheckDriver = New System.Windows.Forms.CheckBox()
        Me.CheckRoute = New System.Windows.Forms.CheckBox()
        Me.CheckDeliveryType = New System.Windows.Forms.CheckBox()
        Me.CheckFuelType = New System.Windows.Forms.CheckBox()
        Me.CheckFuelUse = New System.Windows.Forms.CheckBox()
        Me.StraightLine3 = New LineControls.Microsoft.Samples.StraightLine()
        Me.ListFuelUse = New System.Windows.Forms.ListBox()
        Me.ListFuelType = New System.Windows.Forms.ListBox()
        Me.Account_detailTableAdapter = New BelmeNia.dataTableAdapters.account_detailTableAdapter()
        Me.ListDeliveryType = New System.Windows.Forms.ListBox()
        Me.TextRoute = New System.Windows.Forms.TextBox()
        Me.ListDrivers = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(238, 486)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 26
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(319, 486)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 27
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'CheckDegreeDay
        '
        Me.CheckDegreeDay.AutoSize = True
        Me.CheckDegreeDay.Location = New System.Drawing.Point(15, 50)
        Me.CheckDegreeDay.Name = "CheckDegreeDay"
        Me.CheckDegreeDay.Size = New System.Drawing.Size(81, 17)
        Me.CheckDegreeDay.TabIndex = 4
        Me.CheckDegreeDay.Text = "Degree day"
        Me.CheckDegreeDay.UseVisualStyleBackColor = True
        '
        'StraightLine1
        '
        Me.StraightLine1.AntiAlias = True
        Me.StraightLine1.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.StraightLine1.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Horizontal
        Me.StraightLine1.Location = New System.Drawing.Point(12, 30)
        Me.StraightLine1.Name = "StraightLine1"
        Me.StraightLine1.Size = New System.Drawing.Size(382, 10)
        Me.StraightLine1.TabIndex = 3
        Me.StraightLine1.Text = "StraightLine1"
        Me.StraightLine1.Thickness = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Selection Criteria"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Location = New System.Drawing.Point(188, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Beginning"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label3.Location = New System.Drawing.Point(294, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Ending"
        '
        'TextDDStart
        '
        Me.TextDDStart.Enabled = False
        Me.TextDDStart.Location = New System.Drawing.Point(188, 48)
        Me.TextDDStart.MaxLength = 5
        Me.TextDDStart.Name = "TextDDStart"
        Me.TextDDStart.Size = New System.Drawing.Size(92, 20)
        Me.TextDDStart.TabIndex = 5
        Me.TextDDStart.Text = "0"
        Me.TextDDStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextDDEnd
        '
        Me.TextDDEnd.Enabled = False
        Me.TextDDEnd.Location = New System.Drawing.Point(294, 48)
        Me.TextDDEnd.MaxLength = 5
        Me.TextDDEnd.Name = "TextDDEnd"
        Me.TextDDEnd.Size = New System.Drawing.Size(92, 20)
        Me.TextDDEnd.TabIndex = 6
        Me.TextDDEnd.Text = "99999"
        Me.TextDDEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DateTimeStart
        '
        Me.DateTimeStart.CustomFormat = "MM/dd/yyyy"
        Me.DateTimeStart.Enabled = False
        Me.DateTimeStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimeStart.Location = New System.Drawing.Point(188, 74)
        Me.DateTimeStart.Name = "DateTimeStart"
        Me.DateTimeStart.Size = New System.Drawing.Size(92, 20)
        Me.DateTimeStart.TabIndex = 8
        '
        'DateTimeEnd
        '
        Me.DateTimeEnd.CustomFormat = "MM/dd/yyyy"
        Me.DateTimeEnd.Enabled = False
        Me.DateTimeEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimeEnd.Location = New System.Drawing.Point(294, 74)
        Me.DateTimeEnd.Name = "DateTimeEnd"
        Me.DateTimeEnd.Size = New System.Drawing.Size(92, 20)
        Me.DateTimeEnd.TabIndex = 9
        '
        'CheckComputedFill
        '
        Me.CheckComputedFill.AutoSize = True
        Me.CheckComputedFill.Location = New System.Drawing.Point(15, 77)
        Me.CheckComputedFill.Name = "CheckComputedFill"
        Me.CheckComputedFill.Size = New System.Drawing.Size(110, 17)
        Me.CheckComputedFill.TabIndex = 7
        Me.CheckComputedFill.Text = "Computed fill date"
        Me.CheckComputedFill.UseVisualStyleBackColor = True
        '
        'CheckPercentFull
        '
        Me.CheckPercentFull.AutoSize = True
        Me.CheckPercentFull.Location = New System.Drawing.Point(15, 102)
        Me.CheckPercentFull.Name = "CheckPercentFull"
        Me.CheckPercentFull.Size = New System.Drawing.Size(137, 17)
        Me.CheckPercentFull.TabIndex = 12
        Me.CheckPercentFull.Text = "Percent full is less than:"
        Me.CheckPercentFull.UseVisualStyleBackColor = True
        '
        'TextPercentFull
        '
        Me.TextPercentFull.Enabled = False
        Me.TextPercentFull.Location = New System.Drawing.Point(188, 100)
        Me.TextPercentFull.MaxLength = 2
        Me.TextPercentFull.Name = "TextPercentFull"
        Me.TextPercentFull.Size = New System.Drawing.Size(33, 20)
        Me.TextPercentFull.TabIndex = 13
        Me.TextPercentFull.Text = "20"
        Me.TextPercentFull.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckDriver
        '
        Me.CheckDriver.AutoSize = True
        Me.CheckDriver.Location = New System.Drawing.Point(15, 159)
        Me.CheckDriver.Name = "CheckDriver"
        Me.CheckDriver.Size = New System.Drawing.Size(54, 17)
        Me.CheckDriver.TabIndex = 14
        Me.CheckDriver.Text = "Driver"
        Me.CheckDriver.UseVisualStyleBackColor = True
        '
        'CheckRoute
        '
        Me.CheckRoute.AutoSize = True
        Me.CheckRoute.Location = New System.Drawing.Point(15, 125)
        Me.CheckRoute.Name = "CheckRoute"
        Me.CheckRoute.Size = New System.Drawing.Size(55, 17)
        Me.CheckRoute.TabIndex = 16
        Me.CheckRoute.Text = "Route"
        Me.CheckRoute.UseVisualStyleBackColor = True
        '
        'CheckDeliveryType
        '
        Me.CheckDeliveryType.AutoSize = True
        Me.CheckDeliveryType.Location = New System.Drawing.Point(15, 241)
        Me.CheckDeliveryType.Name = "CheckDeliveryType"
        Me.CheckDeliveryType.Size = New System.Drawing.Size(87, 17)
        Me.CheckDeliveryType.TabIndex = 18
        Me.CheckDeliveryType.Text = "Delivery type"
        Me.CheckDeliveryType.UseVisualStyleBackColor = True
        '
        'CheckFuelType
        '
        Me.CheckFuelType.AutoSize = True
        Me.CheckFuelType.Location = New System.Drawing.Point(15, 391)
        Me.CheckFuelType.Name = "CheckFuelType"
        Me.CheckFuelType.Size = New System.Drawing.Size(69, 17)
        Me.CheckFuelType.TabIndex = 22
        Me.CheckFuelType.Text = "Fuel type"
        Me.CheckFuelType.UseVisualStyleBackColor = True
        '
        'CheckFuelUse
        '
        Me.CheckFuelUse.AutoSize = True
        Me.CheckFuelUse.Location = New System.Drawing.Point(15, 313)
        Me.CheckFuelUse.Name = "CheckFuelUse"
        Me.CheckFuelUse.Size = New System.Drawing.Size(66, 17)
        Me.CheckFuelUse.TabIndex = 20
        Me.CheckFuelUse.Text = "Fuel use"
        Me.CheckFuelUse.UseVisualStyleBackColor = True
        '
        'StraightLine3
        '
        Me.StraightLine3.AntiAlias = True
        Me.StraightLine3.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.StraightLine3.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Horizontal
        Me.StraightLine3.Location = New System.Drawing.Point(12, 466)
        Me.StraightLine3.Name = "StraightLine3"
        Me.StraightLine3.Size = New System.Drawing.Size(382, 10)
        Me.StraightLine3.TabIndex = 24
        Me.StraightLine3.Text = "StraightLine3"
        Me.StraightLine3.Thickness = 1
        '
        'ListFuelUse
        '
        Me.ListFuelUse.Enabled = False
        Me.ListFuelUse.FormattingEnabled = True
        Me.ListFuelUse.Location = New System.Drawing.Point(188, 316)
        Me.ListFuelUse.Name = "ListFuelUse"
        Me.ListFuelUse.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListFuelUse.Size = New System.Drawing.Size(198, 69)
        Me.ListFuelUse.TabIndex = 21
        '
        'ListFuelType
        '
        Me.ListFuelType.Enabled = False
        Me.ListFuelType.FormattingEnabled = True
        Me.ListFuelType.Location = New System.Drawing.Point(188, 391)
        Me.ListFuelType.Name = "ListFuelType"
        Me.ListFuelType.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListFuelType.Size = New System.Drawing.Size(198, 69)
        Me.ListFuelType.TabIndex = 23
        '
        'Account_detailTableAdapter
        '
        Me.Account_detailTableAdapter.ClearBeforeFill = True
        '
        'ListDeliveryType
        '
        Me.ListDeliveryType.Enabled = False
        Me.ListDeliveryType.FormattingEnabled = True
        Me.ListDeliveryType.Location = New System.Drawing.Point(188, 241)
        Me.ListDeliveryType.Name = "ListDeliveryType"
        Me.ListDeliveryType.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListDeliveryType.Size = New System.Drawing.Size(198, 69)
        Me.ListDeliveryType.TabIndex = 28
        '
        'TextRoute
        '
        Me.TextRoute.Enabled = False
        Me.TextRoute.Location = New System.Drawing.Point(188, 125)
        Me.TextRoute.Name = "TextRoute"
        Me.TextRoute.Size = New System.Drawing.Size(198, 20)
        Me.TextRoute.TabIndex = 29
        '
        'ListDrivers
        '
        Me.ListDrivers.Enabled = False
        Me.ListDrivers.FormattingEnabled = True
        Me.ListDrivers.Location = New System.Drawing.Point(188, 159)
        Me.ListDrivers.Name = "ListDrivers"
        Me.ListDrivers.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.ListDrivers.Size = New System.Drawing.Size(198, 69)
        Me.ListDrivers.TabIndex = 30
        '
        'BatchDelivery
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(406, 521)
        Me.Controls.Add(Me.ListDrivers)
        Me.Controls.Add(Me.TextRoute)
        Me.Controls.Add(Me.ListDeliveryType)
        Me.Controls.Add(Me.ListFuelType)
        Me.Controls.Add(Me.ListFuelUse)
        Me.Controls.Add(Me.StraightLine3)
        Me.Controls.Add(Me.CheckFuelUse)
        Me.Controls.Add(Me.CheckFuelType)
        Me.Controls.Add(Me.CheckDeliveryType)
        Me.Controls.Add(Me.CheckRoute)
        Me.Controls.Add(Me.CheckDriver)
        Me.Controls.Add(Me.TextPercentFull)
        Me.Controls.Add(Me.CheckPercentFull)
        Me.Controls.Add(Me.CheckComputedFill)
        Me.Controls.Add(Me.DateTimeEnd)
        Me.Controls.Add(Me.DateTimeStart)
        Me.Controls.Add(Me.TextDDEnd)
        Me.Controls.Add(Me.TextDDStart)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StraightLine1)
        Me.Controls.Add(Me.CheckDegreeDay)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BatchDelivery"
        Me.ShowInTaskbar = False
        Me.Text = "Keep Fill Deliveries"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonOK As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents CheckDegreeDay As CheckBox
    Friend WithEvents StraightLine1 As LineControls.Microsoft.Samples.StraightLine
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TextDDStart As TextBox
    Friend WithEvents TextDDEnd As TextBox
    Friend WithEvents DateTimeStart As DateTimePicker
    Friend WithEvents DateTimeEnd As DateTimePicker
    Friend WithEvents CheckComputedFill As CheckBox
    Friend WithEvents CheckPercentFull As CheckBox
    Friend WithEvents TextPercentFull As TextBox
    Friend WithEvents CheckDriver As CheckBox
    Friend WithEvents CheckRoute As CheckBox
    Friend WithEvents CheckDeliveryType As CheckBox
    Friend WithEvents CheckFuelType As CheckBox
    Friend WithEvents CheckFuelUse As CheckBox
    Friend WithEvents StraightLine3 As LineControls.Microsoft.Samples.StraightLine
    Friend WithEvents ListFuelUse As ListBox
    Friend WithEvents ListFuelType As ListBox
    Friend WithEvents Account_detailTableAdapter As dataTableAdapters.account_detailTableAdapter
    Friend WithEvents ListDeliveryType As ListBox
    Friend WithEvents TextRoute As TextBox
    Friend WithEvents ListDrivers As ListBox
End Class
