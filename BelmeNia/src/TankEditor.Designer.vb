<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TankEditor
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TankEditor))
        Me.TextSerial = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextComments4 = New System.Windows.Forms.TextBox()
        Me.TextComments3 = New System.Windows.Forms.TextBox()
        Me.TextComments2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextComments1 = New System.Windows.Forms.TextBox()
        Me.TextIns5 = New System.Windows.Forms.TextBox()
        Me.TextIns4 = New System.Windows.Forms.TextBox()
        Me.TextIns3 = New System.Windows.Forms.TextBox()
        Me.TextIns2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextIns1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextKFactor = New System.Windows.Forms.TextBox()
        Me.TextTankDesc = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.LabelTank = New System.Windows.Forms.Label()
        Me.LabelAccount = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateNextFill = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ButtonEdit = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.DataGridAppliances = New System.Windows.Forms.DataGridView()
        Me.ta_appliance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ta_desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ta_galperday = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ta_btu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tank_appliancesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.data = New BelmeNia.data()
        Me.Tank_masterTableAdapter = New BelmeNia.dataTableAdapters.tank_masterTableAdapter()
        Me.Appliance_masterTableAdapter = New BelmeNia.dataTableAdapters.appliance_masterTableAdapter()
        Me.Tank_appliancesTableAdapter = New BelmeNia.dataTableAdapters.tank_appliancesTableAdapter()
        Me.Appliance_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Tank_master2TableAdapter = New BelmeNia.dataTableAdapters.tank_master2TableAdapter()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DateTimeHoldDate = New System.Windows.Forms.DateTimePicker()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridAppliances, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tank_appliancesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Appliance_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextSerial
        '
        Me.TextSerial.Location = New System.Drawing.Point(11, 72)
        Me.TextSerial.MaxLength = 20
        Me.TextSerial.Name = "TextSerial"
        Me.TextSerial.Size = New System.Drawing.Size(88, 20)
        Me.TextSerial.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Serial Number"
        '
        'TextComments4
        '
        Me.TextComments4.Location = New System.Drawing.Point(11, 203)
        Me.TextComments4.MaxLength = 40
        Me.TextComments4.Name = "TextComments4"
        Me.TextComments4.ReadOnly = True
        Me.TextComments4.Size = New System.Drawing.Size(230, 20)
        Me.TextComments4.TabIndex = 8
        '
        'TextComments3
        '
        Me.TextComments3.Location = New System.Drawing.Point(11, 180)
        Me.TextComments3.MaxLength = 40
        Me.TextComments3.Name = "TextComments3"
        Me.TextComments3.Size = New System.Drawing.Size(230, 20)
        Me.TextComments3.TabIndex = 7
        '
        'TextComments2
        '
        Me.TextComments2.Location = New System.Drawing.Point(11, 157)
        Me.TextComments2.MaxLength = 40
        Me.TextComments2.Name = "TextComments2"
        Me.TextComments2.Size = New System.Drawing.Size(230, 20)
        Me.TextComments2.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Comments"
        '
        'TextComments1
        '
        Me.TextComments1.Location = New System.Drawing.Point(11, 134)
        Me.TextComments1.MaxLength = 40
        Me.TextComments1.Name = "TextComments1"
        Me.TextComments1.Size = New System.Drawing.Size(230, 20)
        Me.TextComments1.TabIndex = 5
        '
        'TextIns5
        '
        Me.TextIns5.Location = New System.Drawing.Point(259, 226)
        Me.TextIns5.MaxLength = 25
        Me.TextIns5.Name = "TextIns5"
        Me.TextIns5.Size = New System.Drawing.Size(220, 20)
        Me.TextIns5.TabIndex = 18
        '
        'TextIns4
        '
        Me.TextIns4.Location = New System.Drawing.Point(259, 203)
        Me.TextIns4.MaxLength = 25
        Me.TextIns4.Name = "TextIns4"
        Me.TextIns4.Size = New System.Drawing.Size(220, 20)
        Me.TextIns4.TabIndex = 17
        '
        'TextIns3
        '
        Me.TextIns3.Location = New System.Drawing.Point(259, 180)
        Me.TextIns3.MaxLength = 25
        Me.TextIns3.Name = "TextIns3"
        Me.TextIns3.Size = New System.Drawing.Size(220, 20)
        Me.TextIns3.TabIndex = 16
        '
        'TextIns2
        '
        Me.TextIns2.Location = New System.Drawing.Point(259, 157)
        Me.TextIns2.MaxLength = 25
        Me.TextIns2.Name = "TextIns2"
        Me.TextIns2.Size = New System.Drawing.Size(220, 20)
        Me.TextIns2.TabIndex = 15
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(259, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Instructions"
        '
        'TextIns1
        '
        Me.TextIns1.Location = New System.Drawing.Point(259, 134)
        Me.TextIns1.MaxLength = 25
        Me.TextIns1.Name = "TextIns1"
        Me.TextIns1.Size = New System.Drawing.Size(220, 20)
        Me.TextIns1.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(259, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "K-Factor"
        '
        'TextKFactor
        '
        Me.TextKFactor.Location = New System.Drawing.Point(259, 33)
        Me.TextKFactor.Name = "TextKFactor"
        Me.TextKFactor.Size = New System.Drawing.Size(47, 20)
        Me.TextKFactor.TabIndex = 10
        '
        'TextTankDesc
        '
        Me.TextTankDesc.Location = New System.Drawing.Point(11, 33)
        Me.TextTankDesc.MaxLength = 45
        Me.TextTankDesc.Name = "TextTankDesc"
        Me.TextTankDesc.Size = New System.Drawing.Size(230, 20)
        Me.TextTankDesc.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Tank Description"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(435, 365)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 6
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(354, 365)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 5
        Me.ButtonSave.Text = "&Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'LabelTank
        '
        Me.LabelTank.AutoSize = True
        Me.LabelTank.Location = New System.Drawing.Point(72, 41)
        Me.LabelTank.Name = "LabelTank"
        Me.LabelTank.Size = New System.Drawing.Size(116, 13)
        Me.LabelTank.TabIndex = 3
        Me.LabelTank.Text = "Tank Description (Seq)"
        '
        'LabelAccount
        '
        Me.LabelAccount.AutoSize = True
        Me.LabelAccount.Location = New System.Drawing.Point(72, 19)
        Me.LabelAccount.Name = "LabelAccount"
        Me.LabelAccount.Size = New System.Drawing.Size(131, 13)
        Me.LabelAccount.TabIndex = 1
        Me.LabelAccount.Text = "Customer Name (Account)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Tank:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Customer:"
        '
        'DateNextFill
        '
        Me.DateNextFill.CustomFormat = "MM/dd/yy"
        Me.DateNextFill.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateNextFill.Location = New System.Drawing.Point(323, 33)
        Me.DateNextFill.Name = "DateNextFill"
        Me.DateNextFill.Size = New System.Drawing.Size(76, 20)
        Me.DateNextFill.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(323, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Schd. Fill Date"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 66)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(498, 291)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.DateTimeHoldDate)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.TextTankDesc)
        Me.TabPage1.Controls.Add(Me.DateNextFill)
        Me.TabPage1.Controls.Add(Me.TextComments1)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.TextComments2)
        Me.TabPage1.Controls.Add(Me.TextComments3)
        Me.TabPage1.Controls.Add(Me.TextComments4)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.TextSerial)
        Me.TabPage1.Controls.Add(Me.TextIns5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.TextIns4)
        Me.TabPage1.Controls.Add(Me.TextKFactor)
        Me.TabPage1.Controls.Add(Me.TextIns3)
        Me.TabPage1.Controls.Add(Me.TextIns1)
        Me.TabPage1.Controls.Add(Me.TextIns2)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(8)
        Me.TabPage1.Size = New System.Drawing.Size(490, 265)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Tank Information"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ButtonEdit)
        Me.TabPage2.Controls.Add(Me.ButtonAdd)
        Me.TabPage2.Controls.Add(Me.ButtonDelete)
        Me.TabPage2.Controls.Add(Me.DataGridAppliances)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(8)
        Me.TabPage2.Size = New System.Drawing.Size(490, 265)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Appliances"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ButtonEdit
        '
        Me.ButtonEdit.Location = New System.Drawing.Point(92, 231)
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Size = New System.Drawing.Size(75, 23)
        Me.ButtonEdit.TabIndex = 2
        Me.ButtonEdit.Text = "&Edit"
        Me.ButtonEdit.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(11, 231)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAdd.TabIndex = 1
        Me.ButtonAdd.Text = "&Add"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(173, 231)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDelete.TabIndex = 3
        Me.ButtonDelete.Text = "&Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'DataGridAppliances
        '
        Me.DataGridAppliances.AllowUserToAddRows = False
        Me.DataGridAppliances.AllowUserToDeleteRows = False
        Me.DataGridAppliances.AutoGenerateColumns = False
        Me.DataGridAppliances.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridAppliances.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ta_appliance, Me.ta_desc, Me.ta_galperday, Me.ta_btu})
        Me.DataGridAppliances.DataSource = Me.Tank_appliancesBindingSource
        Me.DataGridAppliances.Location = New System.Drawing.Point(11, 11)
        Me.DataGridAppliances.Name = "DataGridAppliances"
        Me.DataGridAppliances.ReadOnly = True
        Me.DataGridAppliances.RowHeadersVisible = False
        Me.DataGridAppliances.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridAppliances.Size = New System.Drawing.Size(468, 214)
        Me.DataGridAppliances.TabIndex = 0
        '
        'ta_appliance
        '
        Me.ta_appliance.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ta_appliance.DataPropertyName = "ta_appliance"
        Me.ta_appliance.FillWeight = 35.0!
        Me.ta_appliance.HeaderText = "Code"
        Me.ta_appliance.Name = "ta_appliance"
        Me.ta_appliance.ReadOnly = True
        '
        'ta_desc
        '
        Me.ta_desc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ta_desc.HeaderText = "Appliance"
        Me.ta_desc.Name = "ta_desc"
        Me.ta_desc.ReadOnly = True
        '
        'ta_galperday
        '
        Me.ta_galperday.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ta_galperday.DataPropertyName = "ta_galperday"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.ta_galperday.DefaultCellStyle = DataGridViewCellStyle1
        Me.ta_galperday.FillWeight = 50.0!
        Me.ta_galperday.HeaderText = "Gal/Day"
        Me.ta_galperday.Name = "ta_galperday"
        Me.ta_galperday.ReadOnly = True
        '
        'ta_btu
        '
        Me.ta_btu.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ta_btu.DataPropertyName = "ta_btu"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N0"
        Me.ta_btu.DefaultCellStyle = DataGridViewCellStyle2
        Me.ta_btu.FillWeight = 50.0!
        Me.ta_btu.HeaderText = "BTU"
        Me.ta_btu.Name = "ta_btu"
        Me.ta_btu.ReadOnly = True
        '
        'Tank_appliancesBindingSource
        '
        Me.Tank_appliancesBindingSource.DataMember = "tank_appliances"
        Me.Tank_appliancesBindingSource.DataSource = Me.data
        '
        'data
        '
        Me.data.DataSetName = "data"
        Me.data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Tank_masterTableAdapter
        '
        Me.Tank_masterTableAdapter.ClearBeforeFill = True
        '
        'Appliance_masterTableAdapter
        '
        Me.Appliance_masterTableAdapter.ClearBeforeFill = True
        '
        'Tank_appliancesTableAdapter
        '
        Me.Tank_appliancesTableAdapter.ClearBeforeFill = True
        '
        'Appliance_masterBindingSource
        '
        Me.Appliance_masterBindingSource.DataMember = "appliance_master"
        Me.Appliance_masterBindingSource.DataSource = Me.data
        '
        'Tank_master2TableAdapter
        '
        Me.Tank_master2TableAdapter.ClearBeforeFill = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(323, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Hold Date"
        '
        'DateTimeHoldDate
        '
        Me.DateTimeHoldDate.CustomFormat = "MM/dd/yy"
        Me.DateTimeHoldDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimeHoldDate.Location = New System.Drawing.Point(323, 84)
        Me.DateTimeHoldDate.Name = "DateTimeHoldDate"
        Me.DateTimeHoldDate.Size = New System.Drawing.Size(76, 20)
        Me.DateTimeHoldDate.TabIndex = 20
        '
        'TankEditor
        '
        Me.AcceptButton = Me.ButtonSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(522, 400)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.LabelTank)
        Me.Controls.Add(Me.LabelAccount)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TankEditor"
        Me.ShowInTaskbar = False
        Me.Text = "Edit Tank Details"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DataGridAppliances, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tank_appliancesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Appliance_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextSerial As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextComments4 As System.Windows.Forms.TextBox
    Friend WithEvents TextComments3 As System.Windows.Forms.TextBox
    Friend WithEvents TextComments2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextComments1 As System.Windows.Forms.TextBox
    Friend WithEvents TextIns5 As System.Windows.Forms.TextBox
    Friend WithEvents TextIns4 As System.Windows.Forms.TextBox
    Friend WithEvents TextIns3 As System.Windows.Forms.TextBox
    Friend WithEvents TextIns2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextIns1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextKFactor As System.Windows.Forms.TextBox
    Friend WithEvents TextTankDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents LabelTank As System.Windows.Forms.Label
    Friend WithEvents LabelAccount As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Tank_masterTableAdapter As BelmeNia.dataTableAdapters.tank_masterTableAdapter
    Friend WithEvents data As BelmeNia.data
    Friend WithEvents DateNextFill As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Appliance_masterTableAdapter As BelmeNia.dataTableAdapters.appliance_masterTableAdapter
    Friend WithEvents Tank_appliancesTableAdapter As BelmeNia.dataTableAdapters.tank_appliancesTableAdapter
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Appliance_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Tank_appliancesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DataGridAppliances As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonEdit As System.Windows.Forms.Button
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents ta_appliance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ta_desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ta_galperday As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ta_btu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tank_master2TableAdapter As BelmeNia.dataTableAdapters.tank_master2TableAdapter
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DateTimeHoldDate As System.Windows.Forms.DateTimePicker
End Class
