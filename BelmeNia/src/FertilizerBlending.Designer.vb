Partial Class FertilizerBlending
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboAccount = New System.Windows.Forms.ComboBox()
        Me.ButtonLookupAccount = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextCOD = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboFarm = New MTGCComboBox()
        Me.ButtonClearFarm = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboField = New MTGCComboBox()
        Me.ButtonClearField = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextAcres = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboCrop = New System.Windows.Forms.ComboBox()
        Me.ButtonClearCrop = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComboSplitGroups = New System.Windows.Forms.ComboBox()
        Me.ButtonClearSplits = New System.Windows.Forms.Button()
        Me.GroupBlend = New System.Windows.Forms.GroupBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TextBlendNumber = New System.Windows.Forms.TextBox()
        Me.ButtonBlendNew = New System.Windows.Forms.Button()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.DateTimeOrder = New System.Windows.Forms.DateTimePicker()
        Me.ButtonBlendChange = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBlendItem = New System.Windows.Forms.TextBox()
        Me.ButtonRecChange = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextSalesperson = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TextPickNumber = New System.Windows.Forms.TextBox()
        Me.CheckVRT = New System.Windows.Forms.CheckBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TextGrid = New System.Windows.Forms.TextBox()
        Me.CheckMarkFilled = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CheckWholesale = New System.Windows.Forms.CheckBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TextWholesaleContract = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextLocation = New System.Windows.Forms.TextBox()
        Me.ButtonDispatchBlend = New System.Windows.Forms.Button()
        Me.ButtonInventoryBlend = New System.Windows.Forms.Button()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPageBlends = New System.Windows.Forms.TabPage()
        Me.TabPageProducts = New System.Windows.Forms.TabPage()
        Me.TabPagePricing = New System.Windows.Forms.TabPage()
        Me.TabPageBatches = New System.Windows.Forms.TabPage()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ComboFormula = New System.Windows.Forms.ComboBox()
        Me.ComboBlended = New System.Windows.Forms.ComboBox()
        Me.ComboLD = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextPoundsPerAcre = New System.Windows.Forms.TextBox()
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
        Me.StraightLine2 = New LineControls.Microsoft.Samples.StraightLine()
        Me.DataGridFormula = New System.Windows.Forms.DataGridView()
        Me.ButtonViewFormulaCost = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBlendComments = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboApplicator = New System.Windows.Forms.ComboBox()
        Me.ButtonClearApplicator = New System.Windows.Forms.Button()
        Me.CheckGrowerApplied = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextLicenseNumber = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.DateExpires = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboProductFilter = New System.Windows.Forms.ComboBox()
        Me.DataGridProducts = New System.Windows.Forms.DataGridView()
        Me.ButtonDeleteItem = New System.Windows.Forms.Button()
        Me.ButtonRecalcBlend = New System.Windows.Forms.Button()
        Me.CheckNoRound = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LabelTotals1 = New System.Windows.Forms.Label()
        Me.LabelTP = New System.Windows.Forms.Label()
        Me.LabelsTotals7 = New System.Windows.Forms.Label()
        Me.LabelTG = New System.Windows.Forms.Label()
        Me.LabelTotals8 = New System.Windows.Forms.Label()
        Me.LabelTT = New System.Windows.Forms.Label()
        Me.LabelTotals3 = New System.Windows.Forms.Label()
        Me.LabelWeight = New System.Windows.Forms.Label()
        Me.LabelTotals6 = New System.Windows.Forms.Label()
        Me.LabelPPA = New System.Windows.Forms.Label()
        Me.LabelTotals5 = New System.Windows.Forms.Label()
        Me.LabelGPA = New System.Windows.Forms.Label()
        Me.LabelTotals2 = New System.Windows.Forms.Label()
        Me.LabelWater = New System.Windows.Forms.Label()
        Me.LabelTotals4 = New System.Windows.Forms.Label()
        Me.LabelClay = New System.Windows.Forms.Label()
        Me.StraightLine1 = New LineControls.Microsoft.Samples.StraightLine()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboAddItem = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextRate = New System.Windows.Forms.TextBox()
        Me.ComboRateUOM = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextQuantity = New System.Windows.Forms.TextBox()
        Me.LabelQtyUOM = New System.Windows.Forms.Label()
        Me.ButtonAddItem = New System.Windows.Forms.Button()
        Me.GroupLiquidAdjustments = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextAdjustWF = New System.Windows.Forms.TextBox()
        Me.ButtonAdjust = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TextRecalcLBSGAL = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextRecalcACRES = New System.Windows.Forms.TextBox()
        Me.ButtonRecalculate = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboPriceLevel = New System.Windows.Forms.ComboBox()
        Me.ButtonClearPriceLevel = New System.Windows.Forms.Button()
        Me.DataGridPrices = New System.Windows.Forms.DataGridView()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.LabelTotalCost = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.LabelPricePerAcre = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.LabelFertCost = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.LabelFertCostPerAcre = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.LabelChemCost = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LabelChemCostPerAcre = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.LabelServiceCost = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.LabelServiceCostPerAcre = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.LabelPricePerTon = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.LabelCostPerAcre = New System.Windows.Forms.Label()
        Me.ButtonShowCost = New System.Windows.Forms.Button()
        Me.ButtonPrintPrice = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.ComboMachine = New System.Windows.Forms.ComboBox()
        Me.ButtonClearMachine = New System.Windows.Forms.Button()
        Me.ButtonGetMachSize = New System.Windows.Forms.Button()
        Me.ComboBatchType = New System.Windows.Forms.ComboBox()
        Me.ComboBatchUnit = New System.Windows.Forms.ComboBox()
        Me.ComboRound = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBatchSize = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBatches = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBatchOverride = New System.Windows.Forms.TextBox()
        Me.StraightLine3 = New LineControls.Microsoft.Samples.StraightLine()
        Me.DataGridBatches = New System.Windows.Forms.DataGridView()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextComments1 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextComments2 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextComments3 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextComments4 = New System.Windows.Forms.TextBox()
        Me.ButtonReset = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.fd_formula = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fd_seqmix = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fd_seqprint = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fd_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fd_itemdesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fd_ftype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fd_use = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fd_cost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_seq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_order = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_UA = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bd_GPA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_QS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_US = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_gallons = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_use = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.bd_blend = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.bd_rollup = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.bd_weight = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_fertcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BdseqDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_printseq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_ftype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bs_QS_price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_cost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_customprice = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BseqDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BlbsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BgalDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data = New BelmeNia.data()
        Me.Account_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Crop_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Formula_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Formula_detailBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Farm_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Field_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Item_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Item_balanceBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.OperatorsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.MachinesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Splits_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Plevel_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Unit_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Account_masterTableAdapter = New BelmeNia.dataTableAdapters.account_masterTableAdapter()
        Me.Crop_masterTableAdapter = New BelmeNia.dataTableAdapters.crop_masterTableAdapter()
        Me.Formula_masterTableAdapter = New BelmeNia.dataTableAdapters.formula_masterTableAdapter()
        Me.Formula_detailTableAdapter = New BelmeNia.dataTableAdapters.formula_detailTableAdapter()
        Me.Farm_masterTableAdapter = New BelmeNia.dataTableAdapters.farm_masterTableAdapter()
        Me.Field_masterTableAdapter = New BelmeNia.dataTableAdapters.field_masterTableAdapter()
        Me.Item_masterTableAdapter = New BelmeNia.dataTableAdapters.item_masterTableAdapter()
        Me.Item_balanceTableAdapter = New BelmeNia.dataTableAdapters.item_balanceTableAdapter()
        Me.Item_sourceTableAdapter = New BelmeNia.dataTableAdapters.item_sourceTableAdapter()
        Me.OperatorsTableAdapter = New BelmeNia.dataTableAdapters.operatorsTableAdapter()
        Me.MachinesTableAdapter = New BelmeNia.dataTableAdapters.machinesTableAdapter()
        Me.Splits_masterTableAdapter = New BelmeNia.dataTableAdapters.splits_masterTableAdapter()
        Me.Plevel_masterTableAdapter = New BelmeNia.dataTableAdapters.plevel_masterTableAdapter()
        Me.Unit_masterTableAdapter = New BelmeNia.dataTableAdapters.unit_masterTableAdapter()
        Me.Inventory_blendsTableAdapter = New BelmeNia.dataTableAdapters.inventory_blendsTableAdapter()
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
        Me.DataTable1 = New System.Data.DataTable()
        Me.b_seq = New System.Data.DataColumn()
        Me.b_lbs = New System.Data.DataColumn()
        Me.b_gal = New System.Data.DataColumn()
        Me.Blend_BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ErrPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.TimerKahler = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBlend.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPageBlends.SuspendLayout()
        Me.TabPageProducts.SuspendLayout()
        Me.TabPagePricing.SuspendLayout()
        Me.TabPageBatches.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupLiquidAdjustments.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DataGridFormula, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridPrices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridBatches, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Account_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Crop_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Formula_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Formula_detailBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Farm_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Item_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Item_balanceBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OperatorsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MachinesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Splits_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Plevel_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Unit_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.blend_detail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Blend_BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ComboAccount)
        Me.GroupBox1.Controls.Add(Me.ButtonLookupAccount)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.TextCOD)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ComboFarm)
        Me.GroupBox1.Controls.Add(Me.ButtonClearFarm)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ComboField)
        Me.GroupBox1.Controls.Add(Me.ButtonClearField)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TextAcres)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ComboCrop)
        Me.GroupBox1.Controls.Add(Me.ButtonClearCrop)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.ComboSplitGroups)
        Me.GroupBox1.Controls.Add(Me.ButtonClearSplits)
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(476, 190)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.Text = "Account"
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Account"
        '
        'ComboAccount
        '
        Me.ComboAccount.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboAccount.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboAccount.DataSource = Me.Account_masterBindingSource
        Me.ComboAccount.DisplayMember = "am_display"
        Me.ComboAccount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboAccount.FormattingEnabled = True
        Me.ComboAccount.ValueMember = "am_account"
        Me.ComboAccount.Location = New System.Drawing.Point(90, 21)
        Me.ComboAccount.Name = "ComboAccount"
        Me.ComboAccount.Size = New System.Drawing.Size(250, 21)
        Me.ComboAccount.TabIndex = 1
        '
        'ButtonLookupAccount
        '
        Me.ButtonLookupAccount.Location = New System.Drawing.Point(346, 20)
        Me.ButtonLookupAccount.Name = "ButtonLookupAccount"
        Me.ButtonLookupAccount.Size = New System.Drawing.Size(25, 23)
        Me.ButtonLookupAccount.TabIndex = 2
        Me.ButtonLookupAccount.Text = "..."
        Me.ButtonLookupAccount.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(380, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.TabIndex = 3
        Me.Label38.Text = "COD"
        '
        'TextCOD
        '
        Me.TextCOD.ReadOnly = True
        Me.TextCOD.Location = New System.Drawing.Point(414, 21)
        Me.TextCOD.Name = "TextCOD"
        Me.TextCOD.Size = New System.Drawing.Size(50, 20)
        Me.TextCOD.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Farm"
        '
        'ComboFarm
        '
        Me.ComboFarm.Enabled = False
        Me.ComboFarm.DataSource = Me.Farm_masterBindingSource
        Me.ComboFarm.DisplayMember = "fm_desc"
        Me.ComboFarm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboFarm.FormattingEnabled = True
        Me.ComboFarm.ValueMember = "fm_farm"
        Me.ComboFarm.Location = New System.Drawing.Point(90, 48)
        Me.ComboFarm.Name = "ComboFarm"
        Me.ComboFarm.Size = New System.Drawing.Size(250, 21)
        Me.ComboFarm.TabIndex = 6
        '
        'ButtonClearFarm
        '
        Me.ButtonClearFarm.Location = New System.Drawing.Point(346, 47)
        Me.ButtonClearFarm.Name = "ButtonClearFarm"
        Me.ButtonClearFarm.Size = New System.Drawing.Size(25, 23)
        Me.ButtonClearFarm.TabIndex = 7
        Me.ButtonClearFarm.Text = "X"
        Me.ButtonClearFarm.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 78)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Field"
        '
        'ComboField
        '
        Me.ComboField.Enabled = False
        Me.ComboField.DataSource = Me.Field_masterBindingSource
        Me.ComboField.DisplayMember = "fd_desc1"
        Me.ComboField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboField.FormattingEnabled = True
        Me.ComboField.ValueMember = "fd_field"
        Me.ComboField.Location = New System.Drawing.Point(90, 75)
        Me.ComboField.Name = "ComboField"
        Me.ComboField.Size = New System.Drawing.Size(250, 21)
        Me.ComboField.TabIndex = 9
        '
        'ButtonClearField
        '
        Me.ButtonClearField.Location = New System.Drawing.Point(346, 74)
        Me.ButtonClearField.Name = "ButtonClearField"
        Me.ButtonClearField.Size = New System.Drawing.Size(25, 23)
        Me.ButtonClearField.TabIndex = 10
        Me.ButtonClearField.Text = "X"
        Me.ButtonClearField.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Acres"
        '
        'TextAcres
        '
        Me.TextAcres.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextAcres.Location = New System.Drawing.Point(90, 102)
        Me.TextAcres.Name = "TextAcres"
        Me.TextAcres.Size = New System.Drawing.Size(80, 20)
        Me.TextAcres.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Crop"
        '
        'ComboCrop
        '
        Me.ComboCrop.DataSource = Me.Crop_masterBindingSource
        Me.ComboCrop.DisplayMember = "cm_desc"
        Me.ComboCrop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCrop.FormattingEnabled = True
        Me.ComboCrop.ValueMember = "cm_crop"
        Me.ComboCrop.Location = New System.Drawing.Point(90, 129)
        Me.ComboCrop.Name = "ComboCrop"
        Me.ComboCrop.Size = New System.Drawing.Size(250, 21)
        Me.ComboCrop.TabIndex = 14
        '
        'ButtonClearCrop
        '
        Me.ButtonClearCrop.Location = New System.Drawing.Point(346, 128)
        Me.ButtonClearCrop.Name = "ButtonClearCrop"
        Me.ButtonClearCrop.Size = New System.Drawing.Size(25, 23)
        Me.ButtonClearCrop.TabIndex = 15
        Me.ButtonClearCrop.Text = "X"
        Me.ButtonClearCrop.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(11, 159)
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "Split Group"
        '
        'ComboSplitGroups
        '
        Me.ComboSplitGroups.Enabled = False
        Me.ComboSplitGroups.DataSource = Me.Splits_masterBindingSource
        Me.ComboSplitGroups.DisplayMember = "sm_desc"
        Me.ComboSplitGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSplitGroups.FormattingEnabled = True
        Me.ComboSplitGroups.ValueMember = "sm_group"
        Me.ComboSplitGroups.Location = New System.Drawing.Point(90, 156)
        Me.ComboSplitGroups.Name = "ComboSplitGroups"
        Me.ComboSplitGroups.Size = New System.Drawing.Size(250, 21)
        Me.ComboSplitGroups.TabIndex = 17
        '
        'ButtonClearSplits
        '
        Me.ButtonClearSplits.Location = New System.Drawing.Point(346, 155)
        Me.ButtonClearSplits.Name = "ButtonClearSplits"
        Me.ButtonClearSplits.Size = New System.Drawing.Size(25, 23)
        Me.ButtonClearSplits.TabIndex = 18
        Me.ButtonClearSplits.Text = "X"
        Me.ButtonClearSplits.UseVisualStyleBackColor = True
        '
        'GroupBlend
        '
        Me.GroupBlend.Controls.Add(Me.Label42)
        Me.GroupBlend.Controls.Add(Me.TextBlendNumber)
        Me.GroupBlend.Controls.Add(Me.ButtonBlendNew)
        Me.GroupBlend.Controls.Add(Me.Label41)
        Me.GroupBlend.Controls.Add(Me.DateTimeOrder)
        Me.GroupBlend.Controls.Add(Me.ButtonBlendChange)
        Me.GroupBlend.Controls.Add(Me.Label28)
        Me.GroupBlend.Controls.Add(Me.TextBlendItem)
        Me.GroupBlend.Controls.Add(Me.ButtonRecChange)
        Me.GroupBlend.Controls.Add(Me.Label40)
        Me.GroupBlend.Controls.Add(Me.TextSalesperson)
        Me.GroupBlend.Controls.Add(Me.Label45)
        Me.GroupBlend.Controls.Add(Me.TextPickNumber)
        Me.GroupBlend.Controls.Add(Me.CheckVRT)
        Me.GroupBlend.Controls.Add(Me.Label46)
        Me.GroupBlend.Controls.Add(Me.TextGrid)
        Me.GroupBlend.Controls.Add(Me.CheckMarkFilled)
        Me.GroupBlend.Enabled = False
        Me.GroupBlend.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBlend.Location = New System.Drawing.Point(494, 12)
        Me.GroupBlend.Name = "GroupBlend"
        Me.GroupBlend.Size = New System.Drawing.Size(330, 190)
        Me.GroupBlend.TabIndex = 1
        Me.GroupBlend.Text = "Blend Order"
        Me.GroupBlend.TabStop = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(11, 24)
        Me.Label42.Name = "Label42"
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Blend #"
        '
        'TextBlendNumber
        '
        Me.TextBlendNumber.Location = New System.Drawing.Point(90, 21)
        Me.TextBlendNumber.Name = "TextBlendNumber"
        Me.TextBlendNumber.Size = New System.Drawing.Size(100, 20)
        Me.TextBlendNumber.TabIndex = 1
        '
        'ButtonBlendNew
        '
        Me.ButtonBlendNew.Location = New System.Drawing.Point(219, 19)
        Me.ButtonBlendNew.Name = "ButtonBlendNew"
        Me.ButtonBlendNew.Size = New System.Drawing.Size(100, 23)
        Me.ButtonBlendNew.TabIndex = 2
        Me.ButtonBlendNew.Text = "Copy &Blend..."
        Me.ButtonBlendNew.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(11, 51)
        Me.Label41.Name = "Label41"
        Me.Label41.TabIndex = 3
        Me.Label41.Text = "Order Date"
        '
        'DateTimeOrder
        '
        Me.DateTimeOrder.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimeOrder.Location = New System.Drawing.Point(90, 48)
        Me.DateTimeOrder.Name = "DateTimeOrder"
        Me.DateTimeOrder.Size = New System.Drawing.Size(100, 20)
        Me.DateTimeOrder.TabIndex = 4
        '
        'ButtonBlendChange
        '
        Me.ButtonBlendChange.Location = New System.Drawing.Point(219, 46)
        Me.ButtonBlendChange.Name = "ButtonBlendChange"
        Me.ButtonBlendChange.Size = New System.Drawing.Size(100, 23)
        Me.ButtonBlendChange.TabIndex = 5
        Me.ButtonBlendChange.Text = "C&hange Blend..."
        Me.ButtonBlendChange.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(11, 78)
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "Blend Item"
        '
        'TextBlendItem
        '
        Me.TextBlendItem.Location = New System.Drawing.Point(90, 75)
        Me.TextBlendItem.Name = "TextBlendItem"
        Me.TextBlendItem.Size = New System.Drawing.Size(100, 20)
        Me.TextBlendItem.TabIndex = 7
        '
        'ButtonRecChange
        '
        Me.ButtonRecChange.Location = New System.Drawing.Point(219, 73)
        Me.ButtonRecChange.Name = "ButtonRecChange"
        Me.ButtonRecChange.Size = New System.Drawing.Size(100, 23)
        Me.ButtonRecChange.TabIndex = 8
        Me.ButtonRecChange.Text = "Reco&mmend..."
        Me.ButtonRecChange.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(11, 105)
        Me.Label40.Name = "Label40"
        Me.Label40.TabIndex = 9
        Me.Label40.Text = "Salesperson"
        '
        'TextSalesperson
        '
        Me.TextSalesperson.Location = New System.Drawing.Point(90, 102)
        Me.TextSalesperson.Name = "TextSalesperson"
        Me.TextSalesperson.Size = New System.Drawing.Size(100, 20)
        Me.TextSalesperson.TabIndex = 10
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(11, 132)
        Me.Label45.Name = "Label45"
        Me.Label45.TabIndex = 11
        Me.Label45.Text = "Pick #"
        '
        'TextPickNumber
        '
        Me.TextPickNumber.Location = New System.Drawing.Point(90, 129)
        Me.TextPickNumber.Name = "TextPickNumber"
        Me.TextPickNumber.Size = New System.Drawing.Size(100, 20)
        Me.TextPickNumber.TabIndex = 12
        '
        'CheckVRT
        '
        Me.CheckVRT.AutoSize = True
        Me.CheckVRT.Location = New System.Drawing.Point(219, 131)
        Me.CheckVRT.Name = "CheckVRT"
        Me.CheckVRT.TabIndex = 13
        Me.CheckVRT.Text = "VRT"
        Me.CheckVRT.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(11, 159)
        Me.Label46.Name = "Label46"
        Me.Label46.TabIndex = 14
        Me.Label46.Text = "Grid"
        '
        'TextGrid
        '
        Me.TextGrid.Location = New System.Drawing.Point(90, 156)
        Me.TextGrid.Name = "TextGrid"
        Me.TextGrid.Size = New System.Drawing.Size(100, 20)
        Me.TextGrid.TabIndex = 15
        '
        'CheckMarkFilled
        '
        Me.CheckMarkFilled.AutoSize = True
        Me.CheckMarkFilled.Location = New System.Drawing.Point(219, 158)
        Me.CheckMarkFilled.Name = "CheckMarkFilled"
        Me.CheckMarkFilled.TabIndex = 16
        Me.CheckMarkFilled.Text = "Mark as filled"
        Me.CheckMarkFilled.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CheckWholesale)
        Me.GroupBox6.Controls.Add(Me.Label47)
        Me.GroupBox6.Controls.Add(Me.TextWholesaleContract)
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox6.Location = New System.Drawing.Point(830, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(158, 100)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.Text = "Wholesale"
        Me.GroupBox6.TabStop = False
        '
        'CheckWholesale
        '
        Me.CheckWholesale.AutoSize = True
        Me.CheckWholesale.Location = New System.Drawing.Point(11, 22)
        Me.CheckWholesale.Name = "CheckWholesale"
        Me.CheckWholesale.TabIndex = 0
        Me.CheckWholesale.Text = "Split into orders"
        Me.CheckWholesale.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(11, 48)
        Me.Label47.Name = "Label47"
        Me.Label47.TabIndex = 1
        Me.Label47.Text = "Contract #"
        '
        'TextWholesaleContract
        '
        Me.TextWholesaleContract.Location = New System.Drawing.Point(11, 64)
        Me.TextWholesaleContract.Name = "TextWholesaleContract"
        Me.TextWholesaleContract.Size = New System.Drawing.Size(136, 20)
        Me.TextWholesaleContract.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(830, 122)
        Me.Label37.Name = "Label37"
        Me.Label37.TabIndex = 3
        Me.Label37.Text = "Location"
        '
        'TextLocation
        '
        Me.TextLocation.Location = New System.Drawing.Point(890, 119)
        Me.TextLocation.Name = "TextLocation"
        Me.TextLocation.Size = New System.Drawing.Size(98, 20)
        Me.TextLocation.TabIndex = 4
        '
        'ButtonDispatchBlend
        '
        Me.ButtonDispatchBlend.Location = New System.Drawing.Point(830, 147)
        Me.ButtonDispatchBlend.Name = "ButtonDispatchBlend"
        Me.ButtonDispatchBlend.Size = New System.Drawing.Size(158, 23)
        Me.ButtonDispatchBlend.TabIndex = 5
        Me.ButtonDispatchBlend.Text = "&Dispatched Blend..."
        Me.ButtonDispatchBlend.UseVisualStyleBackColor = True
        '
        'ButtonInventoryBlend
        '
        Me.ButtonInventoryBlend.Location = New System.Drawing.Point(830, 176)
        Me.ButtonInventoryBlend.Name = "ButtonInventoryBlend"
        Me.ButtonInventoryBlend.Size = New System.Drawing.Size(158, 23)
        Me.ButtonInventoryBlend.TabIndex = 6
        Me.ButtonInventoryBlend.Text = "&Inventory Blend..."
        Me.ButtonInventoryBlend.UseVisualStyleBackColor = True
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPageBlends)
        Me.TabControl.Controls.Add(Me.TabPageProducts)
        Me.TabControl.Controls.Add(Me.TabPagePricing)
        Me.TabControl.Controls.Add(Me.TabPageBatches)
        Me.TabControl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl.Location = New System.Drawing.Point(12, 208)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.Size = New System.Drawing.Size(976, 434)
        Me.TabControl.TabIndex = 7
        '
        'TabPageBlends
        '
        Me.TabPageBlends.Controls.Add(Me.Label15)
        Me.TabPageBlends.Controls.Add(Me.ComboFormula)
        Me.TabPageBlends.Controls.Add(Me.ComboBlended)
        Me.TabPageBlends.Controls.Add(Me.ComboLD)
        Me.TabPageBlends.Controls.Add(Me.Label8)
        Me.TabPageBlends.Controls.Add(Me.TextPoundsPerAcre)
        Me.TabPageBlends.Controls.Add(Me.i0)
        Me.TabPageBlends.Controls.Add(Me.TextRec0)
        Me.TabPageBlends.Controls.Add(Me.i1)
        Me.TabPageBlends.Controls.Add(Me.TextRec1)
        Me.TabPageBlends.Controls.Add(Me.i2)
        Me.TabPageBlends.Controls.Add(Me.TextRec2)
        Me.TabPageBlends.Controls.Add(Me.i3)
        Me.TabPageBlends.Controls.Add(Me.TextRec3)
        Me.TabPageBlends.Controls.Add(Me.i4)
        Me.TabPageBlends.Controls.Add(Me.TextRec4)
        Me.TabPageBlends.Controls.Add(Me.i5)
        Me.TabPageBlends.Controls.Add(Me.TextRec5)
        Me.TabPageBlends.Controls.Add(Me.i6)
        Me.TabPageBlends.Controls.Add(Me.TextRec6)
        Me.TabPageBlends.Controls.Add(Me.i7)
        Me.TabPageBlends.Controls.Add(Me.TextRec7)
        Me.TabPageBlends.Controls.Add(Me.i8)
        Me.TabPageBlends.Controls.Add(Me.TextRec8)
        Me.TabPageBlends.Controls.Add(Me.i9)
        Me.TabPageBlends.Controls.Add(Me.TextRec9)
        Me.TabPageBlends.Controls.Add(Me.i10)
        Me.TabPageBlends.Controls.Add(Me.TextRec10)
        Me.TabPageBlends.Controls.Add(Me.i11)
        Me.TabPageBlends.Controls.Add(Me.TextRec11)
        Me.TabPageBlends.Controls.Add(Me.ButtonCalc)
        Me.TabPageBlends.Controls.Add(Me.StraightLine2)
        Me.TabPageBlends.Controls.Add(Me.DataGridFormula)
        Me.TabPageBlends.Controls.Add(Me.ButtonViewFormulaCost)
        Me.TabPageBlends.Controls.Add(Me.Label7)
        Me.TabPageBlends.Controls.Add(Me.TextBlendComments)
        Me.TabPageBlends.Controls.Add(Me.GroupBox5)
        Me.TabPageBlends.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBlends.Location = New System.Drawing.Point(4, 22)
        Me.TabPageBlends.Name = "TabPageBlends"
        Me.TabPageBlends.Size = New System.Drawing.Size(968, 408)
        Me.TabPageBlends.TabIndex = 0
        Me.TabPageBlends.Text = "Formula"
        Me.TabPageBlends.UseVisualStyleBackColor = True
        '
        'TabPageProducts
        '
        Me.TabPageProducts.Controls.Add(Me.Label17)
        Me.TabPageProducts.Controls.Add(Me.ComboProductFilter)
        Me.TabPageProducts.Controls.Add(Me.DataGridProducts)
        Me.TabPageProducts.Controls.Add(Me.ButtonDeleteItem)
        Me.TabPageProducts.Controls.Add(Me.ButtonRecalcBlend)
        Me.TabPageProducts.Controls.Add(Me.CheckNoRound)
        Me.TabPageProducts.Controls.Add(Me.GroupBox2)
        Me.TabPageProducts.Controls.Add(Me.GroupBox3)
        Me.TabPageProducts.Controls.Add(Me.GroupLiquidAdjustments)
        Me.TabPageProducts.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageProducts.Location = New System.Drawing.Point(4, 22)
        Me.TabPageProducts.Name = "TabPageProducts"
        Me.TabPageProducts.Size = New System.Drawing.Size(968, 408)
        Me.TabPageProducts.TabIndex = 1
        Me.TabPageProducts.Text = "Products"
        Me.TabPageProducts.UseVisualStyleBackColor = True
        '
        'TabPagePricing
        '
        Me.TabPagePricing.Controls.Add(Me.Label1)
        Me.TabPagePricing.Controls.Add(Me.ComboPriceLevel)
        Me.TabPagePricing.Controls.Add(Me.ButtonClearPriceLevel)
        Me.TabPagePricing.Controls.Add(Me.DataGridPrices)
        Me.TabPagePricing.Controls.Add(Me.GroupBox4)
        Me.TabPagePricing.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePricing.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePricing.Name = "TabPagePricing"
        Me.TabPagePricing.Size = New System.Drawing.Size(968, 408)
        Me.TabPagePricing.TabIndex = 2
        Me.TabPagePricing.Text = "Pricing"
        Me.TabPagePricing.UseVisualStyleBackColor = True
        '
        'TabPageBatches
        '
        Me.TabPageBatches.Controls.Add(Me.Label48)
        Me.TabPageBatches.Controls.Add(Me.ComboMachine)
        Me.TabPageBatches.Controls.Add(Me.ButtonClearMachine)
        Me.TabPageBatches.Controls.Add(Me.ButtonGetMachSize)
        Me.TabPageBatches.Controls.Add(Me.ComboBatchType)
        Me.TabPageBatches.Controls.Add(Me.ComboBatchUnit)
        Me.TabPageBatches.Controls.Add(Me.ComboRound)
        Me.TabPageBatches.Controls.Add(Me.Label9)
        Me.TabPageBatches.Controls.Add(Me.TextBatchSize)
        Me.TabPageBatches.Controls.Add(Me.Label16)
        Me.TabPageBatches.Controls.Add(Me.TextBatches)
        Me.TabPageBatches.Controls.Add(Me.Label10)
        Me.TabPageBatches.Controls.Add(Me.TextBatchOverride)
        Me.TabPageBatches.Controls.Add(Me.StraightLine3)
        Me.TabPageBatches.Controls.Add(Me.DataGridBatches)
        Me.TabPageBatches.Controls.Add(Me.Label30)
        Me.TabPageBatches.Controls.Add(Me.TextComments1)
        Me.TabPageBatches.Controls.Add(Me.Label31)
        Me.TabPageBatches.Controls.Add(Me.TextComments2)
        Me.TabPageBatches.Controls.Add(Me.Label34)
        Me.TabPageBatches.Controls.Add(Me.TextComments3)
        Me.TabPageBatches.Controls.Add(Me.Label35)
        Me.TabPageBatches.Controls.Add(Me.TextComments4)
        Me.TabPageBatches.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageBatches.Location = New System.Drawing.Point(4, 22)
        Me.TabPageBatches.Name = "TabPageBatches"
        Me.TabPageBatches.Size = New System.Drawing.Size(968, 408)
        Me.TabPageBatches.TabIndex = 3
        Me.TabPageBatches.Text = "Batches"
        Me.TabPageBatches.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Formula"
        '
        'ComboFormula
        '
        Me.ComboFormula.DataSource = Me.Formula_masterBindingSource
        Me.ComboFormula.DisplayMember = "fm_desc"
        Me.ComboFormula.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFormula.FormattingEnabled = True
        Me.ComboFormula.ValueMember = "fm_formula"
        Me.ComboFormula.Location = New System.Drawing.Point(70, 8)
        Me.ComboFormula.Name = "ComboFormula"
        Me.ComboFormula.Size = New System.Drawing.Size(300, 21)
        Me.ComboFormula.TabIndex = 1
        '
        'ComboBlended
        '
        Me.ComboBlended.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBlended.FormattingEnabled = True
        Me.ComboBlended.Items.AddRange(New Object() {"Blend by Units / Acre", "Blend by Pounds or Gallons / Acre", "Blend by Guaranteed Analysis"})
        Me.ComboBlended.Location = New System.Drawing.Point(380, 8)
        Me.ComboBlended.Name = "ComboBlended"
        Me.ComboBlended.Size = New System.Drawing.Size(250, 21)
        Me.ComboBlended.TabIndex = 2
        '
        'ComboLD
        '
        Me.ComboLD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLD.FormattingEnabled = True
        Me.ComboLD.Items.AddRange(New Object() {"DRY", "LIQUID"})
        Me.ComboLD.Location = New System.Drawing.Point(640, 8)
        Me.ComboLD.Name = "ComboLD"
        Me.ComboLD.Size = New System.Drawing.Size(90, 21)
        Me.ComboLD.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(740, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "LBS/Acre"
        '
        'TextPoundsPerAcre
        '
        Me.TextPoundsPerAcre.Enabled = False
        Me.TextPoundsPerAcre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextPoundsPerAcre.Location = New System.Drawing.Point(800, 8)
        Me.TextPoundsPerAcre.Name = "TextPoundsPerAcre"
        Me.TextPoundsPerAcre.Size = New System.Drawing.Size(60, 20)
        Me.TextPoundsPerAcre.TabIndex = 5
        '
        'i0
        '
        Me.i0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.i0.Location = New System.Drawing.Point(8, 40)
        Me.i0.Name = "i0"
        Me.i0.Size = New System.Drawing.Size(58, 13)
        Me.i0.TabIndex = 6
        '
        'TextRec0
        '
        Me.TextRec0.Enabled = False
        Me.TextRec0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRec0.Location = New System.Drawing.Point(8, 56)
        Me.TextRec0.Name = "TextRec0"
        Me.TextRec0.Size = New System.Drawing.Size(58, 20)
        Me.TextRec0.TabIndex = 7
        '
        'i1
        '
        Me.i1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.i1.Location = New System.Drawing.Point(72, 40)
        Me.i1.Name = "i1"
        Me.i1.Size = New System.Drawing.Size(58, 13)
        Me.i1.TabIndex = 8
        '
        'TextRec1
        '
        Me.TextRec1.Enabled = False
        Me.TextRec1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRec1.Location = New System.Drawing.Point(72, 56)
        Me.TextRec1.Name = "TextRec1"
        Me.TextRec1.Size = New System.Drawing.Size(58, 20)
        Me.TextRec1.TabIndex = 9
        '
        'i2
        '
        Me.i2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.i2.Location = New System.Drawing.Point(136, 40)
        Me.i2.Name = "i2"
        Me.i2.Size = New System.Drawing.Size(58, 13)
        Me.i2.TabIndex = 10
        '
        'TextRec2
        '
        Me.TextRec2.Enabled = False
        Me.TextRec2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRec2.Location = New System.Drawing.Point(136, 56)
        Me.TextRec2.Name = "TextRec2"
        Me.TextRec2.Size = New System.Drawing.Size(58, 20)
        Me.TextRec2.TabIndex = 11
        '
        'i3
        '
        Me.i3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.i3.Location = New System.Drawing.Point(200, 40)
        Me.i3.Name = "i3"
        Me.i3.Size = New System.Drawing.Size(58, 13)
        Me.i3.TabIndex = 12
        '
        'TextRec3
        '
        Me.TextRec3.Enabled = False
        Me.TextRec3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRec3.Location = New System.Drawing.Point(200, 56)
        Me.TextRec3.Name = "TextRec3"
        Me.TextRec3.Size = New System.Drawing.Size(58, 20)
        Me.TextRec3.TabIndex = 13
        '
        'i4
        '
        Me.i4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.i4.Location = New System.Drawing.Point(264, 40)
        Me.i4.Name = "i4"
        Me.i4.Size = New System.Drawing.Size(58, 13)
        Me.i4.TabIndex = 14
        '
        'TextRec4
        '
        Me.TextRec4.Enabled = False
        Me.TextRec4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRec4.Location = New System.Drawing.Point(264, 56)
        Me.TextRec4.Name = "TextRec4"
        Me.TextRec4.Size = New System.Drawing.Size(58, 20)
        Me.TextRec4.TabIndex = 15
        '
        'i5
        '
        Me.i5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.i5.Location = New System.Drawing.Point(328, 40)
        Me.i5.Name = "i5"
        Me.i5.Size = New System.Drawing.Size(58, 13)
        Me.i5.TabIndex = 16
        '
        'TextRec5
        '
        Me.TextRec5.Enabled = False
        Me.TextRec5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRec5.Location = New System.Drawing.Point(328, 56)
        Me.TextRec5.Name = "TextRec5"
        Me.TextRec5.Size = New System.Drawing.Size(58, 20)
        Me.TextRec5.TabIndex = 17
        '
        'i6
        '
        Me.i6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.i6.Location = New System.Drawing.Point(392, 40)
        Me.i6.Name = "i6"
        Me.i6.Size = New System.Drawing.Size(58, 13)
        Me.i6.TabIndex = 18
        '
        'TextRec6
        '
        Me.TextRec6.Enabled = False
        Me.TextRec6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRec6.Location = New System.Drawing.Point(392, 56)
        Me.TextRec6.Name = "TextRec6"
        Me.TextRec6.Size = New System.Drawing.Size(58, 20)
        Me.TextRec6.TabIndex = 19
        '
        'i7
        '
        Me.i7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.i7.Location = New System.Drawing.Point(456, 40)
        Me.i7.Name = "i7"
        Me.i7.Size = New System.Drawing.Size(58, 13)
        Me.i7.TabIndex = 20
        '
        'TextRec7
        '
        Me.TextRec7.Enabled = False
        Me.TextRec7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRec7.Location = New System.Drawing.Point(456, 56)
        Me.TextRec7.Name = "TextRec7"
        Me.TextRec7.Size = New System.Drawing.Size(58, 20)
        Me.TextRec7.TabIndex = 21
        '
        'i8
        '
        Me.i8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.i8.Location = New System.Drawing.Point(520, 40)
        Me.i8.Name = "i8"
        Me.i8.Size = New System.Drawing.Size(58, 13)
        Me.i8.TabIndex = 22
        '
        'TextRec8
        '
        Me.TextRec8.Enabled = False
        Me.TextRec8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRec8.Location = New System.Drawing.Point(520, 56)
        Me.TextRec8.Name = "TextRec8"
        Me.TextRec8.Size = New System.Drawing.Size(58, 20)
        Me.TextRec8.TabIndex = 23
        '
        'i9
        '
        Me.i9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.i9.Location = New System.Drawing.Point(584, 40)
        Me.i9.Name = "i9"
        Me.i9.Size = New System.Drawing.Size(58, 13)
        Me.i9.TabIndex = 24
        '
        'TextRec9
        '
        Me.TextRec9.Enabled = False
        Me.TextRec9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRec9.Location = New System.Drawing.Point(584, 56)
        Me.TextRec9.Name = "TextRec9"
        Me.TextRec9.Size = New System.Drawing.Size(58, 20)
        Me.TextRec9.TabIndex = 25
        '
        'i10
        '
        Me.i10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.i10.Location = New System.Drawing.Point(648, 40)
        Me.i10.Name = "i10"
        Me.i10.Size = New System.Drawing.Size(58, 13)
        Me.i10.TabIndex = 26
        '
        'TextRec10
        '
        Me.TextRec10.Enabled = False
        Me.TextRec10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRec10.Location = New System.Drawing.Point(648, 56)
        Me.TextRec10.Name = "TextRec10"
        Me.TextRec10.Size = New System.Drawing.Size(58, 20)
        Me.TextRec10.TabIndex = 27
        '
        'i11
        '
        Me.i11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.i11.Location = New System.Drawing.Point(712, 40)
        Me.i11.Name = "i11"
        Me.i11.Size = New System.Drawing.Size(58, 13)
        Me.i11.TabIndex = 28
        '
        'TextRec11
        '
        Me.TextRec11.Enabled = False
        Me.TextRec11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRec11.Location = New System.Drawing.Point(712, 56)
        Me.TextRec11.Name = "TextRec11"
        Me.TextRec11.Size = New System.Drawing.Size(58, 20)
        Me.TextRec11.TabIndex = 29
        '
        'ButtonCalc
        '
        Me.ButtonCalc.Location = New System.Drawing.Point(790, 54)
        Me.ButtonCalc.Name = "ButtonCalc"
        Me.ButtonCalc.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCalc.TabIndex = 30
        Me.ButtonCalc.Text = "&Calc"
        Me.ButtonCalc.UseVisualStyleBackColor = True
        '
        'StraightLine2
        '
        Me.StraightLine2.AntiAlias = True
        Me.StraightLine2.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine2.ForeColor = System.Drawing.Color.DarkGray
        Me.StraightLine2.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Horizontal
        Me.StraightLine2.Thickness = 1.0!
        Me.StraightLine2.Location = New System.Drawing.Point(8, 80)
        Me.StraightLine2.Name = "StraightLine2"
        Me.StraightLine2.Size = New System.Drawing.Size(952, 16)
        Me.StraightLine2.TabIndex = 31
        Me.StraightLine2.Text = "StraightLine2"
        '
        'DataGridFormula
        '
        Me.DataGridFormula.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridFormula.AllowUserToAddRows = False
        Me.DataGridFormula.AllowUserToDeleteRows = False
        Me.DataGridFormula.AutoGenerateColumns = False
        Me.DataGridFormula.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridFormula.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fd_formula, Me.fd_seqmix, Me.fd_seqprint, Me.fd_item, Me.fd_itemdesc, Me.fd_ftype, Me.fd_use, Me.fd_cost})
        Me.DataGridFormula.DataSource = Me.Formula_detailBindingSource
        Me.DataGridFormula.ReadOnly = True
        Me.DataGridFormula.RowHeadersVisible = False
        Me.DataGridFormula.Location = New System.Drawing.Point(8, 100)
        Me.DataGridFormula.Name = "DataGridFormula"
        Me.DataGridFormula.Size = New System.Drawing.Size(560, 190)
        Me.DataGridFormula.TabIndex = 32
        '
        'ButtonViewFormulaCost
        '
        Me.ButtonViewFormulaCost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonViewFormulaCost.Location = New System.Drawing.Point(8, 296)
        Me.ButtonViewFormulaCost.Name = "ButtonViewFormulaCost"
        Me.ButtonViewFormulaCost.Size = New System.Drawing.Size(100, 23)
        Me.ButtonViewFormulaCost.TabIndex = 33
        Me.ButtonViewFormulaCost.Text = "Formula Cost"
        Me.ButtonViewFormulaCost.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(8, 326)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Comments"
        '
        'TextBlendComments
        '
        Me.TextBlendComments.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBlendComments.Multiline = True
        Me.TextBlendComments.Location = New System.Drawing.Point(8, 342)
        Me.TextBlendComments.Name = "TextBlendComments"
        Me.TextBlendComments.Size = New System.Drawing.Size(560, 56)
        Me.TextBlendComments.TabIndex = 35
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.ComboApplicator)
        Me.GroupBox5.Controls.Add(Me.ButtonClearApplicator)
        Me.GroupBox5.Controls.Add(Me.CheckGrowerApplied)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.TextLicenseNumber)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.DateExpires)
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox5.Location = New System.Drawing.Point(580, 100)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(380, 130)
        Me.GroupBox5.TabIndex = 36
        Me.GroupBox5.Text = "Applicator"
        Me.GroupBox5.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(11, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Applicator"
        '
        'ComboApplicator
        '
        Me.ComboApplicator.DataSource = Me.OperatorsBindingSource
        Me.ComboApplicator.DisplayMember = "op_name"
        Me.ComboApplicator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboApplicator.FormattingEnabled = True
        Me.ComboApplicator.ValueMember = "op_operator"
        Me.ComboApplicator.Location = New System.Drawing.Point(90, 21)
        Me.ComboApplicator.Name = "ComboApplicator"
        Me.ComboApplicator.Size = New System.Drawing.Size(240, 21)
        Me.ComboApplicator.TabIndex = 1
        '
        'ButtonClearApplicator
        '
        Me.ButtonClearApplicator.Location = New System.Drawing.Point(336, 20)
        Me.ButtonClearApplicator.Name = "ButtonClearApplicator"
        Me.ButtonClearApplicator.Size = New System.Drawing.Size(25, 23)
        Me.ButtonClearApplicator.TabIndex = 2
        Me.ButtonClearApplicator.Text = "X"
        Me.ButtonClearApplicator.UseVisualStyleBackColor = True
        '
        'CheckGrowerApplied
        '
        Me.CheckGrowerApplied.AutoSize = True
        Me.CheckGrowerApplied.Location = New System.Drawing.Point(90, 48)
        Me.CheckGrowerApplied.Name = "CheckGrowerApplied"
        Me.CheckGrowerApplied.TabIndex = 3
        Me.CheckGrowerApplied.Text = "Grower applied"
        Me.CheckGrowerApplied.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(11, 76)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "License #"
        '
        'TextLicenseNumber
        '
        Me.TextLicenseNumber.Location = New System.Drawing.Point(90, 73)
        Me.TextLicenseNumber.Name = "TextLicenseNumber"
        Me.TextLicenseNumber.Size = New System.Drawing.Size(150, 20)
        Me.TextLicenseNumber.TabIndex = 5
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(11, 103)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "Expires"
        '
        'DateExpires
        '
        Me.DateExpires.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateExpires.Location = New System.Drawing.Point(90, 100)
        Me.DateExpires.Name = "DateExpires"
        Me.DateExpires.Size = New System.Drawing.Size(100, 20)
        Me.DateExpires.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 11)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Show"
        '
        'ComboProductFilter
        '
        Me.ComboProductFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboProductFilter.FormattingEnabled = True
        Me.ComboProductFilter.Items.AddRange(New Object() {"All Items", "Items Used", "Fertilizer", "Chemicals", "Services"})
        Me.ComboProductFilter.Location = New System.Drawing.Point(50, 8)
        Me.ComboProductFilter.Name = "ComboProductFilter"
        Me.ComboProductFilter.Size = New System.Drawing.Size(150, 21)
        Me.ComboProductFilter.TabIndex = 1
        '
        'DataGridProducts
        '
        Me.DataGridProducts.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridProducts.AllowUserToAddRows = False
        Me.DataGridProducts.AllowUserToDeleteRows = False
        Me.DataGridProducts.AutoGenerateColumns = False
        Me.DataGridProducts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridProducts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.bd_seq, Me.bd_order, Me.bd_item, Me.DataGridViewTextBoxColumn1, Me.bd_rate, Me.bd_UA, Me.bd_GPA, Me.bd_QS, Me.bd_US, Me.bd_gallons, Me.bd_use, Me.bd_blend, Me.bd_rollup, Me.bd_weight, Me.bd_fertcode})
        Me.DataGridProducts.DataSource = Me.Blend_BindingSource
        Me.DataGridProducts.RowHeadersVisible = False
        Me.DataGridProducts.Location = New System.Drawing.Point(8, 35)
        Me.DataGridProducts.Name = "DataGridProducts"
        Me.DataGridProducts.Size = New System.Drawing.Size(640, 330)
        Me.DataGridProducts.TabIndex = 2
        '
        'ButtonDeleteItem
        '
        Me.ButtonDeleteItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonDeleteItem.Enabled = False
        Me.ButtonDeleteItem.Location = New System.Drawing.Point(8, 371)
        Me.ButtonDeleteItem.Name = "ButtonDeleteItem"
        Me.ButtonDeleteItem.Size = New System.Drawing.Size(100, 23)
        Me.ButtonDeleteItem.TabIndex = 3
        Me.ButtonDeleteItem.Text = "&Delete Item"
        Me.ButtonDeleteItem.UseVisualStyleBackColor = True
        '
        'ButtonRecalcBlend
        '
        Me.ButtonRecalcBlend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonRecalcBlend.Location = New System.Drawing.Point(114, 371)
        Me.ButtonRecalcBlend.Name = "ButtonRecalcBlend"
        Me.ButtonRecalcBlend.Size = New System.Drawing.Size(100, 23)
        Me.ButtonRecalcBlend.TabIndex = 4
        Me.ButtonRecalcBlend.Text = "Recalc Blen&d"
        Me.ButtonRecalcBlend.UseVisualStyleBackColor = True
        '
        'CheckNoRound
        '
        Me.CheckNoRound.AutoSize = True
        Me.CheckNoRound.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckNoRound.Location = New System.Drawing.Point(224, 375)
        Me.CheckNoRound.Name = "CheckNoRound"
        Me.CheckNoRound.TabIndex = 5
        Me.CheckNoRound.Text = "Do not round to batches"
        Me.CheckNoRound.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LabelTotals1)
        Me.GroupBox2.Controls.Add(Me.LabelTP)
        Me.GroupBox2.Controls.Add(Me.LabelsTotals7)
        Me.GroupBox2.Controls.Add(Me.LabelTG)
        Me.GroupBox2.Controls.Add(Me.LabelTotals8)
        Me.GroupBox2.Controls.Add(Me.LabelTT)
        Me.GroupBox2.Controls.Add(Me.LabelTotals3)
        Me.GroupBox2.Controls.Add(Me.LabelWeight)
        Me.GroupBox2.Controls.Add(Me.LabelTotals6)
        Me.GroupBox2.Controls.Add(Me.LabelPPA)
        Me.GroupBox2.Controls.Add(Me.LabelTotals5)
        Me.GroupBox2.Controls.Add(Me.LabelGPA)
        Me.GroupBox2.Controls.Add(Me.LabelTotals2)
        Me.GroupBox2.Controls.Add(Me.LabelWater)
        Me.GroupBox2.Controls.Add(Me.LabelTotals4)
        Me.GroupBox2.Controls.Add(Me.LabelClay)
        Me.GroupBox2.Controls.Add(Me.StraightLine1)
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox2.Location = New System.Drawing.Point(656, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(304, 122)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.Text = "Totals"
        Me.GroupBox2.TabStop = False
        '
        'LabelTotals1
        '
        Me.LabelTotals1.AutoSize = True
        Me.LabelTotals1.Location = New System.Drawing.Point(11, 22)
        Me.LabelTotals1.Name = "LabelTotals1"
        Me.LabelTotals1.TabIndex = 0
        Me.LabelTotals1.Text = "Total LBS:"
        '
        'LabelTP
        '
        Me.LabelTP.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelTP.Location = New System.Drawing.Point(81, 22)
        Me.LabelTP.Name = "LabelTP"
        Me.LabelTP.Size = New System.Drawing.Size(64, 13)
        Me.LabelTP.TabIndex = 1
        Me.LabelTP.Text = "0"
        '
        'LabelsTotals7
        '
        Me.LabelsTotals7.AutoSize = True
        Me.LabelsTotals7.Location = New System.Drawing.Point(160, 22)
        Me.LabelsTotals7.Name = "LabelsTotals7"
        Me.LabelsTotals7.TabIndex = 2
        Me.LabelsTotals7.Text = "Total GAL:"
        '
        'LabelTG
        '
        Me.LabelTG.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelTG.Location = New System.Drawing.Point(230, 22)
        Me.LabelTG.Name = "LabelTG"
        Me.LabelTG.Size = New System.Drawing.Size(64, 13)
        Me.LabelTG.TabIndex = 3
        Me.LabelTG.Text = "0"
        '
        'LabelTotals8
        '
        Me.LabelTotals8.AutoSize = True
        Me.LabelTotals8.Location = New System.Drawing.Point(11, 42)
        Me.LabelTotals8.Name = "LabelTotals8"
        Me.LabelTotals8.TabIndex = 4
        Me.LabelTotals8.Text = "Total TON:"
        '
        'LabelTT
        '
        Me.LabelTT.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelTT.Location = New System.Drawing.Point(81, 42)
        Me.LabelTT.Name = "LabelTT"
        Me.LabelTT.Size = New System.Drawing.Size(64, 13)
        Me.LabelTT.TabIndex = 5
        Me.LabelTT.Text = "0"
        '
        'LabelTotals3
        '
        Me.LabelTotals3.AutoSize = True
        Me.LabelTotals3.Location = New System.Drawing.Point(160, 42)
        Me.LabelTotals3.Name = "LabelTotals3"
        Me.LabelTotals3.TabIndex = 6
        Me.LabelTotals3.Text = "Density:"
        '
        'LabelWeight
        '
        Me.LabelWeight.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelWeight.Location = New System.Drawing.Point(230, 42)
        Me.LabelWeight.Name = "LabelWeight"
        Me.LabelWeight.Size = New System.Drawing.Size(64, 13)
        Me.LabelWeight.TabIndex = 7
        Me.LabelWeight.Text = "0"
        '
        'LabelTotals6
        '
        Me.LabelTotals6.AutoSize = True
        Me.LabelTotals6.Location = New System.Drawing.Point(11, 62)
        Me.LabelTotals6.Name = "LabelTotals6"
        Me.LabelTotals6.TabIndex = 8
        Me.LabelTotals6.Text = "LBS/Acre:"
        '
        'LabelPPA
        '
        Me.LabelPPA.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelPPA.Location = New System.Drawing.Point(81, 62)
        Me.LabelPPA.Name = "LabelPPA"
        Me.LabelPPA.Size = New System.Drawing.Size(64, 13)
        Me.LabelPPA.TabIndex = 9
        Me.LabelPPA.Text = "0"
        '
        'LabelTotals5
        '
        Me.LabelTotals5.AutoSize = True
        Me.LabelTotals5.Location = New System.Drawing.Point(160, 62)
        Me.LabelTotals5.Name = "LabelTotals5"
        Me.LabelTotals5.TabIndex = 10
        Me.LabelTotals5.Text = "GAL/Acre:"
        '
        'LabelGPA
        '
        Me.LabelGPA.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelGPA.Location = New System.Drawing.Point(230, 62)
        Me.LabelGPA.Name = "LabelGPA"
        Me.LabelGPA.Size = New System.Drawing.Size(64, 13)
        Me.LabelGPA.TabIndex = 11
        Me.LabelGPA.Text = "0"
        '
        'LabelTotals2
        '
        Me.LabelTotals2.AutoSize = True
        Me.LabelTotals2.Location = New System.Drawing.Point(11, 82)
        Me.LabelTotals2.Name = "LabelTotals2"
        Me.LabelTotals2.TabIndex = 12
        Me.LabelTotals2.Text = "Water %:"
        '
        'LabelWater
        '
        Me.LabelWater.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelWater.Location = New System.Drawing.Point(81, 82)
        Me.LabelWater.Name = "LabelWater"
        Me.LabelWater.Size = New System.Drawing.Size(64, 13)
        Me.LabelWater.TabIndex = 13
        Me.LabelWater.Text = "0"
        '
        'LabelTotals4
        '
        Me.LabelTotals4.AutoSize = True
        Me.LabelTotals4.Location = New System.Drawing.Point(160, 82)
        Me.LabelTotals4.Name = "LabelTotals4"
        Me.LabelTotals4.TabIndex = 14
        Me.LabelTotals4.Text = "Clay %:"
        '
        'LabelClay
        '
        Me.LabelClay.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelClay.Location = New System.Drawing.Point(230, 82)
        Me.LabelClay.Name = "LabelClay"
        Me.LabelClay.Size = New System.Drawing.Size(64, 13)
        Me.LabelClay.TabIndex = 15
        Me.LabelClay.Text = "0"
        '
        'StraightLine1
        '
        Me.StraightLine1.AntiAlias = True
        Me.StraightLine1.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine1.ForeColor = System.Drawing.Color.DarkGray
        Me.StraightLine1.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Horizontal
        Me.StraightLine1.Thickness = 1.0!
        Me.StraightLine1.Location = New System.Drawing.Point(11, 100)
        Me.StraightLine1.Name = "StraightLine1"
        Me.StraightLine1.Size = New System.Drawing.Size(282, 16)
        Me.StraightLine1.TabIndex = 16
        Me.StraightLine1.Text = "StraightLine1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.ComboAddItem)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.TextRate)
        Me.GroupBox3.Controls.Add(Me.ComboRateUOM)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.TextQuantity)
        Me.GroupBox3.Controls.Add(Me.LabelQtyUOM)
        Me.GroupBox3.Controls.Add(Me.ButtonAddItem)
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox3.Location = New System.Drawing.Point(656, 136)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(304, 130)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.Text = "Add Item"
        Me.GroupBox3.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Item"
        '
        'ComboAddItem
        '
        Me.ComboAddItem.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboAddItem.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboAddItem.DataSource = Me.Item_masterBindingSource
        Me.ComboAddItem.DisplayMember = "im_desc"
        Me.ComboAddItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboAddItem.FormattingEnabled = True
        Me.ComboAddItem.ValueMember = "im_item"
        Me.ComboAddItem.Location = New System.Drawing.Point(70, 21)
        Me.ComboAddItem.Name = "ComboAddItem"
        Me.ComboAddItem.Size = New System.Drawing.Size(223, 21)
        Me.ComboAddItem.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(11, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Rate/Acre"
        '
        'TextRate
        '
        Me.TextRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRate.Location = New System.Drawing.Point(70, 48)
        Me.TextRate.Name = "TextRate"
        Me.TextRate.Size = New System.Drawing.Size(60, 20)
        Me.TextRate.TabIndex = 3
        '
        'ComboRateUOM
        '
        Me.ComboRateUOM.DataSource = Me.Unit_masterBindingSource
        Me.ComboRateUOM.DisplayMember = "um_unit"
        Me.ComboRateUOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRateUOM.FormattingEnabled = True
        Me.ComboRateUOM.ValueMember = "um_unit"
        Me.ComboRateUOM.Location = New System.Drawing.Point(136, 48)
        Me.ComboRateUOM.Name = "ComboRateUOM"
        Me.ComboRateUOM.Size = New System.Drawing.Size(70, 21)
        Me.ComboRateUOM.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Quantity"
        '
        'TextQuantity
        '
        Me.TextQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextQuantity.Location = New System.Drawing.Point(70, 75)
        Me.TextQuantity.Name = "TextQuantity"
        Me.TextQuantity.Size = New System.Drawing.Size(60, 20)
        Me.TextQuantity.TabIndex = 6
        '
        'LabelQtyUOM
        '
        Me.LabelQtyUOM.Location = New System.Drawing.Point(136, 78)
        Me.LabelQtyUOM.Name = "LabelQtyUOM"
        Me.LabelQtyUOM.Size = New System.Drawing.Size(60, 13)
        Me.LabelQtyUOM.TabIndex = 7
        '
        'ButtonAddItem
        '
        Me.ButtonAddItem.Location = New System.Drawing.Point(218, 99)
        Me.ButtonAddItem.Name = "ButtonAddItem"
        Me.ButtonAddItem.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAddItem.TabIndex = 8
        Me.ButtonAddItem.Text = "&Add"
        Me.ButtonAddItem.UseVisualStyleBackColor = True
        '
        'GroupLiquidAdjustments
        '
        Me.GroupLiquidAdjustments.Controls.Add(Me.Label24)
        Me.GroupLiquidAdjustments.Controls.Add(Me.TextAdjustWF)
        Me.GroupLiquidAdjustments.Controls.Add(Me.ButtonAdjust)
        Me.GroupLiquidAdjustments.Controls.Add(Me.Label11)
        Me.GroupLiquidAdjustments.Controls.Add(Me.Label39)
        Me.GroupLiquidAdjustments.Controls.Add(Me.TextRecalcLBSGAL)
        Me.GroupLiquidAdjustments.Controls.Add(Me.Label36)
        Me.GroupLiquidAdjustments.Controls.Add(Me.TextRecalcACRES)
        Me.GroupLiquidAdjustments.Controls.Add(Me.ButtonRecalculate)
        Me.GroupLiquidAdjustments.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupLiquidAdjustments.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupLiquidAdjustments.Location = New System.Drawing.Point(656, 272)
        Me.GroupLiquidAdjustments.Name = "GroupLiquidAdjustments"
        Me.GroupLiquidAdjustments.Size = New System.Drawing.Size(304, 104)
        Me.GroupLiquidAdjustments.TabIndex = 8
        Me.GroupLiquidAdjustments.Text = "Adjustments"
        Me.GroupLiquidAdjustments.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(11, 22)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Water or filler per acre"
        '
        'TextAdjustWF
        '
        Me.TextAdjustWF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextAdjustWF.Location = New System.Drawing.Point(160, 19)
        Me.TextAdjustWF.Name = "TextAdjustWF"
        Me.TextAdjustWF.Size = New System.Drawing.Size(60, 20)
        Me.TextAdjustWF.TabIndex = 1
        '
        'ButtonAdjust
        '
        Me.ButtonAdjust.Location = New System.Drawing.Point(226, 18)
        Me.ButtonAdjust.Name = "ButtonAdjust"
        Me.ButtonAdjust.Size = New System.Drawing.Size(67, 23)
        Me.ButtonAdjust.TabIndex = 2
        Me.ButtonAdjust.Text = "Ad&just"
        Me.ButtonAdjust.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Rescale to a new total or acreage"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(11, 73)
        Me.Label39.Name = "Label39"
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "LBS/GAL"
        '
        'TextRecalcLBSGAL
        '
        Me.TextRecalcLBSGAL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRecalcLBSGAL.Location = New System.Drawing.Point(62, 70)
        Me.TextRecalcLBSGAL.Name = "TextRecalcLBSGAL"
        Me.TextRecalcLBSGAL.Size = New System.Drawing.Size(68, 20)
        Me.TextRecalcLBSGAL.TabIndex = 5
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(136, 73)
        Me.Label36.Name = "Label36"
        Me.Label36.TabIndex = 6
        Me.Label36.Text = "Acres"
        '
        'TextRecalcACRES
        '
        Me.TextRecalcACRES.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRecalcACRES.Location = New System.Drawing.Point(175, 70)
        Me.TextRecalcACRES.Name = "TextRecalcACRES"
        Me.TextRecalcACRES.Size = New System.Drawing.Size(50, 20)
        Me.TextRecalcACRES.TabIndex = 7
        '
        'ButtonRecalculate
        '
        Me.ButtonRecalculate.Location = New System.Drawing.Point(231, 69)
        Me.ButtonRecalculate.Name = "ButtonRecalculate"
        Me.ButtonRecalculate.Size = New System.Drawing.Size(62, 23)
        Me.ButtonRecalculate.TabIndex = 8
        Me.ButtonRecalculate.Text = "Rescale"
        Me.ButtonRecalculate.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Price Level"
        '
        'ComboPriceLevel
        '
        Me.ComboPriceLevel.DataSource = Me.Plevel_masterBindingSource
        Me.ComboPriceLevel.DisplayMember = "pm_description"
        Me.ComboPriceLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPriceLevel.FormattingEnabled = True
        Me.ComboPriceLevel.ValueMember = "pm_pricetype"
        Me.ComboPriceLevel.Location = New System.Drawing.Point(80, 8)
        Me.ComboPriceLevel.Name = "ComboPriceLevel"
        Me.ComboPriceLevel.Size = New System.Drawing.Size(200, 21)
        Me.ComboPriceLevel.TabIndex = 1
        '
        'ButtonClearPriceLevel
        '
        Me.ButtonClearPriceLevel.Location = New System.Drawing.Point(286, 7)
        Me.ButtonClearPriceLevel.Name = "ButtonClearPriceLevel"
        Me.ButtonClearPriceLevel.Size = New System.Drawing.Size(25, 23)
        Me.ButtonClearPriceLevel.TabIndex = 2
        Me.ButtonClearPriceLevel.Text = "X"
        Me.ButtonClearPriceLevel.UseVisualStyleBackColor = True
        '
        'DataGridPrices
        '
        Me.DataGridPrices.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridPrices.AllowUserToAddRows = False
        Me.DataGridPrices.AllowUserToDeleteRows = False
        Me.DataGridPrices.AutoGenerateColumns = False
        Me.DataGridPrices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridPrices.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BdseqDataGridViewTextBoxColumn, Me.DataGridViewTextBoxColumn8, Me.bd_printseq, Me.bd_code, Me.bd_ftype, Me.DataGridViewTextBoxColumn3, Me.bd_desc, Me.bs_QS_price, Me.DataGridViewTextBoxColumn4, Me.bd_price, Me.bd_amount, Me.bd_cost, Me.bd_customprice})
        Me.DataGridPrices.DataSource = Me.Blend_BindingSource
        Me.DataGridPrices.RowHeadersVisible = False
        Me.DataGridPrices.Location = New System.Drawing.Point(8, 35)
        Me.DataGridPrices.Name = "DataGridPrices"
        Me.DataGridPrices.Size = New System.Drawing.Size(640, 365)
        Me.DataGridPrices.TabIndex = 3
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.LabelTotalCost)
        Me.GroupBox4.Controls.Add(Me.Label32)
        Me.GroupBox4.Controls.Add(Me.LabelPricePerAcre)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.LabelFertCost)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.LabelFertCostPerAcre)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.LabelChemCost)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.LabelChemCostPerAcre)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.LabelServiceCost)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.LabelServiceCostPerAcre)
        Me.GroupBox4.Controls.Add(Me.Label44)
        Me.GroupBox4.Controls.Add(Me.LabelPricePerTon)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.LabelCostPerAcre)
        Me.GroupBox4.Controls.Add(Me.ButtonShowCost)
        Me.GroupBox4.Controls.Add(Me.ButtonPrintPrice)
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox4.Location = New System.Drawing.Point(656, 8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(304, 180)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.Text = "Price"
        Me.GroupBox4.TabStop = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(11, 22)
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Total"
        '
        'LabelTotalCost
        '
        Me.LabelTotalCost.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelTotalCost.Location = New System.Drawing.Point(71, 22)
        Me.LabelTotalCost.Name = "LabelTotalCost"
        Me.LabelTotalCost.Size = New System.Drawing.Size(70, 13)
        Me.LabelTotalCost.TabIndex = 1
        Me.LabelTotalCost.Text = "$0.00"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(160, 22)
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Per Acre"
        '
        'LabelPricePerAcre
        '
        Me.LabelPricePerAcre.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelPricePerAcre.Location = New System.Drawing.Point(220, 22)
        Me.LabelPricePerAcre.Name = "LabelPricePerAcre"
        Me.LabelPricePerAcre.Size = New System.Drawing.Size(70, 13)
        Me.LabelPricePerAcre.TabIndex = 3
        Me.LabelPricePerAcre.Text = "$0.00"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(11, 44)
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Fertilizer"
        '
        'LabelFertCost
        '
        Me.LabelFertCost.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelFertCost.Location = New System.Drawing.Point(71, 44)
        Me.LabelFertCost.Name = "LabelFertCost"
        Me.LabelFertCost.Size = New System.Drawing.Size(70, 13)
        Me.LabelFertCost.TabIndex = 5
        Me.LabelFertCost.Text = "$0.00"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(160, 44)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "Per Acre"
        '
        'LabelFertCostPerAcre
        '
        Me.LabelFertCostPerAcre.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelFertCostPerAcre.Location = New System.Drawing.Point(220, 44)
        Me.LabelFertCostPerAcre.Name = "LabelFertCostPerAcre"
        Me.LabelFertCostPerAcre.Size = New System.Drawing.Size(70, 13)
        Me.LabelFertCostPerAcre.TabIndex = 7
        Me.LabelFertCostPerAcre.Text = "$0.00"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(11, 66)
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "Chemical"
        '
        'LabelChemCost
        '
        Me.LabelChemCost.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelChemCost.Location = New System.Drawing.Point(71, 66)
        Me.LabelChemCost.Name = "LabelChemCost"
        Me.LabelChemCost.Size = New System.Drawing.Size(70, 13)
        Me.LabelChemCost.TabIndex = 9
        Me.LabelChemCost.Text = "$0.00"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(160, 66)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 10
        Me.Label21.Text = "Per Acre"
        '
        'LabelChemCostPerAcre
        '
        Me.LabelChemCostPerAcre.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelChemCostPerAcre.Location = New System.Drawing.Point(220, 66)
        Me.LabelChemCostPerAcre.Name = "LabelChemCostPerAcre"
        Me.LabelChemCostPerAcre.Size = New System.Drawing.Size(70, 13)
        Me.LabelChemCostPerAcre.TabIndex = 11
        Me.LabelChemCostPerAcre.Text = "$0.00"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(11, 88)
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 12
        Me.Label26.Text = "Service"
        '
        'LabelServiceCost
        '
        Me.LabelServiceCost.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelServiceCost.Location = New System.Drawing.Point(71, 88)
        Me.LabelServiceCost.Name = "LabelServiceCost"
        Me.LabelServiceCost.Size = New System.Drawing.Size(70, 13)
        Me.LabelServiceCost.TabIndex = 13
        Me.LabelServiceCost.Text = "$0.00"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(160, 88)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Per Acre"
        '
        'LabelServiceCostPerAcre
        '
        Me.LabelServiceCostPerAcre.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelServiceCostPerAcre.Location = New System.Drawing.Point(220, 88)
        Me.LabelServiceCostPerAcre.Name = "LabelServiceCostPerAcre"
        Me.LabelServiceCostPerAcre.Size = New System.Drawing.Size(70, 13)
        Me.LabelServiceCostPerAcre.TabIndex = 15
        Me.LabelServiceCostPerAcre.Text = "$0.00"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(11, 110)
        Me.Label44.Name = "Label44"
        Me.Label44.TabIndex = 16
        Me.Label44.Text = "Per Ton"
        '
        'LabelPricePerTon
        '
        Me.LabelPricePerTon.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelPricePerTon.Location = New System.Drawing.Point(71, 110)
        Me.LabelPricePerTon.Name = "LabelPricePerTon"
        Me.LabelPricePerTon.Size = New System.Drawing.Size(70, 13)
        Me.LabelPricePerTon.TabIndex = 17
        Me.LabelPricePerTon.Text = "$0.00"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Visible = False
        Me.Label43.Location = New System.Drawing.Point(160, 110)
        Me.Label43.Name = "Label43"
        Me.Label43.TabIndex = 18
        Me.Label43.Text = "Cost/Acre"
        '
        'LabelCostPerAcre
        '
        Me.LabelCostPerAcre.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelCostPerAcre.Visible = False
        Me.LabelCostPerAcre.Location = New System.Drawing.Point(220, 110)
        Me.LabelCostPerAcre.Name = "LabelCostPerAcre"
        Me.LabelCostPerAcre.Size = New System.Drawing.Size(70, 13)
        Me.LabelCostPerAcre.TabIndex = 19
        Me.LabelCostPerAcre.Text = "$0.00"
        '
        'ButtonShowCost
        '
        Me.ButtonShowCost.Location = New System.Drawing.Point(11, 140)
        Me.ButtonShowCost.Name = "ButtonShowCost"
        Me.ButtonShowCost.Size = New System.Drawing.Size(100, 23)
        Me.ButtonShowCost.TabIndex = 20
        Me.ButtonShowCost.Text = "Sho&w Cost"
        Me.ButtonShowCost.UseVisualStyleBackColor = True
        '
        'ButtonPrintPrice
        '
        Me.ButtonPrintPrice.Location = New System.Drawing.Point(117, 140)
        Me.ButtonPrintPrice.Name = "ButtonPrintPrice"
        Me.ButtonPrintPrice.Size = New System.Drawing.Size(100, 23)
        Me.ButtonPrintPrice.TabIndex = 21
        Me.ButtonPrintPrice.Text = "Print &Quote"
        Me.ButtonPrintPrice.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(8, 11)
        Me.Label48.Name = "Label48"
        Me.Label48.TabIndex = 0
        Me.Label48.Text = "Machine"
        '
        'ComboMachine
        '
        Me.ComboMachine.DataSource = Me.MachinesBindingSource
        Me.ComboMachine.DisplayMember = "ma_desc"
        Me.ComboMachine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMachine.FormattingEnabled = True
        Me.ComboMachine.ValueMember = "ma_machine"
        Me.ComboMachine.Location = New System.Drawing.Point(70, 8)
        Me.ComboMachine.Name = "ComboMachine"
        Me.ComboMachine.Size = New System.Drawing.Size(250, 21)
        Me.ComboMachine.TabIndex = 1
        '
        'ButtonClearMachine
        '
        Me.ButtonClearMachine.Location = New System.Drawing.Point(326, 7)
        Me.ButtonClearMachine.Name = "ButtonClearMachine"
        Me.ButtonClearMachine.Size = New System.Drawing.Size(25, 23)
        Me.ButtonClearMachine.TabIndex = 2
        Me.ButtonClearMachine.Text = "X"
        Me.ButtonClearMachine.UseVisualStyleBackColor = True
        '
        'ButtonGetMachSize
        '
        Me.ButtonGetMachSize.Location = New System.Drawing.Point(357, 7)
        Me.ButtonGetMachSize.Name = "ButtonGetMachSize"
        Me.ButtonGetMachSize.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGetMachSize.TabIndex = 3
        Me.ButtonGetMachSize.Text = "&Get Size"
        Me.ButtonGetMachSize.UseVisualStyleBackColor = True
        '
        'ComboBatchType
        '
        Me.ComboBatchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBatchType.FormattingEnabled = True
        Me.ComboBatchType.Items.AddRange(New Object() {"Equal", "Partial"})
        Me.ComboBatchType.Location = New System.Drawing.Point(8, 38)
        Me.ComboBatchType.Name = "ComboBatchType"
        Me.ComboBatchType.Size = New System.Drawing.Size(100, 21)
        Me.ComboBatchType.TabIndex = 4
        '
        'ComboBatchUnit
        '
        Me.ComboBatchUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBatchUnit.FormattingEnabled = True
        Me.ComboBatchUnit.Items.AddRange(New Object() {"Pounds", "Gallons"})
        Me.ComboBatchUnit.Location = New System.Drawing.Point(114, 38)
        Me.ComboBatchUnit.Name = "ComboBatchUnit"
        Me.ComboBatchUnit.Size = New System.Drawing.Size(100, 21)
        Me.ComboBatchUnit.TabIndex = 5
        '
        'ComboRound
        '
        Me.ComboRound.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRound.FormattingEnabled = True
        Me.ComboRound.Items.AddRange(New Object() {"1 Pound", "5 Pound", "10 Pound"})
        Me.ComboRound.Location = New System.Drawing.Point(220, 38)
        Me.ComboRound.Name = "ComboRound"
        Me.ComboRound.Size = New System.Drawing.Size(100, 21)
        Me.ComboRound.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Batch Size"
        '
        'TextBatchSize
        '
        Me.TextBatchSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBatchSize.Location = New System.Drawing.Point(70, 65)
        Me.TextBatchSize.Name = "TextBatchSize"
        Me.TextBatchSize.Size = New System.Drawing.Size(80, 20)
        Me.TextBatchSize.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(160, 68)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Batches"
        '
        'TextBatches
        '
        Me.TextBatches.ReadOnly = True
        Me.TextBatches.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBatches.Location = New System.Drawing.Point(210, 65)
        Me.TextBatches.Name = "TextBatches"
        Me.TextBatches.Size = New System.Drawing.Size(40, 20)
        Me.TextBatches.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(260, 68)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Override"
        '
        'TextBatchOverride
        '
        Me.TextBatchOverride.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextBatchOverride.Location = New System.Drawing.Point(315, 65)
        Me.TextBatchOverride.Name = "TextBatchOverride"
        Me.TextBatchOverride.Size = New System.Drawing.Size(40, 20)
        Me.TextBatchOverride.TabIndex = 12
        '
        'StraightLine3
        '
        Me.StraightLine3.AntiAlias = True
        Me.StraightLine3.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine3.ForeColor = System.Drawing.Color.DarkGray
        Me.StraightLine3.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Horizontal
        Me.StraightLine3.Thickness = 1.0!
        Me.StraightLine3.Location = New System.Drawing.Point(8, 88)
        Me.StraightLine3.Name = "StraightLine3"
        Me.StraightLine3.Size = New System.Drawing.Size(424, 16)
        Me.StraightLine3.TabIndex = 13
        Me.StraightLine3.Text = "StraightLine3"
        '
        'DataGridBatches
        '
        Me.DataGridBatches.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridBatches.AllowUserToAddRows = False
        Me.DataGridBatches.AllowUserToDeleteRows = False
        Me.DataGridBatches.AutoGenerateColumns = False
        Me.DataGridBatches.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBatches.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BseqDataGridViewTextBoxColumn, Me.BlbsDataGridViewTextBoxColumn, Me.BgalDataGridViewTextBoxColumn})
        Me.DataGridBatches.DataMember = "batches"
        Me.DataGridBatches.DataSource = Me.Blend
        Me.DataGridBatches.ReadOnly = True
        Me.DataGridBatches.RowHeadersVisible = False
        Me.DataGridBatches.Location = New System.Drawing.Point(8, 106)
        Me.DataGridBatches.Name = "DataGridBatches"
        Me.DataGridBatches.Size = New System.Drawing.Size(424, 294)
        Me.DataGridBatches.TabIndex = 14
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(460, 8)
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 15
        Me.Label30.Text = "Blend Comments"
        '
        'TextComments1
        '
        Me.TextComments1.Multiline = True
        Me.TextComments1.Location = New System.Drawing.Point(460, 24)
        Me.TextComments1.Name = "TextComments1"
        Me.TextComments1.Size = New System.Drawing.Size(500, 60)
        Me.TextComments1.TabIndex = 16
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(460, 90)
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 17
        Me.Label31.Text = "Application Comments"
        '
        'TextComments2
        '
        Me.TextComments2.Multiline = True
        Me.TextComments2.Location = New System.Drawing.Point(460, 106)
        Me.TextComments2.Name = "TextComments2"
        Me.TextComments2.Size = New System.Drawing.Size(500, 60)
        Me.TextComments2.TabIndex = 18
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(460, 172)
        Me.Label34.Name = "Label34"
        Me.Label34.TabIndex = 19
        Me.Label34.Text = "Spray Comments"
        '
        'TextComments3
        '
        Me.TextComments3.Multiline = True
        Me.TextComments3.Location = New System.Drawing.Point(460, 188)
        Me.TextComments3.Name = "TextComments3"
        Me.TextComments3.Size = New System.Drawing.Size(500, 60)
        Me.TextComments3.TabIndex = 20
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(460, 254)
        Me.Label35.Name = "Label35"
        Me.Label35.TabIndex = 21
        Me.Label35.Text = "General Comments"
        '
        'TextComments4
        '
        Me.TextComments4.Multiline = True
        Me.TextComments4.Location = New System.Drawing.Point(460, 270)
        Me.TextComments4.Name = "TextComments4"
        Me.TextComments4.Size = New System.Drawing.Size(500, 60)
        Me.TextComments4.TabIndex = 22
        '
        'ButtonReset
        '
        Me.ButtonReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonReset.Location = New System.Drawing.Point(12, 654)
        Me.ButtonReset.Name = "ButtonReset"
        Me.ButtonReset.Size = New System.Drawing.Size(90, 23)
        Me.ButtonReset.TabIndex = 8
        Me.ButtonReset.Text = "&Reset"
        Me.ButtonReset.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(802, 654)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(90, 23)
        Me.ButtonSave.TabIndex = 9
        Me.ButtonSave.Text = "&Save && Print"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.Location = New System.Drawing.Point(898, 654)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(90, 23)
        Me.ButtonClose.TabIndex = 10
        Me.ButtonClose.Text = "&Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'fd_formula
        '
        Me.fd_formula.DataPropertyName = "fd_formula"
        Me.fd_formula.HeaderText = "Formula"
        Me.fd_formula.Name = "fd_formula"
        Me.fd_formula.Visible = False
        '
        'fd_seqmix
        '
        Me.fd_seqmix.DataPropertyName = "fd_seqM"
        Me.fd_seqmix.HeaderText = "Mix"
        Me.fd_seqmix.Name = "fd_seqmix"
        Me.fd_seqmix.Width = 40
        '
        'fd_seqprint
        '
        Me.fd_seqprint.DataPropertyName = "fd_seqP"
        Me.fd_seqprint.HeaderText = "Print"
        Me.fd_seqprint.Name = "fd_seqprint"
        Me.fd_seqprint.Width = 40
        '
        'fd_item
        '
        Me.fd_item.DataPropertyName = "fd_item"
        Me.fd_item.HeaderText = "Item"
        Me.fd_item.Name = "fd_item"
        Me.fd_item.Width = 80
        '
        'fd_itemdesc
        '
        Me.fd_itemdesc.HeaderText = "Description"
        Me.fd_itemdesc.Name = "fd_itemdesc"
        Me.fd_itemdesc.Width = 200
        '
        'fd_ftype
        '
        Me.fd_ftype.DataPropertyName = "fd_ftype"
        Me.fd_ftype.HeaderText = "Type"
        Me.fd_ftype.Name = "fd_ftype"
        Me.fd_ftype.Width = 45
        '
        'fd_use
        '
        Me.fd_use.DataPropertyName = "fd_use"
        Me.fd_use.HeaderText = "Use"
        Me.fd_use.Name = "fd_use"
        Me.fd_use.Width = 45
        '
        'fd_cost
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N4"
        Me.fd_cost.DefaultCellStyle = DataGridViewCellStyle1
        Me.fd_cost.HeaderText = "Cost/Unit"
        Me.fd_cost.Name = "fd_cost"
        Me.fd_cost.Visible = False
        Me.fd_cost.Width = 70
        '
        'bd_seq
        '
        Me.bd_seq.DataPropertyName = "bd_seq"
        Me.bd_seq.HeaderText = "Seq"
        Me.bd_seq.Name = "bd_seq"
        Me.bd_seq.ReadOnly = True
        Me.bd_seq.Visible = False
        '
        'bd_order
        '
        Me.bd_order.DataPropertyName = "bd_order"
        Me.bd_order.HeaderText = "Order"
        Me.bd_order.Name = "bd_order"
        Me.bd_order.ReadOnly = True
        Me.bd_order.Visible = False
        '
        'bd_item
        '
        Me.bd_item.DataPropertyName = "bd_item"
        Me.bd_item.HeaderText = "Item"
        Me.bd_item.Name = "bd_item"
        Me.bd_item.ReadOnly = True
        Me.bd_item.Width = 70
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "bd_desc"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'bd_rate
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        Me.bd_rate.DataPropertyName = "bd_rate"
        Me.bd_rate.DefaultCellStyle = DataGridViewCellStyle2
        Me.bd_rate.HeaderText = "Rate/Acre"
        Me.bd_rate.Name = "bd_rate"
        Me.bd_rate.Width = 70
        '
        'bd_UA
        '
        Me.bd_UA.DataPropertyName = "bd_UA"
        Me.bd_UA.DataSource = Me.Data
        Me.bd_UA.DisplayMember = "unit_master.um_unit"
        Me.bd_UA.ValueMember = "unit_master.um_unit"
        Me.bd_UA.HeaderText = "Unit"
        Me.bd_UA.Name = "bd_UA"
        Me.bd_UA.Width = 60
        '
        'bd_GPA
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        Me.bd_GPA.DefaultCellStyle = DataGridViewCellStyle3
        Me.bd_GPA.HeaderText = "GAL/Acre"
        Me.bd_GPA.Name = "bd_GPA"
        Me.bd_GPA.Visible = False
        Me.bd_GPA.Width = 60
        '
        'bd_QS
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        Me.bd_QS.DataPropertyName = "bd_QS"
        Me.bd_QS.DefaultCellStyle = DataGridViewCellStyle4
        Me.bd_QS.HeaderText = "Amount"
        Me.bd_QS.Name = "bd_QS"
        Me.bd_QS.Width = 70
        '
        'bd_US
        '
        Me.bd_US.DataPropertyName = "bd_US"
        Me.bd_US.HeaderText = "Unit"
        Me.bd_US.Name = "bd_US"
        Me.bd_US.ReadOnly = True
        Me.bd_US.Width = 40
        '
        'bd_gallons
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        Me.bd_gallons.DefaultCellStyle = DataGridViewCellStyle5
        Me.bd_gallons.HeaderText = "Gallons"
        Me.bd_gallons.Name = "bd_gallons"
        Me.bd_gallons.ReadOnly = True
        Me.bd_gallons.Visible = False
        Me.bd_gallons.Width = 60
        '
        'bd_use
        '
        Me.bd_use.DataPropertyName = "bd_use"
        Me.bd_use.HeaderText = "Use"
        Me.bd_use.Name = "bd_use"
        Me.bd_use.Width = 35
        '
        'bd_blend
        '
        Me.bd_blend.DataPropertyName = "bd_blend"
        Me.bd_blend.HeaderText = "Blend"
        Me.bd_blend.Name = "bd_blend"
        Me.bd_blend.Width = 40
        '
        'bd_rollup
        '
        Me.bd_rollup.DataPropertyName = "bd_rollup"
        Me.bd_rollup.HeaderText = "Rollup"
        Me.bd_rollup.Name = "bd_rollup"
        Me.bd_rollup.Width = 45
        '
        'bd_weight
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        Me.bd_weight.DataPropertyName = "bd_weight"
        Me.bd_weight.DefaultCellStyle = DataGridViewCellStyle6
        Me.bd_weight.HeaderText = "Weight"
        Me.bd_weight.Name = "bd_weight"
        Me.bd_weight.ReadOnly = True
        Me.bd_weight.Width = 50
        '
        'bd_fertcode
        '
        Me.bd_fertcode.DataPropertyName = "bd_code"
        Me.bd_fertcode.HeaderText = "Code"
        Me.bd_fertcode.Name = "bd_fertcode"
        Me.bd_fertcode.ReadOnly = True
        Me.bd_fertcode.Width = 40
        '
        'BdseqDataGridViewTextBoxColumn
        '
        Me.BdseqDataGridViewTextBoxColumn.DataPropertyName = "bd_seq"
        Me.BdseqDataGridViewTextBoxColumn.HeaderText = "Seq"
        Me.BdseqDataGridViewTextBoxColumn.Name = "BdseqDataGridViewTextBoxColumn"
        Me.BdseqDataGridViewTextBoxColumn.ReadOnly = True
        Me.BdseqDataGridViewTextBoxColumn.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "bd_order"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Order"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Visible = False
        '
        'bd_printseq
        '
        Me.bd_printseq.DataPropertyName = "bd_printseq"
        Me.bd_printseq.HeaderText = "Print"
        Me.bd_printseq.Name = "bd_printseq"
        Me.bd_printseq.ReadOnly = True
        Me.bd_printseq.Visible = False
        '
        'bd_code
        '
        Me.bd_code.DataPropertyName = "bd_code"
        Me.bd_code.HeaderText = "Code"
        Me.bd_code.Name = "bd_code"
        Me.bd_code.ReadOnly = True
        Me.bd_code.Width = 40
        '
        'bd_ftype
        '
        Me.bd_ftype.DataPropertyName = "bd_ftype"
        Me.bd_ftype.HeaderText = "Type"
        Me.bd_ftype.Name = "bd_ftype"
        Me.bd_ftype.ReadOnly = True
        Me.bd_ftype.Width = 40
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "bd_item"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Item"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 70
        '
        'bd_desc
        '
        Me.bd_desc.DataPropertyName = "bd_desc"
        Me.bd_desc.HeaderText = "Description"
        Me.bd_desc.Name = "bd_desc"
        Me.bd_desc.ReadOnly = True
        Me.bd_desc.Width = 170
        '
        'bs_QS_price
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        Me.bs_QS_price.DataPropertyName = "bd_QS"
        Me.bs_QS_price.DefaultCellStyle = DataGridViewCellStyle7
        Me.bs_QS_price.HeaderText = "Quantity"
        Me.bs_QS_price.Name = "bs_QS_price"
        Me.bs_QS_price.ReadOnly = True
        Me.bs_QS_price.Width = 70
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "bd_US"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Unit"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 40
        '
        'bd_price
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N4"
        Me.bd_price.DataPropertyName = "bd_price"
        Me.bd_price.DefaultCellStyle = DataGridViewCellStyle8
        Me.bd_price.HeaderText = "Price"
        Me.bd_price.Name = "bd_price"
        Me.bd_price.Width = 70
        '
        'bd_amount
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        Me.bd_amount.DataPropertyName = "bd_amount"
        Me.bd_amount.DefaultCellStyle = DataGridViewCellStyle9
        Me.bd_amount.HeaderText = "Amount"
        Me.bd_amount.Name = "bd_amount"
        Me.bd_amount.ReadOnly = True
        Me.bd_amount.Width = 80
        '
        'bd_cost
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N4"
        Me.bd_cost.DataPropertyName = "bd_cost"
        Me.bd_cost.DefaultCellStyle = DataGridViewCellStyle10
        Me.bd_cost.HeaderText = "Cost"
        Me.bd_cost.Name = "bd_cost"
        Me.bd_cost.ReadOnly = True
        Me.bd_cost.Visible = False
        Me.bd_cost.Width = 70
        '
        'bd_customprice
        '
        Me.bd_customprice.DataPropertyName = "bd_customprice"
        Me.bd_customprice.HeaderText = "Custom"
        Me.bd_customprice.Name = "bd_customprice"
        Me.bd_customprice.Width = 50
        '
        'BseqDataGridViewTextBoxColumn
        '
        Me.BseqDataGridViewTextBoxColumn.DataPropertyName = "b_seq"
        Me.BseqDataGridViewTextBoxColumn.HeaderText = "Batch"
        Me.BseqDataGridViewTextBoxColumn.Name = "BseqDataGridViewTextBoxColumn"
        Me.BseqDataGridViewTextBoxColumn.ReadOnly = True
        Me.BseqDataGridViewTextBoxColumn.Width = 60
        '
        'BlbsDataGridViewTextBoxColumn
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        Me.BlbsDataGridViewTextBoxColumn.DataPropertyName = "b_lbs"
        Me.BlbsDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.BlbsDataGridViewTextBoxColumn.HeaderText = "LBS"
        Me.BlbsDataGridViewTextBoxColumn.Name = "BlbsDataGridViewTextBoxColumn"
        Me.BlbsDataGridViewTextBoxColumn.ReadOnly = True
        Me.BlbsDataGridViewTextBoxColumn.Width = 100
        '
        'BgalDataGridViewTextBoxColumn
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        Me.BgalDataGridViewTextBoxColumn.DataPropertyName = "b_gal"
        Me.BgalDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.BgalDataGridViewTextBoxColumn.HeaderText = "GAL"
        Me.BgalDataGridViewTextBoxColumn.Name = "BgalDataGridViewTextBoxColumn"
        Me.BgalDataGridViewTextBoxColumn.ReadOnly = True
        Me.BgalDataGridViewTextBoxColumn.Width = 100
        '
        'Data
        '
        Me.Data.DataSetName = "data"
        Me.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Account_masterBindingSource
        '
        Me.Account_masterBindingSource.DataMember = "account_master"
        Me.Account_masterBindingSource.DataSource = Me.Data
        '
        'Crop_masterBindingSource
        '
        Me.Crop_masterBindingSource.DataMember = "crop_master"
        Me.Crop_masterBindingSource.DataSource = Me.Data
        '
        'Formula_masterBindingSource
        '
        Me.Formula_masterBindingSource.DataMember = "formula_master"
        Me.Formula_masterBindingSource.DataSource = Me.Data
        '
        'Formula_detailBindingSource
        '
        Me.Formula_detailBindingSource.DataMember = "formula_detail"
        Me.Formula_detailBindingSource.DataSource = Me.Data
        '
        'Farm_masterBindingSource
        '
        Me.Farm_masterBindingSource.DataMember = "farm_master"
        Me.Farm_masterBindingSource.DataSource = Me.Data
        '
        'Field_masterBindingSource
        '
        Me.Field_masterBindingSource.DataMember = "field_master"
        Me.Field_masterBindingSource.DataSource = Me.Data
        '
        'Item_masterBindingSource
        '
        Me.Item_masterBindingSource.DataMember = "item_master"
        Me.Item_masterBindingSource.DataSource = Me.Data
        '
        'Item_balanceBindingSource
        '
        Me.Item_balanceBindingSource.DataMember = "item_balance"
        Me.Item_balanceBindingSource.DataSource = Me.Data
        '
        'OperatorsBindingSource
        '
        Me.OperatorsBindingSource.DataMember = "operators"
        Me.OperatorsBindingSource.DataSource = Me.Data
        '
        'MachinesBindingSource
        '
        Me.MachinesBindingSource.DataMember = "machines"
        Me.MachinesBindingSource.DataSource = Me.Data
        '
        'Splits_masterBindingSource
        '
        Me.Splits_masterBindingSource.DataMember = "splits_master"
        Me.Splits_masterBindingSource.DataSource = Me.Data
        '
        'Plevel_masterBindingSource
        '
        Me.Plevel_masterBindingSource.DataMember = "plevel_master"
        Me.Plevel_masterBindingSource.DataSource = Me.Data
        '
        'Unit_masterBindingSource
        '
        Me.Unit_masterBindingSource.DataMember = "unit_master"
        Me.Unit_masterBindingSource.DataSource = Me.Data
        '
        'Account_masterTableAdapter
        '
        Me.Account_masterTableAdapter.ClearBeforeFill = True
        '
        'Crop_masterTableAdapter
        '
        Me.Crop_masterTableAdapter.ClearBeforeFill = True
        '
        'Formula_masterTableAdapter
        '
        Me.Formula_masterTableAdapter.ClearBeforeFill = True
        '
        'Formula_detailTableAdapter
        '
        Me.Formula_detailTableAdapter.ClearBeforeFill = True
        '
        'Farm_masterTableAdapter
        '
        Me.Farm_masterTableAdapter.ClearBeforeFill = True
        '
        'Field_masterTableAdapter
        '
        Me.Field_masterTableAdapter.ClearBeforeFill = True
        '
        'Item_masterTableAdapter
        '
        Me.Item_masterTableAdapter.ClearBeforeFill = True
        '
        'Item_balanceTableAdapter
        '
        Me.Item_balanceTableAdapter.ClearBeforeFill = True
        '
        'Item_sourceTableAdapter
        '
        Me.Item_sourceTableAdapter.ClearBeforeFill = True
        '
        'OperatorsTableAdapter
        '
        Me.OperatorsTableAdapter.ClearBeforeFill = True
        '
        'MachinesTableAdapter
        '
        Me.MachinesTableAdapter.ClearBeforeFill = True
        '
        'Splits_masterTableAdapter
        '
        Me.Splits_masterTableAdapter.ClearBeforeFill = True
        '
        'Plevel_masterTableAdapter
        '
        Me.Plevel_masterTableAdapter.ClearBeforeFill = True
        '
        'Unit_masterTableAdapter
        '
        Me.Unit_masterTableAdapter.ClearBeforeFill = True
        '
        'Inventory_blendsTableAdapter
        '
        Me.Inventory_blendsTableAdapter.ClearBeforeFill = True
        '
        'Blend
        '
        Me.Blend.DataSetName = "Blend"
        Me.Blend.Tables.AddRange(New System.Data.DataTable() {Me.blend_detail, Me.DataTable1})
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
        Me.DataColumn1.DataType = GetType(Integer)
        Me.DataColumn1.DefaultValue = CType(0, Integer)
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "bd_item"
        Me.DataColumn2.DefaultValue = ""
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "bd_desc"
        Me.DataColumn3.DefaultValue = ""
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "bd_use"
        Me.DataColumn4.DataType = GetType(Boolean)
        Me.DataColumn4.DefaultValue = False
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "bd_ftype"
        Me.DataColumn5.DefaultValue = ""
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "bd_order"
        Me.DataColumn6.DataType = GetType(Integer)
        Me.DataColumn6.DefaultValue = CType(0, Integer)
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "bd_printseq"
        Me.DataColumn7.DataType = GetType(Integer)
        Me.DataColumn7.DefaultValue = CType(0, Integer)
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "bd_code"
        Me.DataColumn8.DefaultValue = ""
        '
        'DataColumn9
        '
        Me.DataColumn9.ColumnName = "bd_blend"
        Me.DataColumn9.DataType = GetType(Boolean)
        Me.DataColumn9.DefaultValue = False
        '
        'DataColumn10
        '
        Me.DataColumn10.ColumnName = "bd_UA"
        Me.DataColumn10.DefaultValue = ""
        '
        'DataColumn11
        '
        Me.DataColumn11.ColumnName = "bd_US"
        Me.DataColumn11.DefaultValue = ""
        '
        'DataColumn12
        '
        Me.DataColumn12.ColumnName = "bd_convert"
        Me.DataColumn12.DataType = GetType(Double)
        Me.DataColumn12.DefaultValue = CType(0, Double)
        '
        'DataColumn13
        '
        Me.DataColumn13.ColumnName = "bd_rollup"
        Me.DataColumn13.DataType = GetType(Boolean)
        Me.DataColumn13.DefaultValue = False
        '
        'DataColumn14
        '
        Me.DataColumn14.ColumnName = "bd_rate"
        Me.DataColumn14.DataType = GetType(Double)
        Me.DataColumn14.DefaultValue = CType(0, Double)
        '
        'DataColumn15
        '
        Me.DataColumn15.ColumnName = "bd_QR"
        Me.DataColumn15.DataType = GetType(Double)
        Me.DataColumn15.DefaultValue = CType(0, Double)
        '
        'DataColumn16
        '
        Me.DataColumn16.ColumnName = "bd_QB"
        Me.DataColumn16.DataType = GetType(Double)
        Me.DataColumn16.DefaultValue = CType(0, Double)
        '
        'DataColumn17
        '
        Me.DataColumn17.ColumnName = "bd_QS"
        Me.DataColumn17.DataType = GetType(Double)
        Me.DataColumn17.DefaultValue = CType(0, Double)
        '
        'DataColumn18
        '
        Me.DataColumn18.ColumnName = "bd_price"
        Me.DataColumn18.DataType = GetType(Double)
        Me.DataColumn18.DefaultValue = CType(0, Double)
        '
        'DataColumn19
        '
        Me.DataColumn19.ColumnName = "bd_amount"
        Me.DataColumn19.DataType = GetType(Double)
        Me.DataColumn19.DefaultValue = CType(0, Double)
        '
        'DataColumn20
        '
        Me.DataColumn20.ColumnName = "bd_cost"
        Me.DataColumn20.DataType = GetType(Double)
        Me.DataColumn20.DefaultValue = CType(0, Double)
        '
        'DataColumn21
        '
        Me.DataColumn21.ColumnName = "bd_customprice"
        Me.DataColumn21.DataType = GetType(Boolean)
        Me.DataColumn21.DefaultValue = False
        '
        'DataColumn22
        '
        Me.DataColumn22.ColumnName = "bd_weight"
        Me.DataColumn22.DataType = GetType(Double)
        Me.DataColumn22.DefaultValue = CType(1, Double)
        '
        'DataColumn23
        '
        Me.DataColumn23.ColumnName = "bd_density"
        Me.DataColumn23.DataType = GetType(Double)
        Me.DataColumn23.DefaultValue = CType(1, Double)
        '
        'DataColumn24
        '
        Me.DataColumn24.ColumnName = "bd_requested"
        Me.DataColumn24.DataType = GetType(Double)
        Me.DataColumn24.DefaultValue = CType(0, Double)
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.b_seq, Me.b_lbs, Me.b_gal})
        Me.DataTable1.TableName = "batches"
        '
        'b_seq
        '
        Me.b_seq.ColumnName = "b_seq"
        Me.b_seq.DataType = GetType(Integer)
        Me.b_seq.DefaultValue = CType(0, Integer)
        '
        'b_lbs
        '
        Me.b_lbs.ColumnName = "b_lbs"
        Me.b_lbs.DataType = GetType(Double)
        Me.b_lbs.DefaultValue = CType(0, Double)
        '
        'b_gal
        '
        Me.b_gal.ColumnName = "b_gal"
        Me.b_gal.DataType = GetType(Double)
        Me.b_gal.DefaultValue = CType(0, Double)
        '
        'Blend_BindingSource
        '
        Me.Blend_BindingSource.DataMember = "blend_detail"
        Me.Blend_BindingSource.DataSource = Me.Blend
        '
        'ErrPro
        '
        Me.ErrPro.ContainerControl = Me
        '
        'Timer
        '
        Me.Timer.Interval = 60000
        '
        'TimerKahler
        '
        Me.TimerKahler.Interval = 30000
        '
        'FertilizerBlending
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 689)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonReset)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ButtonInventoryBlend)
        Me.Controls.Add(Me.ButtonDispatchBlend)
        Me.Controls.Add(Me.TextLocation)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBlend)
        Me.Controls.Add(Me.GroupBox1)
        Me.MinimumSize = New System.Drawing.Size(1016, 727)
        Me.Name = "FertilizerBlending"
        Me.Text = "Fertilizer Blending"
        CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.blend_detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Account_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Crop_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Formula_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Formula_detailBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Farm_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Item_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Item_balanceBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OperatorsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MachinesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Splits_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Plevel_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Unit_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Blend_BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridFormula, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridProducts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridPrices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridBatches, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupLiquidAdjustments.ResumeLayout(False)
        Me.GroupLiquidAdjustments.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPageBatches.ResumeLayout(False)
        Me.TabPageBatches.PerformLayout()
        Me.TabPagePricing.ResumeLayout(False)
        Me.TabPagePricing.PerformLayout()
        Me.TabPageProducts.ResumeLayout(False)
        Me.TabPageProducts.PerformLayout()
        Me.TabPageBlends.ResumeLayout(False)
        Me.TabPageBlends.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBlend.ResumeLayout(False)
        Me.GroupBlend.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
        ' The screen binds its lists in a BindingContext of its own. Under Mono an MDI child takes
        ' the main window's, and once that one is made (the screen opened before), the grids take it
        ' unannounced and the lists on the tabs are never bound: they stayed empty.
        Me.BindingContext = New System.Windows.Forms.BindingContext()

    End Sub





    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonLookupAccount As System.Windows.Forms.Button
    Friend WithEvents ComboAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Data As BelmeNia.data
    Friend WithEvents Account_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Account_masterTableAdapter As BelmeNia.dataTableAdapters.account_masterTableAdapter
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboCrop As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextAcres As System.Windows.Forms.TextBox
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPageBlends As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabPageProducts As System.Windows.Forms.TabPage
    Friend WithEvents TabPagePricing As System.Windows.Forms.TabPage
    Friend WithEvents TabPageBatches As System.Windows.Forms.TabPage
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents TextBlendComments As System.Windows.Forms.TextBox
    Friend WithEvents DataGridFormula As System.Windows.Forms.DataGridView

    Friend WithEvents TextRec11 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec10 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec9 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec8 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec7 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec6 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec5 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec4 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec3 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec2 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec1 As System.Windows.Forms.TextBox
    Friend WithEvents TextRec0 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents i9 As System.Windows.Forms.Label
    Friend WithEvents i8 As System.Windows.Forms.Label
    Friend WithEvents i7 As System.Windows.Forms.Label
    Friend WithEvents i6 As System.Windows.Forms.Label
    Friend WithEvents i5 As System.Windows.Forms.Label
    Friend WithEvents i4 As System.Windows.Forms.Label
    Friend WithEvents i3 As System.Windows.Forms.Label
    Friend WithEvents i2 As System.Windows.Forms.Label
    Friend WithEvents i1 As System.Windows.Forms.Label
    Friend WithEvents i0 As System.Windows.Forms.Label
    Friend WithEvents i11 As System.Windows.Forms.Label
    Friend WithEvents i10 As System.Windows.Forms.Label
    Friend WithEvents ButtonCalc As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextPoundsPerAcre As System.Windows.Forms.TextBox
    Friend WithEvents Formula_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Formula_masterTableAdapter As BelmeNia.dataTableAdapters.formula_masterTableAdapter
    Friend WithEvents Crop_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Crop_masterTableAdapter As BelmeNia.dataTableAdapters.crop_masterTableAdapter
    Friend WithEvents Formula_detailBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Formula_detailTableAdapter As BelmeNia.dataTableAdapters.formula_detailTableAdapter
    Friend WithEvents fd_seqmix As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fd_seqprint As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Farm_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Farm_masterTableAdapter As BelmeNia.dataTableAdapters.farm_masterTableAdapter
    Friend WithEvents Field_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Field_masterTableAdapter As BelmeNia.dataTableAdapters.field_masterTableAdapter
    Friend WithEvents ErrPro As System.Windows.Forms.ErrorProvider
    Friend WithEvents ButtonClearField As System.Windows.Forms.Button
    Friend WithEvents ButtonClearFarm As System.Windows.Forms.Button

End Class
