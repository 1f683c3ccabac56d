Partial Class FarmPlanning
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelAccount = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextPlanDesc = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ComboCropYear = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboFarm = New System.Windows.Forms.ComboBox()
        Me.ButtonClearFarm = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboField = New System.Windows.Forms.ComboBox()
        Me.ButtonClearField = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextAcres = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboCrop = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextYield = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextNppm = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextPppm = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextKppm = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextOM = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.TextNeededN = New System.Windows.Forms.TextBox()
        Me.TextNeededP = New System.Windows.Forms.TextBox()
        Me.TextNeededK = New System.Windows.Forms.TextBox()
        Me.LinkManure = New System.Windows.Forms.LinkLabel()
        Me.TextNManureCredit = New System.Windows.Forms.TextBox()
        Me.TextPManureCredit = New System.Windows.Forms.TextBox()
        Me.TextKManureCredit = New System.Windows.Forms.TextBox()
        Me.LinkPreviousCrop = New System.Windows.Forms.LinkLabel()
        Me.TextNCropCredit = New System.Windows.Forms.TextBox()
        Me.LinkStarters = New System.Windows.Forms.LinkLabel()
        Me.TextNStarterCredit = New System.Windows.Forms.TextBox()
        Me.TextPStarterCredit = New System.Windows.Forms.TextBox()
        Me.TextKStarterCredit = New System.Windows.Forms.TextBox()
        Me.StraightLine1 = New LineControls.Microsoft.Samples.StraightLine()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.TextNAC = New System.Windows.Forms.TextBox()
        Me.TextPAC = New System.Windows.Forms.TextBox()
        Me.TextKAC = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ComboFormula = New xRemoteInvoicing.BoundComboBox()
        Me.ComboLD = New System.Windows.Forms.ComboBox()
        Me.ComboBlended = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextPoundsPerAcre = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboStage = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.i0 = New System.Windows.Forms.Label()
        Me.TextRec0 = New System.Windows.Forms.TextBox()
        Me.i1 = New System.Windows.Forms.Label()
        Me.TextRec1 = New System.Windows.Forms.TextBox()
        Me.i2 = New System.Windows.Forms.Label()
        Me.TextRec2 = New System.Windows.Forms.TextBox()
        Me.i3 = New System.Windows.Forms.Label()
        Me.TextRec3 = New System.Windows.Forms.TextBox()
        Me.i4 = New System.Windows.Forms.Label()
        Me.TextRec4 = New System.Windows.Forms.TextBox()
        Me.i5 = New System.Windows.Forms.Label()
        Me.TextRec5 = New System.Windows.Forms.TextBox()
        Me.i6 = New System.Windows.Forms.Label()
        Me.TextRec6 = New System.Windows.Forms.TextBox()
        Me.i7 = New System.Windows.Forms.Label()
        Me.TextRec7 = New System.Windows.Forms.TextBox()
        Me.i8 = New System.Windows.Forms.Label()
        Me.TextRec8 = New System.Windows.Forms.TextBox()
        Me.i9 = New System.Windows.Forms.Label()
        Me.TextRec9 = New System.Windows.Forms.TextBox()
        Me.i10 = New System.Windows.Forms.Label()
        Me.TextRec10 = New System.Windows.Forms.TextBox()
        Me.i11 = New System.Windows.Forms.Label()
        Me.TextRec11 = New System.Windows.Forms.TextBox()
        Me.ButtonCalc = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboStarter = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextStarterRate = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboStarterStage = New System.Windows.Forms.ComboBox()
        Me.ButtonAddStarter = New System.Windows.Forms.Button()
        Me.DataGridFormula = New System.Windows.Forms.DataGridView()
        Me.DataGridProducts = New System.Windows.Forms.DataGridView()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboAddItem = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextRate = New System.Windows.Forms.TextBox()
        Me.ComboRateUOM = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextQuantity = New System.Windows.Forms.TextBox()
        Me.LabelQtyUOM = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboItemStage = New System.Windows.Forms.ComboBox()
        Me.ButtonAddItem = New System.Windows.Forms.Button()
        Me.ButtonDeleteItem = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboPriceLevel = New System.Windows.Forms.ComboBox()
        Me.ButtonClearPriceLevel = New System.Windows.Forms.Button()
        Me.StraightLine2 = New LineControls.Microsoft.Samples.StraightLine()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LabelTotalPrice = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.LabelPricePerAcre = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.LabelPricePerBushel = New System.Windows.Forms.Label()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.fd_formula = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fd_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fd_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fd_itemdesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fd_use = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_seq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_order = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_UA = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bd_QS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_US = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_use = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.bd_price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_starter = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.bd_stage = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bd_fertcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_weight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data = New BelmeNia.data()
        Me.Crop_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Crop_masterTableAdapter = New BelmeNia.dataTableAdapters.crop_masterTableAdapter()
        Me.Farm_masterTableAdapter = New BelmeNia.dataTableAdapters.farm_masterTableAdapter()
        Me.Field_masterTableAdapter = New BelmeNia.dataTableAdapters.field_masterTableAdapter()
        Me.Formula_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Formula_masterTableAdapter = New BelmeNia.dataTableAdapters.formula_masterTableAdapter()
        Me.Formula_detailBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Formula_detailTableAdapter = New BelmeNia.dataTableAdapters.formula_detailTableAdapter()
        Me.Item_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Item_masterTableAdapter = New BelmeNia.dataTableAdapters.item_masterTableAdapter()
        Me.Item_balanceBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Item_balanceTableAdapter = New BelmeNia.dataTableAdapters.item_balanceTableAdapter()
        Me.Item_sourceTableAdapter = New BelmeNia.dataTableAdapters.item_sourceTableAdapter()
        Me.Plan_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Plan_masterTableAdapter = New BelmeNia.dataTableAdapters.plan_masterTableAdapter()
        Me.Plan_detailBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Plan_detailTableAdapter = New BelmeNia.dataTableAdapters.plan_detailTableAdapter()
        Me.Starter_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Starter_masterTableAdapter = New BelmeNia.dataTableAdapters.starter_masterTableAdapter()
        Me.Unit_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Unit_masterTableAdapter = New BelmeNia.dataTableAdapters.unit_masterTableAdapter()
        Me.Plevel_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Plevel_masterTableAdapter = New BelmeNia.dataTableAdapters.plevel_masterTableAdapter()
        Me.ErrPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Blend = New System.Data.DataSet()
        Me.blend_detail = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.DataColumn6 = New System.Data.DataColumn()
        Me.DataColumn7 = New System.Data.DataColumn()
        Me.DataColumn8 = New System.Data.DataColumn()
        Me.DataColumn9 = New System.Data.DataColumn()
        Me.DataColumn10 = New System.Data.DataColumn()
        Me.DataColumn11 = New System.Data.DataColumn()
        Me.DataColumn12 = New System.Data.DataColumn()
        Me.DataColumn13 = New System.Data.DataColumn()
        Me.DataColumn14 = New System.Data.DataColumn()
        Me.DataColumn15 = New System.Data.DataColumn()
        Me.DataColumn16 = New System.Data.DataColumn()
        Me.DataColumn17 = New System.Data.DataColumn()
        Me.DataColumn18 = New System.Data.DataColumn()
        Me.DataColumn19 = New System.Data.DataColumn()
        Me.DataColumn20 = New System.Data.DataColumn()
        Me.DataColumn21 = New System.Data.DataColumn()
        Me.DataColumn22 = New System.Data.DataColumn()
        Me.DataColumn23 = New System.Data.DataColumn()
        Me.DataColumn24 = New System.Data.DataColumn()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridFormula, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Crop_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Formula_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Formula_detailBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Item_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Item_balanceBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Plan_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Plan_detailBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Starter_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Unit_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Plevel_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Blend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.blend_detail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Account:"
        '
        'LabelAccount
        '
        Me.LabelAccount.AutoSize = True
        Me.LabelAccount.Location = New System.Drawing.Point(100, 15)
        Me.LabelAccount.Name = "LabelAccount"
        Me.LabelAccount.Size = New System.Drawing.Size(0, 13)
        Me.LabelAccount.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Description:"
        '
        'TextPlanDesc
        '
        Me.TextPlanDesc.Location = New System.Drawing.Point(100, 38)
        Me.TextPlanDesc.Name = "TextPlanDesc"
        Me.TextPlanDesc.Size = New System.Drawing.Size(300, 20)
        Me.TextPlanDesc.TabIndex = 3
        Me.TextPlanDesc.MaxLength = 60
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(430, 41)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(63, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Crop Year:"
        '
        'ComboCropYear
        '
        Me.ComboCropYear.FormattingEnabled = True
        Me.ComboCropYear.Location = New System.Drawing.Point(500, 38)
        Me.ComboCropYear.Name = "ComboCropYear"
        Me.ComboCropYear.Size = New System.Drawing.Size(70, 21)
        Me.ComboCropYear.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Farm:"
        '
        'ComboFarm
        '
        Me.ComboFarm.DataSource = Me.Data.farm_master
        Me.ComboFarm.DisplayMember = "fm_desc"
        Me.ComboFarm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFarm.ValueMember = "fm_farm"
        Me.ComboFarm.FormattingEnabled = True
        Me.ComboFarm.Location = New System.Drawing.Point(100, 64)
        Me.ComboFarm.Name = "ComboFarm"
        Me.ComboFarm.Size = New System.Drawing.Size(240, 21)
        Me.ComboFarm.TabIndex = 7
        '
        'ButtonClearFarm
        '
        Me.ButtonClearFarm.Location = New System.Drawing.Point(346, 63)
        Me.ButtonClearFarm.Name = "ButtonClearFarm"
        Me.ButtonClearFarm.Size = New System.Drawing.Size(54, 23)
        Me.ButtonClearFarm.TabIndex = 8
        Me.ButtonClearFarm.Text = "Clear"
        Me.ButtonClearFarm.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(430, 67)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Field:"
        '
        'ComboField
        '
        Me.ComboField.DataSource = Me.Data.field_master
        Me.ComboField.DisplayMember = "fd_desc1"
        Me.ComboField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboField.ValueMember = "fd_field"
        Me.ComboField.FormattingEnabled = True
        Me.ComboField.Location = New System.Drawing.Point(500, 64)
        Me.ComboField.Name = "ComboField"
        Me.ComboField.Size = New System.Drawing.Size(240, 21)
        Me.ComboField.TabIndex = 10
        '
        'ButtonClearField
        '
        Me.ButtonClearField.Location = New System.Drawing.Point(746, 63)
        Me.ButtonClearField.Name = "ButtonClearField"
        Me.ButtonClearField.Size = New System.Drawing.Size(54, 23)
        Me.ButtonClearField.TabIndex = 11
        Me.ButtonClearField.Text = "Clear"
        Me.ButtonClearField.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 93)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Acres:"
        '
        'TextAcres
        '
        Me.TextAcres.Location = New System.Drawing.Point(100, 90)
        Me.TextAcres.Name = "TextAcres"
        Me.TextAcres.Size = New System.Drawing.Size(70, 20)
        Me.TextAcres.TabIndex = 13
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 120)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(836, 476)
        Me.TabControl1.TabIndex = 14
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(828, 450)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Needs and Formula"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DataGridProducts)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.ComboAddItem)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.TextRate)
        Me.TabPage2.Controls.Add(Me.ComboRateUOM)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.TextQuantity)
        Me.TabPage2.Controls.Add(Me.LabelQtyUOM)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.ComboItemStage)
        Me.TabPage2.Controls.Add(Me.ButtonAddItem)
        Me.TabPage2.Controls.Add(Me.ButtonDeleteItem)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.ComboPriceLevel)
        Me.TabPage2.Controls.Add(Me.ButtonClearPriceLevel)
        Me.TabPage2.Controls.Add(Me.StraightLine2)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.LabelTotalPrice)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.LabelPricePerAcre)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.LabelPricePerBushel)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(828, 450)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Products"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ComboCrop)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextYield)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TextNppm)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TextPppm)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.TextKppm)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.TextOM)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 186)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "Crop && Soil Test"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Crop:"
        '
        'ComboCrop
        '
        Me.ComboCrop.DataSource = Me.Crop_masterBindingSource
        Me.ComboCrop.DisplayMember = "cm_desc"
        Me.ComboCrop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCrop.ValueMember = "cm_crop"
        Me.ComboCrop.FormattingEnabled = True
        Me.ComboCrop.Location = New System.Drawing.Point(100, 22)
        Me.ComboCrop.Name = "ComboCrop"
        Me.ComboCrop.Size = New System.Drawing.Size(150, 21)
        Me.ComboCrop.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Yield / Acre:"
        '
        'TextYield
        '
        Me.TextYield.Location = New System.Drawing.Point(100, 48)
        Me.TextYield.Name = "TextYield"
        Me.TextYield.Size = New System.Drawing.Size(60, 20)
        Me.TextYield.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Soil Test (ppm)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 103)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "N:"
        '
        'TextNppm
        '
        Me.TextNppm.Location = New System.Drawing.Point(100, 100)
        Me.TextNppm.Name = "TextNppm"
        Me.TextNppm.Size = New System.Drawing.Size(60, 20)
        Me.TextNppm.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 129)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "P:"
        '
        'TextPppm
        '
        Me.TextPppm.Location = New System.Drawing.Point(100, 126)
        Me.TextPppm.Name = "TextPppm"
        Me.TextPppm.Size = New System.Drawing.Size(60, 20)
        Me.TextPppm.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 155)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "K:"
        '
        'TextKppm
        '
        Me.TextKppm.Location = New System.Drawing.Point(100, 152)
        Me.TextKppm.Name = "TextKppm"
        Me.TextKppm.Size = New System.Drawing.Size(60, 20)
        Me.TextKppm.TabIndex = 10
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(170, 103)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(33, 13)
        Me.Label27.TabIndex = 11
        Me.Label27.Text = "OM %:"
        '
        'TextOM
        '
        Me.TextOM.Location = New System.Drawing.Point(208, 100)
        Me.TextOM.Name = "TextOM"
        Me.TextOM.Size = New System.Drawing.Size(42, 20)
        Me.TextOM.TabIndex = 12
        Me.TextOM.Text = "0"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.Label60)
        Me.GroupBox4.Controls.Add(Me.TextNeededN)
        Me.GroupBox4.Controls.Add(Me.TextNeededP)
        Me.GroupBox4.Controls.Add(Me.TextNeededK)
        Me.GroupBox4.Controls.Add(Me.LinkManure)
        Me.GroupBox4.Controls.Add(Me.TextNManureCredit)
        Me.GroupBox4.Controls.Add(Me.TextPManureCredit)
        Me.GroupBox4.Controls.Add(Me.TextKManureCredit)
        Me.GroupBox4.Controls.Add(Me.LinkPreviousCrop)
        Me.GroupBox4.Controls.Add(Me.TextNCropCredit)
        Me.GroupBox4.Controls.Add(Me.LinkStarters)
        Me.GroupBox4.Controls.Add(Me.TextNStarterCredit)
        Me.GroupBox4.Controls.Add(Me.TextPStarterCredit)
        Me.GroupBox4.Controls.Add(Me.TextKStarterCredit)
        Me.GroupBox4.Controls.Add(Me.StraightLine1)
        Me.GroupBox4.Controls.Add(Me.Label59)
        Me.GroupBox4.Controls.Add(Me.TextNAC)
        Me.GroupBox4.Controls.Add(Me.TextPAC)
        Me.GroupBox4.Controls.Add(Me.TextKAC)
        Me.GroupBox4.Location = New System.Drawing.Point(272, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(550, 186)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.Text = "Nutrient Needs (LBS / Acre)"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(170, 18)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(9, 13)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "N"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(250, 18)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(9, 13)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "P"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(330, 18)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(9, 13)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "K"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(10, 37)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(69, 13)
        Me.Label60.TabIndex = 3
        Me.Label60.Text = "Crop Needs:"
        '
        'TextNeededN
        '
        Me.TextNeededN.Location = New System.Drawing.Point(150, 34)
        Me.TextNeededN.Name = "TextNeededN"
        Me.TextNeededN.Size = New System.Drawing.Size(60, 20)
        Me.TextNeededN.TabIndex = 4
        '
        'TextNeededP
        '
        Me.TextNeededP.Location = New System.Drawing.Point(230, 34)
        Me.TextNeededP.Name = "TextNeededP"
        Me.TextNeededP.Size = New System.Drawing.Size(60, 20)
        Me.TextNeededP.TabIndex = 5
        '
        'TextNeededK
        '
        Me.TextNeededK.Location = New System.Drawing.Point(310, 34)
        Me.TextNeededK.Name = "TextNeededK"
        Me.TextNeededK.Size = New System.Drawing.Size(60, 20)
        Me.TextNeededK.TabIndex = 6
        '
        'LinkManure
        '
        Me.LinkManure.AutoSize = True
        Me.LinkManure.Enabled = False
        Me.LinkManure.Location = New System.Drawing.Point(10, 63)
        Me.LinkManure.Name = "LinkManure"
        Me.LinkManure.Size = New System.Drawing.Size(81, 13)
        Me.LinkManure.TabIndex = 7
        Me.LinkManure.TabStop = True
        Me.LinkManure.Text = "Manure Credit:"
        '
        'TextNManureCredit
        '
        Me.TextNManureCredit.Location = New System.Drawing.Point(150, 60)
        Me.TextNManureCredit.Name = "TextNManureCredit"
        Me.TextNManureCredit.Size = New System.Drawing.Size(60, 20)
        Me.TextNManureCredit.TabIndex = 8
        Me.TextNManureCredit.ReadOnly = True
        '
        'TextPManureCredit
        '
        Me.TextPManureCredit.Location = New System.Drawing.Point(230, 60)
        Me.TextPManureCredit.Name = "TextPManureCredit"
        Me.TextPManureCredit.Size = New System.Drawing.Size(60, 20)
        Me.TextPManureCredit.TabIndex = 9
        Me.TextPManureCredit.ReadOnly = True
        '
        'TextKManureCredit
        '
        Me.TextKManureCredit.Location = New System.Drawing.Point(310, 60)
        Me.TextKManureCredit.Name = "TextKManureCredit"
        Me.TextKManureCredit.Size = New System.Drawing.Size(60, 20)
        Me.TextKManureCredit.TabIndex = 10
        Me.TextKManureCredit.ReadOnly = True
        '
        'LinkPreviousCrop
        '
        Me.LinkPreviousCrop.AutoSize = True
        Me.LinkPreviousCrop.Enabled = False
        Me.LinkPreviousCrop.Location = New System.Drawing.Point(10, 89)
        Me.LinkPreviousCrop.Name = "LinkPreviousCrop"
        Me.LinkPreviousCrop.Size = New System.Drawing.Size(114, 13)
        Me.LinkPreviousCrop.TabIndex = 11
        Me.LinkPreviousCrop.TabStop = True
        Me.LinkPreviousCrop.Text = "Previous Crop Credit:"
        '
        'TextNCropCredit
        '
        Me.TextNCropCredit.Location = New System.Drawing.Point(150, 86)
        Me.TextNCropCredit.Name = "TextNCropCredit"
        Me.TextNCropCredit.Size = New System.Drawing.Size(60, 20)
        Me.TextNCropCredit.TabIndex = 12
        Me.TextNCropCredit.ReadOnly = True
        '
        'LinkStarters
        '
        Me.LinkStarters.AutoSize = True
        Me.LinkStarters.Location = New System.Drawing.Point(10, 115)
        Me.LinkStarters.Name = "LinkStarters"
        Me.LinkStarters.Size = New System.Drawing.Size(75, 13)
        Me.LinkStarters.TabIndex = 13
        Me.LinkStarters.TabStop = True
        Me.LinkStarters.Text = "Starter Credit:"
        '
        'TextNStarterCredit
        '
        Me.TextNStarterCredit.Location = New System.Drawing.Point(150, 112)
        Me.TextNStarterCredit.Name = "TextNStarterCredit"
        Me.TextNStarterCredit.Size = New System.Drawing.Size(60, 20)
        Me.TextNStarterCredit.TabIndex = 14
        Me.TextNStarterCredit.ReadOnly = True
        '
        'TextPStarterCredit
        '
        Me.TextPStarterCredit.Location = New System.Drawing.Point(230, 112)
        Me.TextPStarterCredit.Name = "TextPStarterCredit"
        Me.TextPStarterCredit.Size = New System.Drawing.Size(60, 20)
        Me.TextPStarterCredit.TabIndex = 15
        Me.TextPStarterCredit.ReadOnly = True
        '
        'TextKStarterCredit
        '
        Me.TextKStarterCredit.Location = New System.Drawing.Point(310, 112)
        Me.TextKStarterCredit.Name = "TextKStarterCredit"
        Me.TextKStarterCredit.Size = New System.Drawing.Size(60, 20)
        Me.TextKStarterCredit.TabIndex = 16
        Me.TextKStarterCredit.ReadOnly = True
        '
        'StraightLine1
        '
        Me.StraightLine1.AntiAlias = True
        Me.StraightLine1.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine1.ForeColor = System.Drawing.Color.Silver
        Me.StraightLine1.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Horizontal
        Me.StraightLine1.Location = New System.Drawing.Point(10, 136)
        Me.StraightLine1.Name = "StraightLine1"
        Me.StraightLine1.Size = New System.Drawing.Size(360, 10)
        Me.StraightLine1.TabIndex = 17
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(10, 153)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(87, 13)
        Me.Label59.TabIndex = 18
        Me.Label59.Text = "After Credits:"
        '
        'TextNAC
        '
        Me.TextNAC.Location = New System.Drawing.Point(150, 150)
        Me.TextNAC.Name = "TextNAC"
        Me.TextNAC.Size = New System.Drawing.Size(60, 20)
        Me.TextNAC.TabIndex = 19
        Me.TextNAC.ReadOnly = True
        '
        'TextPAC
        '
        Me.TextPAC.Location = New System.Drawing.Point(230, 150)
        Me.TextPAC.Name = "TextPAC"
        Me.TextPAC.Size = New System.Drawing.Size(60, 20)
        Me.TextPAC.TabIndex = 20
        Me.TextPAC.ReadOnly = True
        '
        'TextKAC
        '
        Me.TextKAC.Location = New System.Drawing.Point(310, 150)
        Me.TextKAC.Name = "TextKAC"
        Me.TextKAC.Size = New System.Drawing.Size(60, 20)
        Me.TextKAC.TabIndex = 21
        Me.TextKAC.ReadOnly = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.ComboFormula)
        Me.GroupBox2.Controls.Add(Me.ComboLD)
        Me.GroupBox2.Controls.Add(Me.ComboBlended)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.TextPoundsPerAcre)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.ComboStage)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.i0)
        Me.GroupBox2.Controls.Add(Me.TextRec0)
        Me.GroupBox2.Controls.Add(Me.i1)
        Me.GroupBox2.Controls.Add(Me.TextRec1)
        Me.GroupBox2.Controls.Add(Me.i2)
        Me.GroupBox2.Controls.Add(Me.TextRec2)
        Me.GroupBox2.Controls.Add(Me.i3)
        Me.GroupBox2.Controls.Add(Me.TextRec3)
        Me.GroupBox2.Controls.Add(Me.i4)
        Me.GroupBox2.Controls.Add(Me.TextRec4)
        Me.GroupBox2.Controls.Add(Me.i5)
        Me.GroupBox2.Controls.Add(Me.TextRec5)
        Me.GroupBox2.Controls.Add(Me.i6)
        Me.GroupBox2.Controls.Add(Me.TextRec6)
        Me.GroupBox2.Controls.Add(Me.i7)
        Me.GroupBox2.Controls.Add(Me.TextRec7)
        Me.GroupBox2.Controls.Add(Me.i8)
        Me.GroupBox2.Controls.Add(Me.TextRec8)
        Me.GroupBox2.Controls.Add(Me.i9)
        Me.GroupBox2.Controls.Add(Me.TextRec9)
        Me.GroupBox2.Controls.Add(Me.i10)
        Me.GroupBox2.Controls.Add(Me.TextRec10)
        Me.GroupBox2.Controls.Add(Me.i11)
        Me.GroupBox2.Controls.Add(Me.TextRec11)
        Me.GroupBox2.Controls.Add(Me.ButtonCalc)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.ComboStarter)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.TextStarterRate)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.ComboStarterStage)
        Me.GroupBox2.Controls.Add(Me.ButtonAddStarter)
        Me.GroupBox2.Controls.Add(Me.DataGridFormula)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 198)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(816, 246)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.Text = "Blend"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(51, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Formula:"
        '
        'ComboFormula
        '
        Me.ComboFormula.DataSource = Me.Formula_masterBindingSource
        Me.ComboFormula.DisplayMember = "fm_desc"
        Me.ComboFormula.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFormula.ValueMember = "fm_formula"
        Me.ComboFormula.FormattingEnabled = True
        Me.ComboFormula.Location = New System.Drawing.Point(100, 22)
        Me.ComboFormula.Name = "ComboFormula"
        Me.ComboFormula.Size = New System.Drawing.Size(200, 21)
        Me.ComboFormula.TabIndex = 1
        '
        'ComboLD
        '
        Me.ComboLD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLD.Items.AddRange(New Object() {"DRY", "LIQUID"})
        Me.ComboLD.FormattingEnabled = True
        Me.ComboLD.Location = New System.Drawing.Point(306, 22)
        Me.ComboLD.Name = "ComboLD"
        Me.ComboLD.Size = New System.Drawing.Size(70, 21)
        Me.ComboLD.TabIndex = 2
        '
        'ComboBlended
        '
        Me.ComboBlended.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBlended.Items.AddRange(New Object() {"Blend by Units / Acre", "Blend by Pounds or Gallons / Acre", "Blend by Guaranteed Analysis"})
        Me.ComboBlended.FormattingEnabled = True
        Me.ComboBlended.Location = New System.Drawing.Point(100, 49)
        Me.ComboBlended.Name = "ComboBlended"
        Me.ComboBlended.Size = New System.Drawing.Size(200, 21)
        Me.ComboBlended.TabIndex = 3
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(306, 52)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(69, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "LBS / Acre:"
        '
        'TextPoundsPerAcre
        '
        Me.TextPoundsPerAcre.Location = New System.Drawing.Point(376, 49)
        Me.TextPoundsPerAcre.Name = "TextPoundsPerAcre"
        Me.TextPoundsPerAcre.Size = New System.Drawing.Size(50, 20)
        Me.TextPoundsPerAcre.TabIndex = 5
        Me.TextPoundsPerAcre.Enabled = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 79)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Stage:"
        '
        'ComboStage
        '
        Me.ComboStage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStage.Items.AddRange(New Object() {"At Planting", "Pre-Plant", "Side Dress"})
        Me.ComboStage.FormattingEnabled = True
        Me.ComboStage.Location = New System.Drawing.Point(100, 76)
        Me.ComboStage.Name = "ComboStage"
        Me.ComboStage.Size = New System.Drawing.Size(120, 21)
        Me.ComboStage.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(183, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Recommendation (units / acre):"
        '
        'i0
        '
        Me.i0.Location = New System.Drawing.Point(10, 124)
        Me.i0.Name = "i0"
        Me.i0.Size = New System.Drawing.Size(60, 13)
        Me.i0.TabIndex = 9
        Me.i0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextRec0
        '
        Me.TextRec0.Location = New System.Drawing.Point(10, 139)
        Me.TextRec0.Name = "TextRec0"
        Me.TextRec0.Size = New System.Drawing.Size(60, 20)
        Me.TextRec0.TabIndex = 10
        Me.TextRec0.Enabled = False
        '
        'i1
        '
        Me.i1.Location = New System.Drawing.Point(78, 124)
        Me.i1.Name = "i1"
        Me.i1.Size = New System.Drawing.Size(60, 13)
        Me.i1.TabIndex = 11
        Me.i1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextRec1
        '
        Me.TextRec1.Location = New System.Drawing.Point(78, 139)
        Me.TextRec1.Name = "TextRec1"
        Me.TextRec1.Size = New System.Drawing.Size(60, 20)
        Me.TextRec1.TabIndex = 12
        Me.TextRec1.Enabled = False
        '
        'i2
        '
        Me.i2.Location = New System.Drawing.Point(146, 124)
        Me.i2.Name = "i2"
        Me.i2.Size = New System.Drawing.Size(60, 13)
        Me.i2.TabIndex = 13
        Me.i2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextRec2
        '
        Me.TextRec2.Location = New System.Drawing.Point(146, 139)
        Me.TextRec2.Name = "TextRec2"
        Me.TextRec2.Size = New System.Drawing.Size(60, 20)
        Me.TextRec2.TabIndex = 14
        Me.TextRec2.Enabled = False
        '
        'i3
        '
        Me.i3.Location = New System.Drawing.Point(214, 124)
        Me.i3.Name = "i3"
        Me.i3.Size = New System.Drawing.Size(60, 13)
        Me.i3.TabIndex = 15
        Me.i3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextRec3
        '
        Me.TextRec3.Location = New System.Drawing.Point(214, 139)
        Me.TextRec3.Name = "TextRec3"
        Me.TextRec3.Size = New System.Drawing.Size(60, 20)
        Me.TextRec3.TabIndex = 16
        Me.TextRec3.Enabled = False
        '
        'i4
        '
        Me.i4.Location = New System.Drawing.Point(282, 124)
        Me.i4.Name = "i4"
        Me.i4.Size = New System.Drawing.Size(60, 13)
        Me.i4.TabIndex = 17
        Me.i4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextRec4
        '
        Me.TextRec4.Location = New System.Drawing.Point(282, 139)
        Me.TextRec4.Name = "TextRec4"
        Me.TextRec4.Size = New System.Drawing.Size(60, 20)
        Me.TextRec4.TabIndex = 18
        Me.TextRec4.Enabled = False
        '
        'i5
        '
        Me.i5.Location = New System.Drawing.Point(350, 124)
        Me.i5.Name = "i5"
        Me.i5.Size = New System.Drawing.Size(60, 13)
        Me.i5.TabIndex = 19
        Me.i5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextRec5
        '
        Me.TextRec5.Location = New System.Drawing.Point(350, 139)
        Me.TextRec5.Name = "TextRec5"
        Me.TextRec5.Size = New System.Drawing.Size(60, 20)
        Me.TextRec5.TabIndex = 20
        Me.TextRec5.Enabled = False
        '
        'i6
        '
        Me.i6.Location = New System.Drawing.Point(10, 166)
        Me.i6.Name = "i6"
        Me.i6.Size = New System.Drawing.Size(60, 13)
        Me.i6.TabIndex = 21
        Me.i6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextRec6
        '
        Me.TextRec6.Location = New System.Drawing.Point(10, 181)
        Me.TextRec6.Name = "TextRec6"
        Me.TextRec6.Size = New System.Drawing.Size(60, 20)
        Me.TextRec6.TabIndex = 22
        Me.TextRec6.Enabled = False
        '
        'i7
        '
        Me.i7.Location = New System.Drawing.Point(78, 166)
        Me.i7.Name = "i7"
        Me.i7.Size = New System.Drawing.Size(60, 13)
        Me.i7.TabIndex = 23
        Me.i7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextRec7
        '
        Me.TextRec7.Location = New System.Drawing.Point(78, 181)
        Me.TextRec7.Name = "TextRec7"
        Me.TextRec7.Size = New System.Drawing.Size(60, 20)
        Me.TextRec7.TabIndex = 24
        Me.TextRec7.Enabled = False
        '
        'i8
        '
        Me.i8.Location = New System.Drawing.Point(146, 166)
        Me.i8.Name = "i8"
        Me.i8.Size = New System.Drawing.Size(60, 13)
        Me.i8.TabIndex = 25
        Me.i8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextRec8
        '
        Me.TextRec8.Location = New System.Drawing.Point(146, 181)
        Me.TextRec8.Name = "TextRec8"
        Me.TextRec8.Size = New System.Drawing.Size(60, 20)
        Me.TextRec8.TabIndex = 26
        Me.TextRec8.Enabled = False
        '
        'i9
        '
        Me.i9.Location = New System.Drawing.Point(214, 166)
        Me.i9.Name = "i9"
        Me.i9.Size = New System.Drawing.Size(60, 13)
        Me.i9.TabIndex = 27
        Me.i9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextRec9
        '
        Me.TextRec9.Location = New System.Drawing.Point(214, 181)
        Me.TextRec9.Name = "TextRec9"
        Me.TextRec9.Size = New System.Drawing.Size(60, 20)
        Me.TextRec9.TabIndex = 28
        Me.TextRec9.Enabled = False
        '
        'i10
        '
        Me.i10.Location = New System.Drawing.Point(282, 166)
        Me.i10.Name = "i10"
        Me.i10.Size = New System.Drawing.Size(60, 13)
        Me.i10.TabIndex = 29
        Me.i10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextRec10
        '
        Me.TextRec10.Location = New System.Drawing.Point(282, 181)
        Me.TextRec10.Name = "TextRec10"
        Me.TextRec10.Size = New System.Drawing.Size(60, 20)
        Me.TextRec10.TabIndex = 30
        Me.TextRec10.Enabled = False
        '
        'i11
        '
        Me.i11.Location = New System.Drawing.Point(350, 166)
        Me.i11.Name = "i11"
        Me.i11.Size = New System.Drawing.Size(60, 13)
        Me.i11.TabIndex = 31
        Me.i11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextRec11
        '
        Me.TextRec11.Location = New System.Drawing.Point(350, 181)
        Me.TextRec11.Name = "TextRec11"
        Me.TextRec11.Size = New System.Drawing.Size(60, 20)
        Me.TextRec11.TabIndex = 32
        Me.TextRec11.Enabled = False
        '
        'ButtonCalc
        '
        Me.ButtonCalc.Location = New System.Drawing.Point(230, 75)
        Me.ButtonCalc.Name = "ButtonCalc"
        Me.ButtonCalc.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCalc.TabIndex = 33
        Me.ButtonCalc.Text = "&Calculate"
        Me.ButtonCalc.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 216)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(51, 13)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "Starter:"
        '
        'ComboStarter
        '
        Me.ComboStarter.DataSource = Me.Starter_masterBindingSource
        Me.ComboStarter.DisplayMember = "sm_item"
        Me.ComboStarter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStarter.ValueMember = "sm_item"
        Me.ComboStarter.FormattingEnabled = True
        Me.ComboStarter.Location = New System.Drawing.Point(56, 213)
        Me.ComboStarter.Name = "ComboStarter"
        Me.ComboStarter.Size = New System.Drawing.Size(100, 21)
        Me.ComboStarter.TabIndex = 35
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(162, 216)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 13)
        Me.Label26.TabIndex = 36
        Me.Label26.Text = "LBS / Acre:"
        '
        'TextStarterRate
        '
        Me.TextStarterRate.Location = New System.Drawing.Point(228, 213)
        Me.TextStarterRate.Name = "TextStarterRate"
        Me.TextStarterRate.Size = New System.Drawing.Size(40, 20)
        Me.TextStarterRate.TabIndex = 37
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(440, 216)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(87, 13)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Starter Stage:"
        '
        'ComboStarterStage
        '
        Me.ComboStarterStage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStarterStage.Items.AddRange(New Object() {"At Planting", "Pre-Plant", "Side Dress"})
        Me.ComboStarterStage.FormattingEnabled = True
        Me.ComboStarterStage.Location = New System.Drawing.Point(520, 213)
        Me.ComboStarterStage.Name = "ComboStarterStage"
        Me.ComboStarterStage.Size = New System.Drawing.Size(100, 21)
        Me.ComboStarterStage.TabIndex = 39
        '
        'ButtonAddStarter
        '
        Me.ButtonAddStarter.Location = New System.Drawing.Point(626, 211)
        Me.ButtonAddStarter.Name = "ButtonAddStarter"
        Me.ButtonAddStarter.Size = New System.Drawing.Size(80, 23)
        Me.ButtonAddStarter.TabIndex = 40
        Me.ButtonAddStarter.Text = "Add &Starter"
        Me.ButtonAddStarter.UseVisualStyleBackColor = True
        '
        'DataGridFormula
        '
        Me.DataGridFormula.AllowUserToAddRows = False
        Me.DataGridFormula.AllowUserToDeleteRows = False
        Me.DataGridFormula.AutoGenerateColumns = False
        Me.DataGridFormula.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridFormula.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fd_formula, Me.fd_item, Me.fd_type, Me.fd_itemdesc, Me.fd_use})
        Me.DataGridFormula.DataSource = Me.Formula_detailBindingSource
        Me.DataGridFormula.Location = New System.Drawing.Point(440, 22)
        Me.DataGridFormula.ReadOnly = True
        Me.DataGridFormula.RowHeadersVisible = False
        Me.DataGridFormula.Name = "DataGridFormula"
        Me.DataGridFormula.Size = New System.Drawing.Size(366, 180)
        Me.DataGridFormula.TabIndex = 41
        '
        'DataGridProducts
        '
        Me.DataGridProducts.AllowUserToAddRows = False
        Me.DataGridProducts.AllowUserToDeleteRows = False
        Me.DataGridProducts.AutoGenerateColumns = False
        Me.DataGridProducts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridProducts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.bd_seq, Me.bd_order, Me.bd_item, Me.DataGridViewTextBoxColumn1, Me.bd_rate, Me.bd_UA, Me.bd_QS, Me.bd_US, Me.bd_use, Me.bd_price, Me.bd_starter, Me.bd_stage, Me.bd_fertcode, Me.bd_weight})
        Me.DataGridProducts.DataMember = "blend_detail"
        Me.DataGridProducts.DataSource = Me.Blend
        Me.DataGridProducts.Location = New System.Drawing.Point(6, 6)
        Me.DataGridProducts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridProducts.Name = "DataGridProducts"
        Me.DataGridProducts.Size = New System.Drawing.Size(816, 300)
        Me.DataGridProducts.TabIndex = 0
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 318)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(33, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "Item:"
        '
        'ComboAddItem
        '
        Me.ComboAddItem.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboAddItem.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboAddItem.DataSource = Me.Item_masterBindingSource
        Me.ComboAddItem.DisplayMember = "im_desc"
        Me.ComboAddItem.ValueMember = "im_item"
        Me.ComboAddItem.FormattingEnabled = True
        Me.ComboAddItem.Location = New System.Drawing.Point(60, 315)
        Me.ComboAddItem.Name = "ComboAddItem"
        Me.ComboAddItem.Size = New System.Drawing.Size(200, 21)
        Me.ComboAddItem.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(266, 318)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(33, 13)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Rate:"
        '
        'TextRate
        '
        Me.TextRate.Location = New System.Drawing.Point(302, 315)
        Me.TextRate.Name = "TextRate"
        Me.TextRate.Size = New System.Drawing.Size(50, 20)
        Me.TextRate.TabIndex = 4
        '
        'ComboRateUOM
        '
        Me.ComboRateUOM.DataSource = Me.Unit_masterBindingSource
        Me.ComboRateUOM.DisplayMember = "um_unit"
        Me.ComboRateUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRateUOM.ValueMember = "um_unit"
        Me.ComboRateUOM.FormattingEnabled = True
        Me.ComboRateUOM.Location = New System.Drawing.Point(358, 315)
        Me.ComboRateUOM.Name = "ComboRateUOM"
        Me.ComboRateUOM.Size = New System.Drawing.Size(60, 21)
        Me.ComboRateUOM.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(424, 318)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Quantity:"
        '
        'TextQuantity
        '
        Me.TextQuantity.Location = New System.Drawing.Point(478, 315)
        Me.TextQuantity.Name = "TextQuantity"
        Me.TextQuantity.Size = New System.Drawing.Size(50, 20)
        Me.TextQuantity.TabIndex = 7
        '
        'LabelQtyUOM
        '
        Me.LabelQtyUOM.Location = New System.Drawing.Point(532, 318)
        Me.LabelQtyUOM.Name = "LabelQtyUOM"
        Me.LabelQtyUOM.Size = New System.Drawing.Size(40, 13)
        Me.LabelQtyUOM.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(576, 318)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Stage:"
        '
        'ComboItemStage
        '
        Me.ComboItemStage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboItemStage.Items.AddRange(New Object() {"At Planting", "Pre-Plant", "Side Dress"})
        Me.ComboItemStage.FormattingEnabled = True
        Me.ComboItemStage.Location = New System.Drawing.Point(616, 315)
        Me.ComboItemStage.Name = "ComboItemStage"
        Me.ComboItemStage.Size = New System.Drawing.Size(100, 21)
        Me.ComboItemStage.TabIndex = 10
        '
        'ButtonAddItem
        '
        Me.ButtonAddItem.Location = New System.Drawing.Point(722, 314)
        Me.ButtonAddItem.Name = "ButtonAddItem"
        Me.ButtonAddItem.Size = New System.Drawing.Size(48, 23)
        Me.ButtonAddItem.TabIndex = 11
        Me.ButtonAddItem.Text = "&Add"
        Me.ButtonAddItem.UseVisualStyleBackColor = True
        '
        'ButtonDeleteItem
        '
        Me.ButtonDeleteItem.Location = New System.Drawing.Point(774, 314)
        Me.ButtonDeleteItem.Name = "ButtonDeleteItem"
        Me.ButtonDeleteItem.Size = New System.Drawing.Size(48, 23)
        Me.ButtonDeleteItem.TabIndex = 12
        Me.ButtonDeleteItem.Enabled = False
        Me.ButtonDeleteItem.Text = "&Delete"
        Me.ButtonDeleteItem.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 350)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(75, 13)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "Price Level:"
        '
        'ComboPriceLevel
        '
        Me.ComboPriceLevel.DataSource = Me.Plevel_masterBindingSource
        Me.ComboPriceLevel.DisplayMember = "pm_description"
        Me.ComboPriceLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPriceLevel.ValueMember = "pm_pricetype"
        Me.ComboPriceLevel.FormattingEnabled = True
        Me.ComboPriceLevel.Location = New System.Drawing.Point(80, 347)
        Me.ComboPriceLevel.Name = "ComboPriceLevel"
        Me.ComboPriceLevel.Size = New System.Drawing.Size(180, 21)
        Me.ComboPriceLevel.TabIndex = 14
        '
        'ButtonClearPriceLevel
        '
        Me.ButtonClearPriceLevel.Location = New System.Drawing.Point(266, 346)
        Me.ButtonClearPriceLevel.Name = "ButtonClearPriceLevel"
        Me.ButtonClearPriceLevel.Size = New System.Drawing.Size(54, 23)
        Me.ButtonClearPriceLevel.TabIndex = 15
        Me.ButtonClearPriceLevel.Text = "Clear"
        Me.ButtonClearPriceLevel.UseVisualStyleBackColor = True
        '
        'StraightLine2
        '
        Me.StraightLine2.AntiAlias = True
        Me.StraightLine2.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine2.ForeColor = System.Drawing.Color.Silver
        Me.StraightLine2.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Horizontal
        Me.StraightLine2.Location = New System.Drawing.Point(6, 376)
        Me.StraightLine2.Name = "StraightLine2"
        Me.StraightLine2.Size = New System.Drawing.Size(816, 10)
        Me.StraightLine2.TabIndex = 16
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(560, 394)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(75, 13)
        Me.Label25.TabIndex = 17
        Me.Label25.Text = "Total Price:"
        '
        'LabelTotalPrice
        '
        Me.LabelTotalPrice.Location = New System.Drawing.Point(680, 394)
        Me.LabelTotalPrice.Name = "LabelTotalPrice"
        Me.LabelTotalPrice.Size = New System.Drawing.Size(140, 13)
        Me.LabelTotalPrice.TabIndex = 18
        Me.LabelTotalPrice.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(560, 412)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(81, 13)
        Me.Label28.TabIndex = 19
        Me.Label28.Text = "Price / Acre:"
        '
        'LabelPricePerAcre
        '
        Me.LabelPricePerAcre.Location = New System.Drawing.Point(680, 412)
        Me.LabelPricePerAcre.Name = "LabelPricePerAcre"
        Me.LabelPricePerAcre.Size = New System.Drawing.Size(140, 13)
        Me.LabelPricePerAcre.TabIndex = 20
        Me.LabelPricePerAcre.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(560, 430)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(93, 13)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Price / Bushel:"
        '
        'LabelPricePerBushel
        '
        Me.LabelPricePerBushel.Location = New System.Drawing.Point(680, 430)
        Me.LabelPricePerBushel.Name = "LabelPricePerBushel"
        Me.LabelPricePerBushel.Size = New System.Drawing.Size(140, 13)
        Me.LabelPricePerBushel.TabIndex = 22
        Me.LabelPricePerBushel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Location = New System.Drawing.Point(611, 605)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrint.TabIndex = 15
        Me.ButtonPrint.Enabled = False
        Me.ButtonPrint.Text = "&Print"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(692, 605)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 16
        Me.ButtonSave.Text = "&Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(773, 605)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 17
        Me.ButtonClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonClose.Text = "&Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'fd_formula
        '
        Me.fd_formula.DataPropertyName = "fd_formula"
        Me.fd_formula.HeaderText = "Formula"
        Me.fd_formula.Visible = False
        Me.fd_formula.Name = "fd_formula"
        Me.fd_formula.Width = 50
        '
        'fd_item
        '
        Me.fd_item.DataPropertyName = "fd_item"
        Me.fd_item.HeaderText = "Item"
        Me.fd_item.Name = "fd_item"
        Me.fd_item.Width = 70
        '
        'fd_type
        '
        Me.fd_type.DataPropertyName = "fd_ftype"
        Me.fd_type.HeaderText = "Type"
        Me.fd_type.Name = "fd_type"
        Me.fd_type.Width = 40
        '
        'fd_itemdesc
        '
        Me.fd_itemdesc.HeaderText = "Description"
        Me.fd_itemdesc.Name = "fd_itemdesc"
        Me.fd_itemdesc.Width = 180
        '
        'fd_use
        '
        Me.fd_use.DataPropertyName = "fd_use"
        Me.fd_use.HeaderText = "Use"
        Me.fd_use.Name = "fd_use"
        Me.fd_use.Width = 40
        '
        'bd_seq
        '
        Me.bd_seq.DataPropertyName = "bd_seq"
        Me.bd_seq.HeaderText = "Seq"
        Me.bd_seq.Visible = False
        Me.bd_seq.Name = "bd_seq"
        Me.bd_seq.Width = 40
        '
        'bd_order
        '
        Me.bd_order.DataPropertyName = "bd_order"
        Me.bd_order.HeaderText = "Order"
        Me.bd_order.Visible = False
        Me.bd_order.Name = "bd_order"
        Me.bd_order.Width = 40
        '
        'bd_item
        '
        Me.bd_item.DataPropertyName = "bd_item"
        Me.bd_item.HeaderText = "Item"
        Me.bd_item.ReadOnly = True
        Me.bd_item.Name = "bd_item"
        Me.bd_item.Width = 70
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "bd_desc"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 170
        '
        'bd_rate
        '
        Me.bd_rate.DataPropertyName = "bd_rate"
        Me.bd_rate.HeaderText = "Rate"
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.bd_rate.DefaultCellStyle = DataGridViewCellStyle1
        Me.bd_rate.Name = "bd_rate"
        Me.bd_rate.Width = 60
        '
        'bd_UA
        '
        Me.bd_UA.DataPropertyName = "bd_UA"
        Me.bd_UA.DataSource = Me.Unit_masterBindingSource
        Me.bd_UA.DisplayMember = "um_unit"
        Me.bd_UA.HeaderText = "Unit"
        Me.bd_UA.ValueMember = "um_unit"
        Me.bd_UA.Name = "bd_UA"
        Me.bd_UA.Width = 55
        '
        'bd_QS
        '
        Me.bd_QS.DataPropertyName = "bd_QS"
        Me.bd_QS.HeaderText = "Quantity"
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.bd_QS.DefaultCellStyle = DataGridViewCellStyle2
        Me.bd_QS.Name = "bd_QS"
        Me.bd_QS.Width = 70
        '
        'bd_US
        '
        Me.bd_US.DataPropertyName = "bd_US"
        Me.bd_US.HeaderText = "Unit"
        Me.bd_US.ReadOnly = True
        Me.bd_US.Name = "bd_US"
        Me.bd_US.Width = 45
        '
        'bd_use
        '
        Me.bd_use.DataPropertyName = "bd_use"
        Me.bd_use.HeaderText = "Use"
        Me.bd_use.Name = "bd_use"
        Me.bd_use.Width = 35
        '
        'bd_price
        '
        Me.bd_price.DataPropertyName = "bd_price"
        Me.bd_price.HeaderText = "Price"
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.bd_price.DefaultCellStyle = DataGridViewCellStyle3
        Me.bd_price.Name = "bd_price"
        Me.bd_price.Width = 65
        '
        'bd_starter
        '
        Me.bd_starter.DataPropertyName = "bd_starter"
        Me.bd_starter.HeaderText = "Starter"
        Me.bd_starter.ReadOnly = True
        Me.bd_starter.Name = "bd_starter"
        Me.bd_starter.Width = 45
        '
        'bd_stage
        '
        Me.bd_stage.DataPropertyName = "bd_stage"
        Me.bd_stage.HeaderText = "Stage"
        Me.bd_stage.Items.AddRange(New Object() {"At Planting", "Pre-Plant", "Side Dress"})
        Me.bd_stage.Name = "bd_stage"
        Me.bd_stage.Width = 85
        '
        'bd_fertcode
        '
        Me.bd_fertcode.DataPropertyName = "bd_code"
        Me.bd_fertcode.HeaderText = "Code"
        Me.bd_fertcode.ReadOnly = True
        Me.bd_fertcode.Name = "bd_fertcode"
        Me.bd_fertcode.Width = 40
        '
        'bd_weight
        '
        Me.bd_weight.DataPropertyName = "bd_weight"
        Me.bd_weight.HeaderText = "Weight"
        Me.bd_weight.ReadOnly = True
        Me.bd_weight.Visible = False
        Me.bd_weight.Name = "bd_weight"
        Me.bd_weight.Width = 50
        '
        'Data
        '
        Me.Data.DataSetName = "data"
        Me.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Crop_masterBindingSource
        '
        Me.Crop_masterBindingSource.DataMember = "crop_master"
        Me.Crop_masterBindingSource.DataSource = Me.Data
        '
        'Crop_masterTableAdapter
        '
        Me.Crop_masterTableAdapter.ClearBeforeFill = True
        '
        'Farm_masterTableAdapter
        '
        Me.Farm_masterTableAdapter.ClearBeforeFill = True
        '
        'Field_masterTableAdapter
        '
        Me.Field_masterTableAdapter.ClearBeforeFill = True
        '
        'Formula_masterBindingSource
        '
        Me.Formula_masterBindingSource.DataMember = "formula_master"
        Me.Formula_masterBindingSource.DataSource = Me.Data
        '
        'Formula_masterTableAdapter
        '
        Me.Formula_masterTableAdapter.ClearBeforeFill = True
        '
        'Formula_detailBindingSource
        '
        Me.Formula_detailBindingSource.DataMember = "formula_detail"
        Me.Formula_detailBindingSource.DataSource = Me.Data
        '
        'Formula_detailTableAdapter
        '
        Me.Formula_detailTableAdapter.ClearBeforeFill = True
        '
        'Item_masterBindingSource
        '
        Me.Item_masterBindingSource.DataMember = "item_master"
        Me.Item_masterBindingSource.DataSource = Me.Data
        '
        'Item_masterTableAdapter
        '
        Me.Item_masterTableAdapter.ClearBeforeFill = True
        '
        'Item_balanceBindingSource
        '
        Me.Item_balanceBindingSource.DataMember = "item_balance"
        Me.Item_balanceBindingSource.DataSource = Me.Data
        '
        'Item_balanceTableAdapter
        '
        Me.Item_balanceTableAdapter.ClearBeforeFill = True
        '
        'Item_sourceTableAdapter
        '
        Me.Item_sourceTableAdapter.ClearBeforeFill = True
        '
        'Plan_masterBindingSource
        '
        Me.Plan_masterBindingSource.DataMember = "plan_master"
        Me.Plan_masterBindingSource.DataSource = Me.Data
        '
        'Plan_masterTableAdapter
        '
        Me.Plan_masterTableAdapter.ClearBeforeFill = True
        '
        'Plan_detailBindingSource
        '
        Me.Plan_detailBindingSource.DataMember = "plan_detail"
        Me.Plan_detailBindingSource.DataSource = Me.Data
        '
        'Plan_detailTableAdapter
        '
        Me.Plan_detailTableAdapter.ClearBeforeFill = True
        '
        'Starter_masterBindingSource
        '
        Me.Starter_masterBindingSource.DataMember = "starter_master"
        Me.Starter_masterBindingSource.DataSource = Me.Data
        '
        'Starter_masterTableAdapter
        '
        Me.Starter_masterTableAdapter.ClearBeforeFill = True
        '
        'Unit_masterBindingSource
        '
        Me.Unit_masterBindingSource.DataMember = "unit_master"
        Me.Unit_masterBindingSource.DataSource = Me.Data
        '
        'Unit_masterTableAdapter
        '
        Me.Unit_masterTableAdapter.ClearBeforeFill = True
        '
        'Plevel_masterBindingSource
        '
        Me.Plevel_masterBindingSource.DataMember = "plevel_master"
        Me.Plevel_masterBindingSource.DataSource = Me.Data
        '
        'Plevel_masterTableAdapter
        '
        Me.Plevel_masterTableAdapter.ClearBeforeFill = True
        '
        'ErrPro
        '
        Me.ErrPro.ContainerControl = Me
        '
        'Blend
        '
        Me.Blend.DataSetName = "Blend"
        Me.Blend.Tables.AddRange(New System.Data.DataTable() {Me.blend_detail})
        '
        'blend_detail
        '
        Me.blend_detail.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9, Me.DataColumn10, Me.DataColumn11, Me.DataColumn12, Me.DataColumn13, Me.DataColumn14, Me.DataColumn15, Me.DataColumn16, Me.DataColumn17, Me.DataColumn18, Me.DataColumn19, Me.DataColumn20, Me.DataColumn21, Me.DataColumn22, Me.DataColumn23, Me.DataColumn24})
        Me.blend_detail.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"bd_seq"}, True)})
        Me.blend_detail.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1}
        Me.blend_detail.TableName = "blend_detail"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.ColumnName = "bd_seq"
        Me.DataColumn1.DataType = GetType(System.Int32)
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "bd_item"
        Me.DataColumn2.DataType = GetType(System.String)
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "bd_desc"
        Me.DataColumn3.DataType = GetType(System.String)
        Me.DataColumn3.DefaultValue = ""
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "bd_code"
        Me.DataColumn4.DataType = GetType(System.String)
        Me.DataColumn4.DefaultValue = ""
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "bd_ftype"
        Me.DataColumn5.DataType = GetType(System.String)
        Me.DataColumn5.DefaultValue = ""
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "bd_order"
        Me.DataColumn6.DataType = GetType(System.Int32)
        Me.DataColumn6.DefaultValue = 0
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "bd_use"
        Me.DataColumn7.DataType = GetType(System.Boolean)
        Me.DataColumn7.DefaultValue = False
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "bd_blend"
        Me.DataColumn8.DataType = GetType(System.Boolean)
        Me.DataColumn8.DefaultValue = False
        '
        'DataColumn9
        '
        Me.DataColumn9.ColumnName = "bd_rate"
        Me.DataColumn9.DataType = GetType(System.Double)
        Me.DataColumn9.DefaultValue = 0.0R
        '
        'DataColumn10
        '
        Me.DataColumn10.ColumnName = "bd_UA"
        Me.DataColumn10.DataType = GetType(System.String)
        Me.DataColumn10.DefaultValue = ""
        '
        'DataColumn11
        '
        Me.DataColumn11.ColumnName = "bd_US"
        Me.DataColumn11.DataType = GetType(System.String)
        Me.DataColumn11.DefaultValue = ""
        '
        'DataColumn12
        '
        Me.DataColumn12.ColumnName = "bd_QR"
        Me.DataColumn12.DataType = GetType(System.Double)
        Me.DataColumn12.DefaultValue = 0.0R
        '
        'DataColumn13
        '
        Me.DataColumn13.ColumnName = "bd_QB"
        Me.DataColumn13.DataType = GetType(System.Double)
        Me.DataColumn13.DefaultValue = 0.0R
        '
        'DataColumn14
        '
        Me.DataColumn14.ColumnName = "bd_QS"
        Me.DataColumn14.DataType = GetType(System.Double)
        Me.DataColumn14.DefaultValue = 0.0R
        '
        'DataColumn15
        '
        Me.DataColumn15.ColumnName = "bd_price"
        Me.DataColumn15.DataType = GetType(System.Double)
        Me.DataColumn15.DefaultValue = 0.0R
        '
        'DataColumn16
        '
        Me.DataColumn16.ColumnName = "bd_amount"
        Me.DataColumn16.DataType = GetType(System.Double)
        Me.DataColumn16.DefaultValue = 0.0R
        '
        'DataColumn17
        '
        Me.DataColumn17.ColumnName = "bd_customprice"
        Me.DataColumn17.DataType = GetType(System.Boolean)
        Me.DataColumn17.DefaultValue = False
        '
        'DataColumn18
        '
        Me.DataColumn18.ColumnName = "bd_convert"
        Me.DataColumn18.DataType = GetType(System.Double)
        Me.DataColumn18.DefaultValue = 1.0R
        '
        'DataColumn19
        '
        Me.DataColumn19.ColumnName = "bd_weight"
        Me.DataColumn19.DataType = GetType(System.Double)
        Me.DataColumn19.DefaultValue = 1.0R
        '
        'DataColumn20
        '
        Me.DataColumn20.ColumnName = "bd_density"
        Me.DataColumn20.DataType = GetType(System.Double)
        Me.DataColumn20.DefaultValue = 1.0R
        '
        'DataColumn21
        '
        Me.DataColumn21.ColumnName = "bd_printseq"
        Me.DataColumn21.DataType = GetType(System.Int32)
        Me.DataColumn21.DefaultValue = 0
        '
        'DataColumn22
        '
        Me.DataColumn22.ColumnName = "bd_cost"
        Me.DataColumn22.DataType = GetType(System.Double)
        Me.DataColumn22.DefaultValue = 0.0R
        '
        'DataColumn23
        '
        Me.DataColumn23.ColumnName = "bd_stage"
        Me.DataColumn23.DataType = GetType(System.String)
        Me.DataColumn23.DefaultValue = ""
        '
        'DataColumn24
        '
        Me.DataColumn24.ColumnName = "bd_starter"
        Me.DataColumn24.DataType = GetType(System.Boolean)
        Me.DataColumn24.DefaultValue = False
        '
        'FarmPlanning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(860, 640)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonPrint)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TextAcres)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ButtonClearField)
        Me.Controls.Add(Me.ComboField)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ButtonClearFarm)
        Me.Controls.Add(Me.ComboFarm)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboCropYear)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TextPlanDesc)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabelAccount)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FarmPlanning"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Farm Planning"
        CType(Me.blend_detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Blend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Plevel_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Unit_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Starter_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Plan_detailBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Plan_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Item_balanceBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Item_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Formula_detailBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Formula_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Crop_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridProducts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridFormula, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextYield As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboCrop As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents Crop_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Crop_masterTableAdapter As BelmeNia.dataTableAdapters.crop_masterTableAdapter
    Friend WithEvents Data As BelmeNia.data
    Friend WithEvents ErrPro As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelAccount As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextKppm As System.Windows.Forms.TextBox
    Friend WithEvents TextPppm As System.Windows.Forms.TextBox
    Friend WithEvents TextNppm As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TextNeededK As System.Windows.Forms.TextBox
    Friend WithEvents TextNeededP As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents TextNeededN As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TextNCropCredit As System.Windows.Forms.TextBox
    Friend WithEvents TextNManureCredit As System.Windows.Forms.TextBox
    Friend WithEvents TextPManureCredit As System.Windows.Forms.TextBox
    Friend WithEvents TextKManureCredit As System.Windows.Forms.TextBox
    Friend WithEvents TextKAC As System.Windows.Forms.TextBox
    Friend WithEvents TextPAC As System.Windows.Forms.TextBox
    Friend WithEvents TextNAC As System.Windows.Forms.TextBox
    Friend WithEvents TextNStarterCredit As System.Windows.Forms.TextBox
    Friend WithEvents TextPStarterCredit As System.Windows.Forms.TextBox
    Friend WithEvents TextKStarterCredit As System.Windows.Forms.TextBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StraightLine1 As LineControls.Microsoft.Samples.StraightLine
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents StraightLine2 As LineControls.Microsoft.Samples.StraightLine
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Farm_masterTableAdapter As BelmeNia.dataTableAdapters.farm_masterTableAdapter
    Friend WithEvents Field_masterTableAdapter As BelmeNia.dataTableAdapters.field_masterTableAdapter
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ComboFormula As System.Windows.Forms.ComboBox
    Friend WithEvents i7 As System.Windows.Forms.Label
    Friend WithEvents i6 As System.Windows.Forms.Label
    Friend WithEvents i5 As System.Windows.Forms.Label
    Friend WithEvents i4 As System.Windows.Forms.Label
    Friend WithEvents i3 As System.Windows.Forms.Label
    Friend WithEvents i2 As System.Windows.Forms.Label
    Friend WithEvents i1 As System.Windows.Forms.Label
    Friend WithEvents i0 As System.Windows.Forms.Label
    Friend WithEvents TextRec7 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec6 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec5 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec4 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec3 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec2 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec1 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec0 As System.Windows.Forms.TextBox
    Friend WithEvents i11 As System.Windows.Forms.Label
    Friend WithEvents i10 As System.Windows.Forms.Label
    Friend WithEvents i9 As System.Windows.Forms.Label
End Class
