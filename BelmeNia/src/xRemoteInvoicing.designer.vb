Partial Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N2"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N5"
        Me.ButtonComplete = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.DataGridViewInvoice = New System.Windows.Forms.DataGridView()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.Data = New BelmeNia.data()
        Me.Account_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Account_masterTableAdapter = New BelmeNia.dataTableAdapters.account_masterTableAdapter()
        Me.ButtonClearItem = New System.Windows.Forms.Button()
        Me.CheckNoDiscounts = New System.Windows.Forms.CheckBox()
        Me.ComboItem = New BoundComboBox()
        Me.Item_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Item_masterTableAdapter = New BelmeNia.dataTableAdapters.item_masterTableAdapter()
        Me.TextTotal = New System.Windows.Forms.TextBox()
        Me.TextTax = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextAMT = New System.Windows.Forms.TextBox()
        Me.TextQTY = New System.Windows.Forms.TextBox()
        Me.ComboTank = New BoundComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextPercentFull = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextDriver = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Tank_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Tank_masterTableAdapter = New BelmeNia.dataTableAdapters.tank_masterTableAdapter()
        Me.GPSTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Item_balanceBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Item_balanceTableAdapter = New BelmeNia.dataTableAdapters.item_balanceTableAdapter()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ButtonReset = New System.Windows.Forms.Button()
        Me.ComboTaxCode = New BoundComboBox()
        Me.Tax_codesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Tax_codesTableAdapter = New BelmeNia.dataTableAdapters.tax_codesTableAdapter()
        Me.CheckNoTax = New System.Windows.Forms.CheckBox()
        Me.Invoice = New System.Data.DataSet()
        Me.invoice_detail = New System.Data.DataTable()
        Me.Term_codesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Term_codesTableAdapter = New BelmeNia.dataTableAdapters.term_codesTableAdapter()
        Me.Contract_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Contract_masterTableAdapter = New BelmeNia.dataTableAdapters.contract_masterTableAdapter()
        Me.CheckNoteLine = New System.Windows.Forms.CheckBox()
        Me.ButtonLookupItem = New System.Windows.Forms.Button()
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
        Me.LCTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DataColumn22 = New System.Data.DataColumn()
        Me.DataColumn23 = New System.Data.DataColumn()
        Me.TrancodesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Tran_codesTableAdapter = New BelmeNia.dataTableAdapters.tran_codesTableAdapter()
        Me.TrantypesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Tran_typesTableAdapter = New BelmeNia.dataTableAdapters.tran_typesTableAdapter()
        Me.PaytypesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Pay_typesTableAdapter = New BelmeNia.dataTableAdapters.pay_typesTableAdapter()
        Me.ErrPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabComponents = New System.Windows.Forms.TabControl()
        Me.TabGPS = New System.Windows.Forms.TabPage()
        Me.PanelStatus = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonStop = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ButtonStart = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TextLong = New System.Windows.Forms.TextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.TextLat = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabLC = New System.Windows.Forms.TabPage()
        Me.TextLCMax2 = New System.Windows.Forms.TextBox()
        Me.TextLCMax1 = New System.Windows.Forms.TextBox()
        Me.ButtonLCStop2 = New System.Windows.Forms.Button()
        Me.ButtonLCStart2 = New System.Windows.Forms.Button()
        Me.ButtonLCStop1 = New System.Windows.Forms.Button()
        Me.ButtonLCStart1 = New System.Windows.Forms.Button()
        Me.TextLCQty2 = New System.Windows.Forms.TextBox()
        Me.TextLCQty1 = New System.Windows.Forms.TextBox()
        Me.TabMidcom = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ComboPayType = New BoundComboBox()
        Me.ButtonLookupAccount = New System.Windows.Forms.Button()
        Me.TextComment3 = New System.Windows.Forms.TextBox()
        Me.TextComment2 = New System.Windows.Forms.TextBox()
        Me.TextComment1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextLocation = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboTerm = New BoundComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DateTimeDue = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DateTimeInv = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboTranType = New BoundComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboTranCode = New BoundComboBox()
        Me.ComboAccount = New BoundComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TextAIInfo = New System.Windows.Forms.TextBox()
        Me.TextAIAddress = New System.Windows.Forms.TextBox()
        Me.ButtonLCUse2 = New System.Windows.Forms.Button()
        Me.ButtonLCUse1 = New System.Windows.Forms.Button()
        Me.ButtonLCConnect = New System.Windows.Forms.Button()
        Me.ButtonMidcomConnect = New System.Windows.Forms.Button()
        Me.ButtonMidcomGetQty1 = New System.Windows.Forms.Button()
        Me.TextMidcomLine = New System.Windows.Forms.TextBox()
        Me.ButtonMidcomPrintLine = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.DataColumn24 = New System.Data.DataColumn()
        Me.DataColumn25 = New System.Data.DataColumn()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.CheckSplit = New System.Windows.Forms.CheckBox()
        Me.ComboSplitGroups = New BoundComboBox()
        Me.DataGridViewSplit = New System.Windows.Forms.DataGridView()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Splits_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Splits_masterTableAdapter = New BelmeNia.dataTableAdapters.splits_masterTableAdapter()
        Me.ButtonClearSplit = New System.Windows.Forms.Button()
        Me.ButtonAddSplit = New System.Windows.Forms.Button()
        Me.split_detail = New System.Data.DataTable()
        Me.DataColumn26 = New System.Data.DataColumn()
        Me.DataColumn27 = New System.Data.DataColumn()
        Me.DataColumn28 = New System.Data.DataColumn()
        Me.ButtonEvenSplit = New System.Windows.Forms.Button()
        Me.DataColumn29 = New System.Data.DataColumn()
        Me.TextSplitTotal = New System.Windows.Forms.TextBox()
        Me.SdaccountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SdnameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SdpercentDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataColumn30 = New System.Data.DataColumn()
        Me.TabEMH = New System.Windows.Forms.TabPage()
        Me.ButtonEMH = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextEMHGallons = New System.Windows.Forms.TextBox()
        Me.EMHTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TextEMHBuffer = New System.Windows.Forms.TextBox()
        Me.ButtonEMHStart = New System.Windows.Forms.Button()
        Me.ComboDiscounts = New BoundComboBox()
        Me.Discount_codesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Discount_codesTableAdapter = New BelmeNia.dataTableAdapters.discount_codesTableAdapter()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextNet = New System.Windows.Forms.TextBox()
        Me.TextCOD = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CheckCashDiscount = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.LabelInvoice = New System.Windows.Forms.Label()
        Me.NucommTimer = New System.Windows.Forms.Timer(Me.components)
        Me.CheckOverrideTank = New System.Windows.Forms.CheckBox()
        Me.ButtonPrintInvHeader = New System.Windows.Forms.Button()
        Me.LabelTaxCode = New System.Windows.Forms.Label()
        Me.ButtonMidcomEnd = New System.Windows.Forms.Button()
        Me.ButtonMidcomStart = New System.Windows.Forms.Button()
        Me.Discount_linesTableAdapter = New BelmeNia.dataTableAdapters.discount_linesTableAdapter()
        Me.Discount_linesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DiscountList = New System.Windows.Forms.DataGridView()
        Me.DataColumn31 = New System.Data.DataColumn()
        Me.DataColumn32 = New System.Data.DataColumn()
        Me.Account_exemptTableAdapter = New BelmeNia.dataTableAdapters.account_exemptTableAdapter()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TextTankInfo = New System.Windows.Forms.TextBox()
        Me.ButtonTankCheck = New System.Windows.Forms.Button()
        Me.ButtonTankEdit = New System.Windows.Forms.Button()
        Me.ButtonMidcomGetQty2 = New System.Windows.Forms.Button()
        Me.CheckLockDueDate = New System.Windows.Forms.CheckBox()
        Me.TextLastGallons = New System.Windows.Forms.TextBox()
        Me.TextLastDelivery = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.dl_checked = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dl_desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dl_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dl_rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dl_percent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dl_xover = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckDeposit = New System.Windows.Forms.CheckBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.ButtonECountConnect = New System.Windows.Forms.Button()
        Me.ButtonECountQuantity = New System.Windows.Forms.Button()
        Me.ButtonECountEnd = New System.Windows.Forms.Button()
        Me.ButtonECountStart = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextECountMax = New System.Windows.Forms.TextBox()
        Me.ButtonBillToLookup = New System.Windows.Forms.Button()
        Me.CheckDeliveryDocument = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextQuantity = New System.Windows.Forms.TextBox()
        Me.ButtonLastAccount = New System.Windows.Forms.Button()
        Me.RadioMeter02 = New System.Windows.Forms.RadioButton()
        Me.RadioMeter01 = New System.Windows.Forms.RadioButton()
        Me.Fuel_callsTableAdapter = New BelmeNia.dataTableAdapters.fuel_callsTableAdapter()
        Me.DataColumn33 = New System.Data.DataColumn()
        Me.DataColumn34 = New System.Data.DataColumn()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextDeliveryType = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ComboMidComMeter = New System.Windows.Forms.ComboBox()
        Me.ButtonDeliveriesLookup = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Invoice_detailTableAdapter = New BelmeNia.dataTableAdapters.invoice_detailTableAdapter()
        Me.Invoice_detailBindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.Data2 = New BelmeNia.data()
        Me.ButtonReload = New System.Windows.Forms.Button()
        Me.Labelmember = New System.Windows.Forms.Label()
        Me.TextMember = New System.Windows.Forms.TextBox()
        Me.LabelPO = New System.Windows.Forms.Label()
        Me.TextPORequired = New System.Windows.Forms.TextBox()
        Me.ComboUPR = New BoundComboBox()
        Me.DS1 = New System.Data.DataSet()
        Me.DT1 = New System.Data.DataTable()
        Me.DataColumn35 = New System.Data.DataColumn()
        Me.DataColumn36 = New System.Data.DataColumn()
        Me.DataColumn37 = New System.Data.DataColumn()
        Me.DataColumn38 = New System.Data.DataColumn()
        Me.DataColumn39 = New System.Data.DataColumn()
        Me.DataColumn40 = New System.Data.DataColumn()
        Me.DataColumn41 = New System.Data.DataColumn()
        Me.DataColumn42 = New System.Data.DataColumn()
        Me.DataColumn43 = New System.Data.DataColumn()
        Me.DataColumn44 = New System.Data.DataColumn()
        Me.DataColumn45 = New System.Data.DataColumn()
        Me.DataColumn46 = New System.Data.DataColumn()
        Me.ComboBillTo = New BoundComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.CheckBill2 = New System.Windows.Forms.CheckBox()
        Me.Account_masterBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataColumn47 = New System.Data.DataColumn()
        Me.DataColumn49 = New System.Data.DataColumn()
        Me.DataColumn48 = New System.Data.DataColumn()
        Me.SerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.NeptuneTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.ButtonStartNeptune = New System.Windows.Forms.Button()
        Me.ButtonNeptuneUseGallons = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextNeptuneGallons = New System.Windows.Forms.TextBox()
        Me.DataColumn50 = New System.Data.DataColumn()
        Me.TextAccount = New System.Windows.Forms.TextBox()
        Me.TextNonPeakDays = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TextPeakDays = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.DataTable1 = New System.Data.DataTable()
        Me.DataColumn51 = New System.Data.DataColumn()
        Me.DataColumn52 = New System.Data.DataColumn()
        Me.used_contracts = New System.Data.DataTable()
        Me.DataColumn53 = New System.Data.DataColumn()
        Me.DataColumn54 = New System.Data.DataColumn()
        Me.DataColumn55 = New System.Data.DataColumn()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextTankMemo = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextMidcomMaxGals = New System.Windows.Forms.TextBox()
        Me.DataColumn56 = New System.Data.DataColumn()
        Me.DataColumn57 = New System.Data.DataColumn()
        Me.DataColumn58 = New System.Data.DataColumn()
        Me.EcountTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Contracts = New System.Windows.Forms.TabPage()
        Me.TextContracts = New System.Windows.Forms.TextBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.InvoiceDetail = New System.Windows.Forms.TabPage()
        Me.Inventory = New System.Windows.Forms.TabPage()
        Me.DataGridViewInventory = New System.Windows.Forms.DataGridView()
        Me.ButtonRefreshInventory = New System.Windows.Forms.Button()
        Me.Inventory_itemBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Inventory_balanceBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Inventory_balanceTableAdapter = New BelmeNia.dataTableAdapters.inventory_balanceTableAdapter()
        Me.invBalances = New System.Data.DataTable()
        Me.DataColumn59 = New System.Data.DataColumn()
        Me.DataColumn60 = New System.Data.DataColumn()
        Me.DataColumn61 = New System.Data.DataColumn()
        Me.DataColumn62 = New System.Data.DataColumn()
        Me.DataColumn63 = New System.Data.DataColumn()
        Me.IritemDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LoadedDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnloadedDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BalanceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonPrintInventory = New System.Windows.Forms.Button()
        Me.taxontax_data = New System.Data.DataTable()
        Me.DataColumn64 = New System.Data.DataColumn()
        Me.DataColumn65 = New System.Data.DataColumn()
        Me.DataColumn66 = New System.Data.DataColumn()
        Me.DataColumn67 = New System.Data.DataColumn()
        Me.DataColumn68 = New System.Data.DataColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextARMemo = New System.Windows.Forms.TextBox()
        Me.ButtonTesteCount = New System.Windows.Forms.Button()
        Me.Display_AccountsTableAdapter = New BelmeNia.dataTableAdapters.Display_AccountsTableAdapter()
        Me.Display_AccountsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Display_AccountsBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.TextBillTo = New System.Windows.Forms.TextBox()
        Me.PanelCustInfo = New System.Windows.Forms.Panel()
        Me.TextKeyedCustomer = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.UpdatePercentFull = New System.Windows.Forms.TabPage()
        Me.ButtonUpdatePercentFull = New System.Windows.Forms.Button()
        Me.TextPfullPercent = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ComboPfullTank = New BoundComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.ButtonPFullLookup = New System.Windows.Forms.Button()
        Me.ComboPfullAcct = New BoundComboBox()
        Me.ButtoneCountStatus = New System.Windows.Forms.Button()
        Me.TextTankPercentFull = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.DataColumn69 = New System.Data.DataColumn()
        Me.DataColumn70 = New System.Data.DataColumn()
        Me.SeqDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.contracttype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UprDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmtDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContractDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxcodeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxitemDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TranDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TermDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LocDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TankDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DriverDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FullDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.discount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.deposit = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.latitude = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.longitude = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.split = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.totItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.begPercent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.truck = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabComponents.SuspendLayout()
        Me.TabGPS.SuspendLayout()
        Me.TabLC.SuspendLayout()
        Me.TabMidcom.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabEMH.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.Contracts.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.InvoiceDetail.SuspendLayout()
        Me.Inventory.SuspendLayout()
        Me.PanelCustInfo.SuspendLayout()
        Me.UpdatePercentFull.SuspendLayout()
        CType(Me.DataGridViewInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Account_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Item_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tank_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Item_balanceBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tax_codesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Invoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.invoice_detail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Term_codesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Contract_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrancodesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrantypesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PaytypesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewSplit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Splits_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.split_detail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Discount_codesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Discount_linesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DiscountList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Invoice_detailBindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Data2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DT1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Account_masterBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.used_contracts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewInventory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Inventory_itemBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Inventory_balanceBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.invBalances, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.taxontax_data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display_AccountsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display_AccountsBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Invoice
        '
        Me.Invoice.DataSetName = "Invoice"
        Me.Invoice.Tables.AddRange(New System.Data.DataTable() {Me.invoice_detail, Me.split_detail, Me.used_contracts})
        '
        'DS1
        '
        Me.DS1.DataSetName = "DS1"
        Me.DS1.Tables.AddRange(New System.Data.DataTable() {Me.DT1, Me.DataTable1})
        '
        'invoice_detail
        '
        Me.invoice_detail.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9, Me.DataColumn10, Me.DataColumn11, Me.DataColumn12, Me.DataColumn13, Me.DataColumn14, Me.DataColumn15, Me.DataColumn16, Me.DataColumn17, Me.DataColumn18, Me.DataColumn19, Me.DataColumn20, Me.DataColumn21, Me.DataColumn22, Me.DataColumn23, Me.DataColumn24, Me.DataColumn25, Me.DataColumn26, Me.DataColumn27, Me.DataColumn28, Me.DataColumn29, Me.DataColumn30, Me.DataColumn31, Me.DataColumn32, Me.DataColumn33, Me.DataColumn34, Me.DataColumn35, Me.DataColumn36, Me.DataColumn37})
        Me.invoice_detail.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"seq"}, True)})
        Me.invoice_detail.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1}
        Me.invoice_detail.TableName = "invoice_detail"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.ColumnName = "seq"
        Me.DataColumn1.DataType = GetType(Integer)
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "item"
        Me.DataColumn2.DataType = GetType(String)
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "desc"
        Me.DataColumn3.DataType = GetType(String)
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "qty"
        Me.DataColumn4.DataType = GetType(Double)
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "upr"
        Me.DataColumn5.DataType = GetType(Double)
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "amt"
        Me.DataColumn6.DataType = GetType(Double)
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "contract"
        Me.DataColumn7.DataType = GetType(Integer)
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "ctype"
        Me.DataColumn8.DataType = GetType(String)
        Me.DataColumn8.DefaultValue = ""
        '
        'DataColumn9
        '
        Me.DataColumn9.ColumnName = "taxcode"
        Me.DataColumn9.DataType = GetType(String)
        '
        'DataColumn10
        '
        Me.DataColumn10.ColumnName = "taxitem"
        Me.DataColumn10.DataType = GetType(String)
        '
        'DataColumn11
        '
        Me.DataColumn11.ColumnName = "tax"
        Me.DataColumn11.DataType = GetType(Double)
        '
        'DataColumn12
        '
        Me.DataColumn12.ColumnName = "tran"
        Me.DataColumn12.DataType = GetType(String)
        '
        'DataColumn13
        '
        Me.DataColumn13.ColumnName = "type"
        Me.DataColumn13.DataType = GetType(String)
        '
        'DataColumn14
        '
        Me.DataColumn14.ColumnName = "pay"
        Me.DataColumn14.DataType = GetType(String)
        '
        'DataColumn15
        '
        Me.DataColumn15.ColumnName = "date"
        Me.DataColumn15.DataType = GetType(Date)
        '
        'DataColumn16
        '
        Me.DataColumn16.ColumnName = "due"
        Me.DataColumn16.DataType = GetType(Date)
        '
        'DataColumn17
        '
        Me.DataColumn17.ColumnName = "term"
        Me.DataColumn17.DataType = GetType(Integer)
        '
        'DataColumn18
        '
        Me.DataColumn18.ColumnName = "loc"
        Me.DataColumn18.DataType = GetType(Integer)
        '
        'DataColumn19
        '
        Me.DataColumn19.ColumnName = "tank"
        Me.DataColumn19.DataType = GetType(Integer)
        '
        'DataColumn20
        '
        Me.DataColumn20.ColumnName = "driver"
        Me.DataColumn20.DataType = GetType(Integer)
        '
        'DataColumn21
        '
        Me.DataColumn21.ColumnName = "full"
        Me.DataColumn21.DataType = GetType(Integer)
        '
        'DataColumn22
        '
        Me.DataColumn22.ColumnName = "discount"
        Me.DataColumn22.DataType = GetType(Integer)
        '
        'DataColumn23
        '
        Me.DataColumn23.ColumnName = "deposit"
        Me.DataColumn23.DataType = GetType(Boolean)
        '
        'DataColumn24
        '
        Me.DataColumn24.ColumnName = "latitude"
        Me.DataColumn24.DataType = GetType(Double)
        '
        'DataColumn25
        '
        Me.DataColumn25.ColumnName = "longitude"
        Me.DataColumn25.DataType = GetType(Double)
        '
        'DataColumn26
        '
        Me.DataColumn26.ColumnName = "split"
        Me.DataColumn26.DataType = GetType(Boolean)
        '
        'DataColumn27
        '
        Me.DataColumn27.ColumnName = "meter"
        Me.DataColumn27.DataType = GetType(Double)
        '
        'DataColumn28
        '
        Me.DataColumn28.ColumnName = "gl"
        Me.DataColumn28.DataType = GetType(String)
        '
        'DataColumn29
        '
        Me.DataColumn29.ColumnName = "exempt"
        Me.DataColumn29.DataType = GetType(String)
        '
        'DataColumn30
        '
        Me.DataColumn30.ColumnName = "taxontaxItem"
        Me.DataColumn30.DataType = GetType(String)
        '
        'DataColumn31
        '
        Me.DataColumn31.ColumnName = "taxontaxAmount"
        Me.DataColumn31.DataType = GetType(Double)
        '
        'DataColumn32
        '
        Me.DataColumn32.ColumnName = "depUPR"
        Me.DataColumn32.DataType = GetType(Double)
        '
        'DataColumn33
        '
        Me.DataColumn33.ColumnName = "acct"
        Me.DataColumn33.DataType = GetType(Long)
        '
        'DataColumn34
        '
        Me.DataColumn34.ColumnName = "contractAcct"
        Me.DataColumn34.DataType = GetType(Long)
        '
        'DataColumn35
        '
        Me.DataColumn35.ColumnName = "priceLevel"
        Me.DataColumn35.DataType = GetType(String)
        '
        'DataColumn36
        '
        Me.DataColumn36.ColumnName = "begPercent"
        Me.DataColumn36.DataType = GetType(Double)
        '
        'DataColumn37
        '
        Me.DataColumn37.ColumnName = "truck"
        Me.DataColumn37.DataType = GetType(String)
        '
        'split_detail
        '
        Me.split_detail.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn38, Me.DataColumn39, Me.DataColumn40, Me.DataColumn41, Me.DataColumn42})
        Me.split_detail.TableName = "split_detail"
        '
        'DataColumn38
        '
        Me.DataColumn38.ColumnName = "sd_account"
        Me.DataColumn38.DataType = GetType(String)
        '
        'DataColumn39
        '
        Me.DataColumn39.ColumnName = "sd_name"
        Me.DataColumn39.DataType = GetType(String)
        '
        'DataColumn40
        '
        Me.DataColumn40.ColumnName = "sd_percent"
        Me.DataColumn40.DataType = GetType(Double)
        '
        'DataColumn41
        '
        Me.DataColumn41.ColumnName = "sd_ddcno"
        Me.DataColumn41.DataType = GetType(Long)
        '
        'DataColumn42
        '
        Me.DataColumn42.ColumnName = "sd_seq"
        Me.DataColumn42.DataType = GetType(Integer)
        '
        'used_contracts
        '
        Me.used_contracts.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn43, Me.DataColumn44, Me.DataColumn45, Me.DataColumn46})
        Me.used_contracts.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"contract", "acct"}, True)})
        Me.used_contracts.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn43, Me.DataColumn44}
        Me.used_contracts.TableName = "used_contracts"
        '
        'DataColumn43
        '
        Me.DataColumn43.AllowDBNull = False
        Me.DataColumn43.ColumnName = "contract"
        Me.DataColumn43.DataType = GetType(Integer)
        '
        'DataColumn44
        '
        Me.DataColumn44.AllowDBNull = False
        Me.DataColumn44.ColumnName = "acct"
        Me.DataColumn44.DataType = GetType(Long)
        '
        'DataColumn45
        '
        Me.DataColumn45.ColumnName = "qty"
        Me.DataColumn45.DataType = GetType(Double)
        Me.DataColumn45.DefaultValue = 0.0R
        '
        'DataColumn46
        '
        Me.DataColumn46.ColumnName = "amt"
        Me.DataColumn46.DataType = GetType(Double)
        Me.DataColumn46.DefaultValue = 0.0R
        '
        'DT1
        '
        Me.DT1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn47, Me.DataColumn49, Me.DataColumn48, Me.DataColumn50, Me.DataColumn51, Me.DataColumn52, Me.DataColumn53, Me.DataColumn54, Me.DataColumn55, Me.DataColumn56, Me.DataColumn57})
        Me.DT1.TableName = "DT1"
        '
        'DataColumn47
        '
        Me.DataColumn47.ColumnName = "pi_pricetype"
        Me.DataColumn47.DataType = GetType(String)
        '
        'DataColumn49
        '
        Me.DataColumn49.ColumnName = "pi_loc"
        Me.DataColumn49.DataType = GetType(Long)
        '
        'DataColumn48
        '
        Me.DataColumn48.ColumnName = "pi_item"
        Me.DataColumn48.DataType = GetType(String)
        '
        'DataColumn50
        '
        Me.DataColumn50.ColumnName = "pi_desc"
        Me.DataColumn50.DataType = GetType(String)
        '
        'DataColumn51
        '
        Me.DataColumn51.ColumnName = "pi_display"
        Me.DataColumn51.DataType = GetType(String)
        '
        'DataColumn52
        '
        Me.DataColumn52.ColumnName = "pi_basis"
        Me.DataColumn52.DataType = GetType(String)
        '
        'DataColumn53
        '
        Me.DataColumn53.ColumnName = "pi_upr"
        Me.DataColumn53.DataType = GetType(Double)
        '
        'DataColumn54
        '
        Me.DataColumn54.ColumnName = "pi_percent"
        Me.DataColumn54.DataType = GetType(Double)
        '
        'DataColumn55
        '
        Me.DataColumn55.ColumnName = "pi_margin_percent"
        Me.DataColumn55.DataType = GetType(Double)
        '
        'DataColumn56
        '
        Me.DataColumn56.ColumnName = "pi_margin_dollar"
        Me.DataColumn56.DataType = GetType(Double)
        '
        'DataColumn57
        '
        Me.DataColumn57.ColumnName = "pi_modified"
        Me.DataColumn57.DataType = GetType(Integer)
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn58, Me.DataColumn59, Me.DataColumn60, Me.DataColumn61, Me.DataColumn62})
        Me.DataTable1.TableName = "DT2"
        '
        'DataColumn58
        '
        Me.DataColumn58.ColumnName = "upr"
        Me.DataColumn58.DataType = GetType(Double)
        '
        'DataColumn59
        '
        Me.DataColumn59.ColumnName = "desc"
        Me.DataColumn59.DataType = GetType(String)
        '
        'DataColumn60
        '
        Me.DataColumn60.ColumnName = "pi_priceType"
        Me.DataColumn60.DataType = GetType(String)
        '
        'DataColumn61
        '
        Me.DataColumn61.ColumnName = "pi_loc"
        Me.DataColumn61.DataType = GetType(Long)
        '
        'DataColumn62
        '
        Me.DataColumn62.ColumnName = "pi_item"
        Me.DataColumn62.DataType = GetType(String)
        '
        'invBalances
        '
        Me.invBalances.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn63, Me.DataColumn64, Me.DataColumn65, Me.DataColumn66, Me.DataColumn67})
        Me.invBalances.TableName = "invBalances"
        '
        'DataColumn63
        '
        Me.DataColumn63.ColumnName = "iritem"
        Me.DataColumn63.DataType = GetType(String)
        '
        'DataColumn64
        '
        Me.DataColumn64.ColumnName = "description"
        Me.DataColumn64.DataType = GetType(String)
        '
        'DataColumn65
        '
        Me.DataColumn65.ColumnName = "loaded"
        Me.DataColumn65.DataType = GetType(Double)
        '
        'DataColumn66
        '
        Me.DataColumn66.ColumnName = "unloaded"
        Me.DataColumn66.DataType = GetType(Double)
        '
        'DataColumn67
        '
        Me.DataColumn67.ColumnName = "balance"
        Me.DataColumn67.DataType = GetType(Double)
        '
        'taxontax_data
        '
        Me.taxontax_data.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn68, Me.DataColumn69, Me.DataColumn70})
        Me.taxontax_data.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"tot_item"}, True)})
        Me.taxontax_data.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn68}
        Me.taxontax_data.TableName = "taxontax_data"
        '
        'DataColumn68
        '
        Me.DataColumn68.AllowDBNull = False
        Me.DataColumn68.ColumnName = "tot_item"
        Me.DataColumn68.DataType = GetType(String)
        '
        'DataColumn69
        '
        Me.DataColumn69.ColumnName = "tot_amt"
        Me.DataColumn69.DataType = GetType(Double)
        '
        'DataColumn70
        '
        Me.DataColumn70.ColumnName = "tot_used"
        Me.DataColumn70.DataType = GetType(Integer)
        Me.DataColumn70.DefaultValue = 0
        '
        'Data
        '
        Me.Data.DataSetName = "data"
        Me.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Data2
        '
        Me.Data2.DataSetName = "data"
        Me.Data2.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Account_masterBindingSource
        '
        Me.Account_masterBindingSource.DataMember = "account_master"
        Me.Account_masterBindingSource.DataSource = Me.Data
        '
        'Account_masterTableAdapter
        '
        Me.Account_masterTableAdapter.ClearBeforeFill = True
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
        'Tank_masterBindingSource
        '
        Me.Tank_masterBindingSource.DataMember = "tank_master"
        Me.Tank_masterBindingSource.DataSource = Me.Data
        '
        'Tank_masterTableAdapter
        '
        Me.Tank_masterTableAdapter.ClearBeforeFill = True
        '
        'GPSTimer
        '
        Me.GPSTimer.Interval = 1000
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
        'Tax_codesBindingSource
        '
        Me.Tax_codesBindingSource.DataMember = "tax_codes"
        Me.Tax_codesBindingSource.DataSource = Me.Data
        '
        'Tax_codesTableAdapter
        '
        Me.Tax_codesTableAdapter.ClearBeforeFill = True
        '
        'Term_codesBindingSource
        '
        Me.Term_codesBindingSource.DataMember = "term_codes"
        Me.Term_codesBindingSource.DataSource = Me.Data
        '
        'Term_codesTableAdapter
        '
        Me.Term_codesTableAdapter.ClearBeforeFill = True
        '
        'Contract_masterBindingSource
        '
        Me.Contract_masterBindingSource.DataMember = "contract_master"
        Me.Contract_masterBindingSource.DataSource = Me.Data
        '
        'Contract_masterTableAdapter
        '
        Me.Contract_masterTableAdapter.ClearBeforeFill = True
        '
        'LCTimer
        '
        Me.LCTimer.Interval = 1000
        '
        'TrancodesBindingSource
        '
        Me.TrancodesBindingSource.DataMember = "tran_codes"
        Me.TrancodesBindingSource.DataSource = Me.Data
        '
        'Tran_codesTableAdapter
        '
        Me.Tran_codesTableAdapter.ClearBeforeFill = True
        '
        'TrantypesBindingSource
        '
        Me.TrantypesBindingSource.DataMember = "tran_types"
        Me.TrantypesBindingSource.DataSource = Me.Data
        '
        'Tran_typesTableAdapter
        '
        Me.Tran_typesTableAdapter.ClearBeforeFill = True
        '
        'PaytypesBindingSource
        '
        Me.PaytypesBindingSource.DataMember = "pay_types"
        Me.PaytypesBindingSource.DataSource = Me.Data
        '
        'Pay_typesTableAdapter
        '
        Me.Pay_typesTableAdapter.ClearBeforeFill = True
        '
        'Splits_masterBindingSource
        '
        Me.Splits_masterBindingSource.DataMember = "splits_master"
        Me.Splits_masterBindingSource.DataSource = Me.Data
        '
        'Splits_masterTableAdapter
        '
        Me.Splits_masterTableAdapter.ClearBeforeFill = True
        '
        'EMHTimer
        '
        Me.EMHTimer.Interval = 500
        '
        'Discount_codesBindingSource
        '
        Me.Discount_codesBindingSource.DataMember = "discount_codes"
        Me.Discount_codesBindingSource.DataSource = Me.Data
        '
        'Discount_codesTableAdapter
        '
        Me.Discount_codesTableAdapter.ClearBeforeFill = True
        '
        'NucommTimer
        '
        Me.NucommTimer.Interval = 5000
        '
        'Discount_linesTableAdapter
        '
        Me.Discount_linesTableAdapter.ClearBeforeFill = True
        '
        'Discount_linesBindingSource
        '
        Me.Discount_linesBindingSource.DataMember = "discount_lines"
        Me.Discount_linesBindingSource.DataSource = Me.Data
        '
        'Account_exemptTableAdapter
        '
        Me.Account_exemptTableAdapter.ClearBeforeFill = True
        '
        'Fuel_callsTableAdapter
        '
        Me.Fuel_callsTableAdapter.ClearBeforeFill = True
        '
        'Invoice_detailTableAdapter
        '
        Me.Invoice_detailTableAdapter.ClearBeforeFill = True
        '
        'Invoice_detailBindingSource2
        '
        Me.Invoice_detailBindingSource2.DataMember = "invoice_detail"
        Me.Invoice_detailBindingSource2.DataSource = Me.Data2
        '
        'NeptuneTimer
        '
        Me.NeptuneTimer.Interval = 1000
        '
        'EcountTimer
        '
        Me.EcountTimer.Interval = 1000
        '
        'Inventory_itemBindingSource
        '
        Me.Inventory_itemBindingSource.DataSource = Me.invBalances
        '
        'Inventory_balanceBindingSource
        '
        Me.Inventory_balanceBindingSource.DataMember = "inventory_balance"
        Me.Inventory_balanceBindingSource.DataSource = Me.Data
        '
        'Inventory_balanceTableAdapter
        '
        Me.Inventory_balanceTableAdapter.ClearBeforeFill = True
        '
        'Display_AccountsTableAdapter
        '
        Me.Display_AccountsTableAdapter.ClearBeforeFill = True
        '
        'Display_AccountsBindingSource
        '
        Me.Display_AccountsBindingSource.DataMember = "Display_Accounts"
        Me.Display_AccountsBindingSource.DataSource = Me.Data
        '
        'Display_AccountsBindingSource1
        '
        Me.Display_AccountsBindingSource1.DataMember = "Display_Accounts"
        Me.Display_AccountsBindingSource1.DataSource = Me.Data
        '
        'ErrPro
        '
        Me.ErrPro.ContainerControl = Me
        '
        'SerialPort
        '
        Me.SerialPort.PortName = "COM1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.Contracts)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Location = New System.Drawing.Point(6, 6)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(604, 300)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.ComboAccount)
        Me.TabPage1.Controls.Add(Me.TextAccount)
        Me.TabPage1.Controls.Add(Me.ButtonLookupAccount)
        Me.TabPage1.Controls.Add(Me.ButtonLastAccount)
        Me.TabPage1.Controls.Add(Me.ButtonBillToLookup)
        Me.TabPage1.Controls.Add(Me.ButtonDeliveriesLookup)
        Me.TabPage1.Controls.Add(Me.PanelCustInfo)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.ComboBillTo)
        Me.TabPage1.Controls.Add(Me.TextBillTo)
        Me.TabPage1.Controls.Add(Me.CheckBill2)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.ComboTranCode)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.ComboTranType)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.ComboPayType)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.TextLocation)
        Me.TabPage1.Controls.Add(Me.Labelmember)
        Me.TabPage1.Controls.Add(Me.TextMember)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.DateTimeInv)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.ComboTerm)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.DateTimeDue)
        Me.TabPage1.Controls.Add(Me.CheckLockDueDate)
        Me.TabPage1.Controls.Add(Me.LabelPO)
        Me.TabPage1.Controls.Add(Me.TextPORequired)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.TextComment1)
        Me.TabPage1.Controls.Add(Me.TextComment2)
        Me.TabPage1.Controls.Add(Me.TextComment3)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.TextCOD)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.TextARMemo)
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(596, 274)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "Invoice"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Account"
        '
        'ComboAccount
        '
        Me.ComboAccount.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboAccount.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboAccount.FormattingEnabled = True
        Me.ComboAccount.Location = New System.Drawing.Point(86, 5)
        Me.ComboAccount.Name = "ComboAccount"
        Me.ComboAccount.Size = New System.Drawing.Size(300, 21)
        Me.ComboAccount.TabIndex = 3
        '
        'TextAccount
        '
        Me.TextAccount.Location = New System.Drawing.Point(86, 5)
        Me.TextAccount.Name = "TextAccount"
        Me.TextAccount.Size = New System.Drawing.Size(300, 20)
        Me.TextAccount.TabIndex = 4
        '
        'ButtonLookupAccount
        '
        Me.ButtonLookupAccount.TabStop = False
        Me.ButtonLookupAccount.UseVisualStyleBackColor = True
        Me.ButtonLookupAccount.Location = New System.Drawing.Point(390, 4)
        Me.ButtonLookupAccount.Name = "ButtonLookupAccount"
        Me.ButtonLookupAccount.Size = New System.Drawing.Size(28, 23)
        Me.ButtonLookupAccount.TabIndex = 5
        Me.ButtonLookupAccount.Text = "..."
        '
        'ButtonLastAccount
        '
        Me.ButtonLastAccount.TabStop = False
        Me.ButtonLastAccount.UseVisualStyleBackColor = True
        Me.ButtonLastAccount.Location = New System.Drawing.Point(422, 4)
        Me.ButtonLastAccount.Name = "ButtonLastAccount"
        Me.ButtonLastAccount.Size = New System.Drawing.Size(48, 23)
        Me.ButtonLastAccount.TabIndex = 6
        Me.ButtonLastAccount.Text = "Last"
        '
        'ButtonBillToLookup
        '
        Me.ButtonBillToLookup.TabStop = False
        Me.ButtonBillToLookup.UseVisualStyleBackColor = True
        Me.ButtonBillToLookup.Location = New System.Drawing.Point(474, 4)
        Me.ButtonBillToLookup.Name = "ButtonBillToLookup"
        Me.ButtonBillToLookup.Size = New System.Drawing.Size(56, 23)
        Me.ButtonBillToLookup.TabIndex = 7
        Me.ButtonBillToLookup.Text = "Tank"
        '
        'ButtonDeliveriesLookup
        '
        Me.ButtonDeliveriesLookup.TabStop = False
        Me.ButtonDeliveriesLookup.UseVisualStyleBackColor = True
        Me.ButtonDeliveriesLookup.Location = New System.Drawing.Point(534, 4)
        Me.ButtonDeliveriesLookup.Name = "ButtonDeliveriesLookup"
        Me.ButtonDeliveriesLookup.Size = New System.Drawing.Size(56, 23)
        Me.ButtonDeliveriesLookup.TabIndex = 8
        Me.ButtonDeliveriesLookup.Text = "Calls"
        '
        'PanelCustInfo
        '
        Me.PanelCustInfo.Controls.Add(Me.Label41)
        Me.PanelCustInfo.Controls.Add(Me.TextKeyedCustomer)
        Me.PanelCustInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelCustInfo.Visible = False
        Me.PanelCustInfo.Location = New System.Drawing.Point(86, 27)
        Me.PanelCustInfo.Name = "PanelCustInfo"
        Me.PanelCustInfo.Size = New System.Drawing.Size(300, 26)
        Me.PanelCustInfo.TabIndex = 9
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(3, 5)
        Me.Label41.Name = "Label41"
        Me.Label41.TabIndex = 10
        Me.Label41.Text = "Keyed"
        '
        'TextKeyedCustomer
        '
        Me.TextKeyedCustomer.ReadOnly = True
        Me.TextKeyedCustomer.TabStop = False
        Me.TextKeyedCustomer.Location = New System.Drawing.Point(60, 2)
        Me.TextKeyedCustomer.Name = "TextKeyedCustomer"
        Me.TextKeyedCustomer.Size = New System.Drawing.Size(234, 20)
        Me.TextKeyedCustomer.TabIndex = 11
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 33)
        Me.Label36.Name = "Label36"
        Me.Label36.TabIndex = 12
        Me.Label36.Text = "Bill To"
        '
        'ComboBillTo
        '
        Me.ComboBillTo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBillTo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBillTo.Enabled = False
        Me.ComboBillTo.FormattingEnabled = True
        Me.ComboBillTo.Location = New System.Drawing.Point(86, 30)
        Me.ComboBillTo.Name = "ComboBillTo"
        Me.ComboBillTo.Size = New System.Drawing.Size(300, 21)
        Me.ComboBillTo.TabIndex = 13
        '
        'TextBillTo
        '
        Me.TextBillTo.ReadOnly = True
        Me.TextBillTo.TabStop = False
        Me.TextBillTo.Visible = False
        Me.TextBillTo.Location = New System.Drawing.Point(86, 30)
        Me.TextBillTo.Name = "TextBillTo"
        Me.TextBillTo.Size = New System.Drawing.Size(300, 20)
        Me.TextBillTo.TabIndex = 14
        '
        'CheckBill2
        '
        Me.CheckBill2.AutoSize = True
        Me.CheckBill2.UseVisualStyleBackColor = True
        Me.CheckBill2.Visible = False
        Me.CheckBill2.Location = New System.Drawing.Point(392, 32)
        Me.CheckBill2.Name = "CheckBill2"
        Me.CheckBill2.TabIndex = 15
        Me.CheckBill2.Text = "Bill to another account"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Tran Code"
        '
        'ComboTranCode
        '
        Me.ComboTranCode.DataSource = Me.TrancodesBindingSource
        Me.ComboTranCode.DisplayMember = "tc_desc"
        Me.ComboTranCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTranCode.FormattingEnabled = True
        Me.ComboTranCode.ValueMember = "tc_code"
        Me.ComboTranCode.Location = New System.Drawing.Point(86, 55)
        Me.ComboTranCode.Name = "ComboTranCode"
        Me.ComboTranCode.Size = New System.Drawing.Size(160, 21)
        Me.ComboTranCode.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(256, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Tran Type"
        '
        'ComboTranType
        '
        Me.ComboTranType.DataSource = Me.TrantypesBindingSource
        Me.ComboTranType.DisplayMember = "tt_desc"
        Me.ComboTranType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTranType.FormattingEnabled = True
        Me.ComboTranType.ValueMember = "tt_type"
        Me.ComboTranType.Location = New System.Drawing.Point(330, 55)
        Me.ComboTranType.Name = "ComboTranType"
        Me.ComboTranType.Size = New System.Drawing.Size(160, 21)
        Me.ComboTranType.TabIndex = 19
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Pay Type"
        '
        'ComboPayType
        '
        Me.ComboPayType.DataSource = Me.PaytypesBindingSource
        Me.ComboPayType.DisplayMember = "pt_desc"
        Me.ComboPayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPayType.FormattingEnabled = True
        Me.ComboPayType.ValueMember = "pt_type"
        Me.ComboPayType.Location = New System.Drawing.Point(86, 80)
        Me.ComboPayType.Name = "ComboPayType"
        Me.ComboPayType.Size = New System.Drawing.Size(160, 21)
        Me.ComboPayType.TabIndex = 21
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(256, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Location"
        '
        'TextLocation
        '
        Me.TextLocation.Location = New System.Drawing.Point(330, 80)
        Me.TextLocation.Name = "TextLocation"
        Me.TextLocation.Size = New System.Drawing.Size(60, 20)
        Me.TextLocation.TabIndex = 23
        '
        'Labelmember
        '
        Me.Labelmember.AutoSize = True
        Me.Labelmember.Location = New System.Drawing.Point(400, 83)
        Me.Labelmember.Name = "Labelmember"
        Me.Labelmember.TabIndex = 24
        Me.Labelmember.Text = "Member"
        '
        'TextMember
        '
        Me.TextMember.ReadOnly = True
        Me.TextMember.TabStop = False
        Me.TextMember.Location = New System.Drawing.Point(460, 80)
        Me.TextMember.Name = "TextMember"
        Me.TextMember.Size = New System.Drawing.Size(80, 20)
        Me.TextMember.TabIndex = 25
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Invoice Date"
        '
        'DateTimeInv
        '
        Me.DateTimeInv.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimeInv.Location = New System.Drawing.Point(86, 105)
        Me.DateTimeInv.Name = "DateTimeInv"
        Me.DateTimeInv.Size = New System.Drawing.Size(110, 20)
        Me.DateTimeInv.TabIndex = 27
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(256, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Terms"
        '
        'ComboTerm
        '
        Me.ComboTerm.DataSource = Me.Term_codesBindingSource
        Me.ComboTerm.DisplayMember = "tc_desc"
        Me.ComboTerm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTerm.FormattingEnabled = True
        Me.ComboTerm.ValueMember = "tc_code"
        Me.ComboTerm.Location = New System.Drawing.Point(330, 105)
        Me.ComboTerm.Name = "ComboTerm"
        Me.ComboTerm.Size = New System.Drawing.Size(160, 21)
        Me.ComboTerm.TabIndex = 29
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 133)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Due Date"
        '
        'DateTimeDue
        '
        Me.DateTimeDue.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimeDue.Location = New System.Drawing.Point(86, 130)
        Me.DateTimeDue.Name = "DateTimeDue"
        Me.DateTimeDue.Size = New System.Drawing.Size(110, 20)
        Me.DateTimeDue.TabIndex = 31
        '
        'CheckLockDueDate
        '
        Me.CheckLockDueDate.AutoSize = True
        Me.CheckLockDueDate.UseVisualStyleBackColor = True
        Me.CheckLockDueDate.Location = New System.Drawing.Point(202, 132)
        Me.CheckLockDueDate.Name = "CheckLockDueDate"
        Me.CheckLockDueDate.TabIndex = 32
        Me.CheckLockDueDate.Text = "Lock"
        '
        'LabelPO
        '
        Me.LabelPO.AutoSize = True
        Me.LabelPO.Location = New System.Drawing.Point(256, 133)
        Me.LabelPO.Name = "LabelPO"
        Me.LabelPO.TabIndex = 33
        Me.LabelPO.Text = "PO Required"
        '
        'TextPORequired
        '
        Me.TextPORequired.ReadOnly = True
        Me.TextPORequired.TabStop = False
        Me.TextPORequired.Location = New System.Drawing.Point(330, 130)
        Me.TextPORequired.Name = "TextPORequired"
        Me.TextPORequired.Size = New System.Drawing.Size(30, 20)
        Me.TextPORequired.TabIndex = 34
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 158)
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 35
        Me.Label29.Text = "Comments"
        '
        'TextComment1
        '
        Me.TextComment1.MaxLength = 30
        Me.TextComment1.Location = New System.Drawing.Point(86, 155)
        Me.TextComment1.Name = "TextComment1"
        Me.TextComment1.Size = New System.Drawing.Size(500, 20)
        Me.TextComment1.TabIndex = 36
        '
        'TextComment2
        '
        Me.TextComment2.MaxLength = 30
        Me.TextComment2.Location = New System.Drawing.Point(86, 180)
        Me.TextComment2.Name = "TextComment2"
        Me.TextComment2.Size = New System.Drawing.Size(500, 20)
        Me.TextComment2.TabIndex = 37
        '
        'TextComment3
        '
        Me.TextComment3.MaxLength = 30
        Me.TextComment3.Location = New System.Drawing.Point(86, 205)
        Me.TextComment3.Name = "TextComment3"
        Me.TextComment3.Size = New System.Drawing.Size(500, 20)
        Me.TextComment3.TabIndex = 38
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 233)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 39
        Me.Label21.Text = "COD"
        '
        'TextCOD
        '
        Me.TextCOD.ReadOnly = True
        Me.TextCOD.TabStop = False
        Me.TextCOD.Location = New System.Drawing.Point(86, 230)
        Me.TextCOD.Name = "TextCOD"
        Me.TextCOD.Size = New System.Drawing.Size(200, 20)
        Me.TextCOD.TabIndex = 40
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(296, 233)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "AR Memo"
        '
        'TextARMemo
        '
        Me.TextARMemo.ReadOnly = True
        Me.TextARMemo.TabStop = False
        Me.TextARMemo.Location = New System.Drawing.Point(356, 230)
        Me.TextARMemo.Name = "TextARMemo"
        Me.TextARMemo.Size = New System.Drawing.Size(230, 20)
        Me.TextARMemo.TabIndex = 42
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TextAIAddress)
        Me.TabPage2.Controls.Add(Me.TextAIInfo)
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(596, 274)
        Me.TabPage2.TabIndex = 43
        Me.TabPage2.Text = "Account Info"
        '
        'TextAIAddress
        '
        Me.TextAIAddress.Multiline = True
        Me.TextAIAddress.ReadOnly = True
        Me.TextAIAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextAIAddress.TabStop = False
        Me.TextAIAddress.Location = New System.Drawing.Point(6, 6)
        Me.TextAIAddress.Name = "TextAIAddress"
        Me.TextAIAddress.Size = New System.Drawing.Size(288, 262)
        Me.TextAIAddress.TabIndex = 44
        '
        'TextAIInfo
        '
        Me.TextAIInfo.Multiline = True
        Me.TextAIInfo.ReadOnly = True
        Me.TextAIInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextAIInfo.TabStop = False
        Me.TextAIInfo.Location = New System.Drawing.Point(300, 6)
        Me.TextAIInfo.Name = "TextAIInfo"
        Me.TextAIInfo.Size = New System.Drawing.Size(288, 262)
        Me.TextAIInfo.TabIndex = 45
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.CheckSplit)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.ComboSplitGroups)
        Me.TabPage3.Controls.Add(Me.DataGridViewSplit)
        Me.TabPage3.Controls.Add(Me.ButtonAddSplit)
        Me.TabPage3.Controls.Add(Me.ButtonClearSplit)
        Me.TabPage3.Controls.Add(Me.ButtonEvenSplit)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.TextSplitTotal)
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(596, 274)
        Me.TabPage3.TabIndex = 46
        Me.TabPage3.Text = "Splits"
        '
        'CheckSplit
        '
        Me.CheckSplit.AutoSize = True
        Me.CheckSplit.UseVisualStyleBackColor = True
        Me.CheckSplit.Location = New System.Drawing.Point(6, 8)
        Me.CheckSplit.Name = "CheckSplit"
        Me.CheckSplit.TabIndex = 47
        Me.CheckSplit.Text = "Split this ticket"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(130, 10)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 48
        Me.Label23.Text = "Group"
        '
        'ComboSplitGroups
        '
        Me.ComboSplitGroups.DataSource = Me.Splits_masterBindingSource
        Me.ComboSplitGroups.DisplayMember = "sm_desc"
        Me.ComboSplitGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSplitGroups.Enabled = False
        Me.ComboSplitGroups.FormattingEnabled = True
        Me.ComboSplitGroups.ValueMember = "sm_group"
        Me.ComboSplitGroups.Location = New System.Drawing.Point(174, 6)
        Me.ComboSplitGroups.Name = "ComboSplitGroups"
        Me.ComboSplitGroups.Size = New System.Drawing.Size(200, 21)
        Me.ComboSplitGroups.TabIndex = 49
        '
        'DataGridViewSplit
        '
        Me.DataGridViewSplit.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SdaccountDataGridViewTextBoxColumn, Me.SdnameDataGridViewTextBoxColumn, Me.SdpercentDataGridViewTextBoxColumn})
        Me.DataGridViewSplit.AllowUserToAddRows = False
        Me.DataGridViewSplit.AutoGenerateColumns = False
        Me.DataGridViewSplit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewSplit.DataMember = "split_detail"
        Me.DataGridViewSplit.DataSource = Me.Invoice
        Me.DataGridViewSplit.Enabled = False
        Me.DataGridViewSplit.RowHeadersWidth = 24
        Me.DataGridViewSplit.Location = New System.Drawing.Point(6, 34)
        Me.DataGridViewSplit.Name = "DataGridViewSplit"
        Me.DataGridViewSplit.Size = New System.Drawing.Size(480, 200)
        Me.DataGridViewSplit.TabIndex = 50
        '
        'SdaccountDataGridViewTextBoxColumn
        '
        Me.SdaccountDataGridViewTextBoxColumn.DataPropertyName = "sd_account"
        Me.SdaccountDataGridViewTextBoxColumn.HeaderText = "Account"
        Me.SdaccountDataGridViewTextBoxColumn.Name = "SdaccountDataGridViewTextBoxColumn"
        Me.SdaccountDataGridViewTextBoxColumn.Width = 80
        '
        'SdnameDataGridViewTextBoxColumn
        '
        Me.SdnameDataGridViewTextBoxColumn.DataPropertyName = "sd_name"
        Me.SdnameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.SdnameDataGridViewTextBoxColumn.Name = "SdnameDataGridViewTextBoxColumn"
        Me.SdnameDataGridViewTextBoxColumn.ReadOnly = True
        Me.SdnameDataGridViewTextBoxColumn.Width = 250
        '
        'SdpercentDataGridViewTextBoxColumn
        '
        Me.SdpercentDataGridViewTextBoxColumn.DataPropertyName = "sd_percent"
        Me.SdpercentDataGridViewTextBoxColumn.HeaderText = "Percent"
        Me.SdpercentDataGridViewTextBoxColumn.Name = "SdpercentDataGridViewTextBoxColumn"
        Me.SdpercentDataGridViewTextBoxColumn.Width = 80
        '
        'ButtonAddSplit
        '
        Me.ButtonAddSplit.Enabled = False
        Me.ButtonAddSplit.UseVisualStyleBackColor = True
        Me.ButtonAddSplit.Location = New System.Drawing.Point(492, 34)
        Me.ButtonAddSplit.Name = "ButtonAddSplit"
        Me.ButtonAddSplit.Size = New System.Drawing.Size(90, 23)
        Me.ButtonAddSplit.TabIndex = 51
        Me.ButtonAddSplit.Text = "&Add Account"
        '
        'ButtonClearSplit
        '
        Me.ButtonClearSplit.Enabled = False
        Me.ButtonClearSplit.UseVisualStyleBackColor = True
        Me.ButtonClearSplit.Location = New System.Drawing.Point(492, 64)
        Me.ButtonClearSplit.Name = "ButtonClearSplit"
        Me.ButtonClearSplit.Size = New System.Drawing.Size(90, 23)
        Me.ButtonClearSplit.TabIndex = 52
        Me.ButtonClearSplit.Text = "C&lear"
        '
        'ButtonEvenSplit
        '
        Me.ButtonEvenSplit.Enabled = False
        Me.ButtonEvenSplit.UseVisualStyleBackColor = True
        Me.ButtonEvenSplit.Location = New System.Drawing.Point(492, 94)
        Me.ButtonEvenSplit.Name = "ButtonEvenSplit"
        Me.ButtonEvenSplit.Size = New System.Drawing.Size(90, 23)
        Me.ButtonEvenSplit.TabIndex = 53
        Me.ButtonEvenSplit.Text = "&Even Split"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(300, 243)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 54
        Me.Label22.Text = "Total %"
        '
        'TextSplitTotal
        '
        Me.TextSplitTotal.ReadOnly = True
        Me.TextSplitTotal.TabStop = False
        Me.TextSplitTotal.Location = New System.Drawing.Point(360, 240)
        Me.TextSplitTotal.Name = "TextSplitTotal"
        Me.TextSplitTotal.Size = New System.Drawing.Size(80, 20)
        Me.TextSplitTotal.TabIndex = 55
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TextTankInfo)
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(596, 274)
        Me.TabPage4.TabIndex = 56
        Me.TabPage4.Text = "Tank Info"
        '
        'TextTankInfo
        '
        Me.TextTankInfo.Multiline = True
        Me.TextTankInfo.ReadOnly = True
        Me.TextTankInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextTankInfo.TabStop = False
        Me.TextTankInfo.Location = New System.Drawing.Point(6, 6)
        Me.TextTankInfo.Name = "TextTankInfo"
        Me.TextTankInfo.Size = New System.Drawing.Size(584, 262)
        Me.TextTankInfo.TabIndex = 57
        '
        'Contracts
        '
        Me.Contracts.Controls.Add(Me.TextContracts)
        Me.Contracts.Padding = New System.Windows.Forms.Padding(3)
        Me.Contracts.UseVisualStyleBackColor = True
        Me.Contracts.Location = New System.Drawing.Point(4, 22)
        Me.Contracts.Name = "Contracts"
        Me.Contracts.Size = New System.Drawing.Size(596, 274)
        Me.Contracts.TabIndex = 58
        Me.Contracts.Text = "Contracts"
        '
        'TextContracts
        '
        Me.TextContracts.Multiline = True
        Me.TextContracts.ReadOnly = True
        Me.TextContracts.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextContracts.TabStop = False
        Me.TextContracts.Location = New System.Drawing.Point(6, 6)
        Me.TextContracts.Name = "TextContracts"
        Me.TextContracts.Size = New System.Drawing.Size(584, 262)
        Me.TextContracts.TabIndex = 59
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.ButtonReload)
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.UseVisualStyleBackColor = True
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(596, 274)
        Me.TabPage6.TabIndex = 60
        Me.TabPage6.Text = "Customer Info"
        '
        'ButtonReload
        '
        Me.ButtonReload.UseVisualStyleBackColor = True
        Me.ButtonReload.Location = New System.Drawing.Point(6, 6)
        Me.ButtonReload.Name = "ButtonReload"
        Me.ButtonReload.Size = New System.Drawing.Size(120, 23)
        Me.ButtonReload.TabIndex = 61
        Me.ButtonReload.Text = "Customer Info"
        '
        'TabComponents
        '
        Me.TabComponents.Controls.Add(Me.TabGPS)
        Me.TabComponents.Controls.Add(Me.TabLC)
        Me.TabComponents.Controls.Add(Me.TabMidcom)
        Me.TabComponents.Controls.Add(Me.TabEMH)
        Me.TabComponents.Controls.Add(Me.TabPage5)
        Me.TabComponents.Controls.Add(Me.TabPage7)
        Me.TabComponents.SelectedIndex = 0
        Me.TabComponents.Location = New System.Drawing.Point(616, 6)
        Me.TabComponents.Name = "TabComponents"
        Me.TabComponents.Size = New System.Drawing.Size(394, 300)
        Me.TabComponents.TabIndex = 62
        '
        'TabGPS
        '
        Me.TabGPS.Controls.Add(Me.PanelStatus)
        Me.TabGPS.Controls.Add(Me.Panel1)
        Me.TabGPS.Controls.Add(Me.Panel2)
        Me.TabGPS.Controls.Add(Me.Panel3)
        Me.TabGPS.Controls.Add(Me.Panel4)
        Me.TabGPS.Controls.Add(Me.Panel5)
        Me.TabGPS.Controls.Add(Me.Panel6)
        Me.TabGPS.Controls.Add(Me.Panel7)
        Me.TabGPS.Controls.Add(Me.Panel8)
        Me.TabGPS.Controls.Add(Me.PictureBox1)
        Me.TabGPS.Controls.Add(Me.Label17)
        Me.TabGPS.Controls.Add(Me.TextLat)
        Me.TabGPS.Controls.Add(Me.Label18)
        Me.TabGPS.Controls.Add(Me.TextLong)
        Me.TabGPS.Controls.Add(Me.ButtonStart)
        Me.TabGPS.Controls.Add(Me.ButtonStop)
        Me.TabGPS.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGPS.UseVisualStyleBackColor = True
        Me.TabGPS.Location = New System.Drawing.Point(4, 22)
        Me.TabGPS.Name = "TabGPS"
        Me.TabGPS.Size = New System.Drawing.Size(386, 274)
        Me.TabGPS.TabIndex = 63
        Me.TabGPS.Text = "GPS"
        '
        'PanelStatus
        '
        Me.PanelStatus.BackColor = System.Drawing.Color.Firebrick
        Me.PanelStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelStatus.Enabled = False
        Me.PanelStatus.Location = New System.Drawing.Point(6, 8)
        Me.PanelStatus.Name = "PanelStatus"
        Me.PanelStatus.Size = New System.Drawing.Size(20, 20)
        Me.PanelStatus.TabIndex = 64
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(40, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(20, 20)
        Me.Panel1.TabIndex = 65
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Silver
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(64, 8)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(20, 20)
        Me.Panel2.TabIndex = 66
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Silver
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(88, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(20, 20)
        Me.Panel3.TabIndex = 67
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Silver
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Enabled = False
        Me.Panel4.Location = New System.Drawing.Point(112, 8)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(20, 20)
        Me.Panel4.TabIndex = 68
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Silver
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Enabled = False
        Me.Panel5.Location = New System.Drawing.Point(136, 8)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(20, 20)
        Me.Panel5.TabIndex = 69
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Silver
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Enabled = False
        Me.Panel6.Location = New System.Drawing.Point(160, 8)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(20, 20)
        Me.Panel6.TabIndex = 70
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Silver
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Enabled = False
        Me.Panel7.Location = New System.Drawing.Point(184, 8)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(20, 20)
        Me.Panel7.TabIndex = 71
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Silver
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Enabled = False
        Me.Panel8.Location = New System.Drawing.Point(208, 8)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(20, 20)
        Me.Panel8.TabIndex = 72
        '
        'PictureBox1
        '
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Location = New System.Drawing.Point(250, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.TabIndex = 73
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 70)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 74
        Me.Label17.Text = "Latitude"
        '
        'TextLat
        '
        Me.TextLat.Enabled = False
        Me.TextLat.ReadOnly = True
        Me.TextLat.TabStop = False
        Me.TextLat.Location = New System.Drawing.Point(80, 67)
        Me.TextLat.Name = "TextLat"
        Me.TextLat.Size = New System.Drawing.Size(150, 20)
        Me.TextLat.TabIndex = 75
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 97)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 76
        Me.Label18.Text = "Longitude"
        '
        'TextLong
        '
        Me.TextLong.Enabled = False
        Me.TextLong.ReadOnly = True
        Me.TextLong.TabStop = False
        Me.TextLong.Location = New System.Drawing.Point(80, 94)
        Me.TextLong.Name = "TextLong"
        Me.TextLong.Size = New System.Drawing.Size(150, 20)
        Me.TextLong.TabIndex = 77
        '
        'ButtonStart
        '
        Me.ButtonStart.Enabled = False
        Me.ButtonStart.UseVisualStyleBackColor = True
        Me.ButtonStart.Location = New System.Drawing.Point(80, 124)
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.Size = New System.Drawing.Size(70, 23)
        Me.ButtonStart.TabIndex = 78
        Me.ButtonStart.Text = "&Start"
        '
        'ButtonStop
        '
        Me.ButtonStop.Enabled = False
        Me.ButtonStop.UseVisualStyleBackColor = True
        Me.ButtonStop.Location = New System.Drawing.Point(160, 124)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(70, 23)
        Me.ButtonStop.TabIndex = 79
        Me.ButtonStop.Text = "S&top"
        '
        'TabLC
        '
        Me.TabLC.Controls.Add(Me.ButtonLCConnect)
        Me.TabLC.Controls.Add(Me.TextLCQty1)
        Me.TabLC.Controls.Add(Me.TextLCMax1)
        Me.TabLC.Controls.Add(Me.ButtonLCStart1)
        Me.TabLC.Controls.Add(Me.ButtonLCStop1)
        Me.TabLC.Controls.Add(Me.ButtonLCUse1)
        Me.TabLC.Controls.Add(Me.TextLCQty2)
        Me.TabLC.Controls.Add(Me.TextLCMax2)
        Me.TabLC.Controls.Add(Me.ButtonLCStart2)
        Me.TabLC.Controls.Add(Me.ButtonLCStop2)
        Me.TabLC.Controls.Add(Me.ButtonLCUse2)
        Me.TabLC.Padding = New System.Windows.Forms.Padding(3)
        Me.TabLC.UseVisualStyleBackColor = True
        Me.TabLC.Location = New System.Drawing.Point(4, 22)
        Me.TabLC.Name = "TabLC"
        Me.TabLC.Size = New System.Drawing.Size(386, 274)
        Me.TabLC.TabIndex = 80
        Me.TabLC.Text = "LC Meters"
        '
        'ButtonLCConnect
        '
        Me.ButtonLCConnect.UseVisualStyleBackColor = True
        Me.ButtonLCConnect.Location = New System.Drawing.Point(6, 6)
        Me.ButtonLCConnect.Name = "ButtonLCConnect"
        Me.ButtonLCConnect.Size = New System.Drawing.Size(90, 23)
        Me.ButtonLCConnect.TabIndex = 81
        Me.ButtonLCConnect.Text = "&Connect"
        '
        'TextLCQty1
        '
        Me.TextLCQty1.Enabled = False
        Me.TextLCQty1.ReadOnly = True
        Me.TextLCQty1.TabStop = False
        Me.TextLCQty1.Location = New System.Drawing.Point(6, 41)
        Me.TextLCQty1.Name = "TextLCQty1"
        Me.TextLCQty1.Size = New System.Drawing.Size(90, 20)
        Me.TextLCQty1.TabIndex = 82
        '
        'TextLCMax1
        '
        Me.TextLCMax1.Enabled = False
        Me.TextLCMax1.Location = New System.Drawing.Point(100, 41)
        Me.TextLCMax1.Name = "TextLCMax1"
        Me.TextLCMax1.Size = New System.Drawing.Size(70, 20)
        Me.TextLCMax1.TabIndex = 83
        '
        'ButtonLCStart1
        '
        Me.ButtonLCStart1.Enabled = False
        Me.ButtonLCStart1.UseVisualStyleBackColor = True
        Me.ButtonLCStart1.Location = New System.Drawing.Point(176, 40)
        Me.ButtonLCStart1.Name = "ButtonLCStart1"
        Me.ButtonLCStart1.Size = New System.Drawing.Size(56, 23)
        Me.ButtonLCStart1.TabIndex = 84
        Me.ButtonLCStart1.Text = "Start 1"
        '
        'ButtonLCStop1
        '
        Me.ButtonLCStop1.Enabled = False
        Me.ButtonLCStop1.UseVisualStyleBackColor = True
        Me.ButtonLCStop1.Location = New System.Drawing.Point(236, 40)
        Me.ButtonLCStop1.Name = "ButtonLCStop1"
        Me.ButtonLCStop1.Size = New System.Drawing.Size(56, 23)
        Me.ButtonLCStop1.TabIndex = 85
        Me.ButtonLCStop1.Text = "Stop 1"
        '
        'ButtonLCUse1
        '
        Me.ButtonLCUse1.Enabled = False
        Me.ButtonLCUse1.UseVisualStyleBackColor = True
        Me.ButtonLCUse1.Location = New System.Drawing.Point(296, 40)
        Me.ButtonLCUse1.Name = "ButtonLCUse1"
        Me.ButtonLCUse1.Size = New System.Drawing.Size(56, 23)
        Me.ButtonLCUse1.TabIndex = 86
        Me.ButtonLCUse1.Text = "Use 1"
        '
        'TextLCQty2
        '
        Me.TextLCQty2.Enabled = False
        Me.TextLCQty2.ReadOnly = True
        Me.TextLCQty2.TabStop = False
        Me.TextLCQty2.Location = New System.Drawing.Point(6, 71)
        Me.TextLCQty2.Name = "TextLCQty2"
        Me.TextLCQty2.Size = New System.Drawing.Size(90, 20)
        Me.TextLCQty2.TabIndex = 87
        '
        'TextLCMax2
        '
        Me.TextLCMax2.Enabled = False
        Me.TextLCMax2.Location = New System.Drawing.Point(100, 71)
        Me.TextLCMax2.Name = "TextLCMax2"
        Me.TextLCMax2.Size = New System.Drawing.Size(70, 20)
        Me.TextLCMax2.TabIndex = 88
        '
        'ButtonLCStart2
        '
        Me.ButtonLCStart2.Enabled = False
        Me.ButtonLCStart2.UseVisualStyleBackColor = True
        Me.ButtonLCStart2.Location = New System.Drawing.Point(176, 70)
        Me.ButtonLCStart2.Name = "ButtonLCStart2"
        Me.ButtonLCStart2.Size = New System.Drawing.Size(56, 23)
        Me.ButtonLCStart2.TabIndex = 89
        Me.ButtonLCStart2.Text = "Start 2"
        '
        'ButtonLCStop2
        '
        Me.ButtonLCStop2.Enabled = False
        Me.ButtonLCStop2.UseVisualStyleBackColor = True
        Me.ButtonLCStop2.Location = New System.Drawing.Point(236, 70)
        Me.ButtonLCStop2.Name = "ButtonLCStop2"
        Me.ButtonLCStop2.Size = New System.Drawing.Size(56, 23)
        Me.ButtonLCStop2.TabIndex = 90
        Me.ButtonLCStop2.Text = "Stop 2"
        '
        'ButtonLCUse2
        '
        Me.ButtonLCUse2.Enabled = False
        Me.ButtonLCUse2.UseVisualStyleBackColor = True
        Me.ButtonLCUse2.Location = New System.Drawing.Point(296, 70)
        Me.ButtonLCUse2.Name = "ButtonLCUse2"
        Me.ButtonLCUse2.Size = New System.Drawing.Size(56, 23)
        Me.ButtonLCUse2.TabIndex = 91
        Me.ButtonLCUse2.Text = "Use 2"
        '
        'TabMidcom
        '
        Me.TabMidcom.Controls.Add(Me.ButtonMidcomConnect)
        Me.TabMidcom.Controls.Add(Me.Label34)
        Me.TabMidcom.Controls.Add(Me.ComboMidComMeter)
        Me.TabMidcom.Controls.Add(Me.Label40)
        Me.TabMidcom.Controls.Add(Me.TextMidcomMaxGals)
        Me.TabMidcom.Controls.Add(Me.ButtonMidcomStart)
        Me.TabMidcom.Controls.Add(Me.ButtonMidcomEnd)
        Me.TabMidcom.Controls.Add(Me.ButtonMidcomGetQty1)
        Me.TabMidcom.Controls.Add(Me.ButtonMidcomGetQty2)
        Me.TabMidcom.Controls.Add(Me.Label24)
        Me.TabMidcom.Controls.Add(Me.TextMidcomLine)
        Me.TabMidcom.Controls.Add(Me.ButtonMidcomPrintLine)
        Me.TabMidcom.Controls.Add(Me.ButtonPrintInvHeader)
        Me.TabMidcom.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMidcom.UseVisualStyleBackColor = True
        Me.TabMidcom.Location = New System.Drawing.Point(4, 22)
        Me.TabMidcom.Name = "TabMidcom"
        Me.TabMidcom.Size = New System.Drawing.Size(386, 274)
        Me.TabMidcom.TabIndex = 92
        Me.TabMidcom.Text = "Midcom"
        '
        'ButtonMidcomConnect
        '
        Me.ButtonMidcomConnect.UseVisualStyleBackColor = True
        Me.ButtonMidcomConnect.Location = New System.Drawing.Point(6, 6)
        Me.ButtonMidcomConnect.Name = "ButtonMidcomConnect"
        Me.ButtonMidcomConnect.Size = New System.Drawing.Size(90, 23)
        Me.ButtonMidcomConnect.TabIndex = 93
        Me.ButtonMidcomConnect.Text = "&Connect"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(6, 40)
        Me.Label34.Name = "Label34"
        Me.Label34.TabIndex = 94
        Me.Label34.Text = "Meter"
        '
        'ComboMidComMeter
        '
        Me.ComboMidComMeter.Items.AddRange(New Object() {"Activate", "Deactivate"})
        Me.ComboMidComMeter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMidComMeter.FormattingEnabled = True
        Me.ComboMidComMeter.Location = New System.Drawing.Point(60, 37)
        Me.ComboMidComMeter.Name = "ComboMidComMeter"
        Me.ComboMidComMeter.Size = New System.Drawing.Size(110, 21)
        Me.ComboMidComMeter.TabIndex = 95
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(180, 40)
        Me.Label40.Name = "Label40"
        Me.Label40.TabIndex = 96
        Me.Label40.Text = "Max Gallons"
        '
        'TextMidcomMaxGals
        '
        Me.TextMidcomMaxGals.Enabled = False
        Me.TextMidcomMaxGals.Location = New System.Drawing.Point(256, 37)
        Me.TextMidcomMaxGals.Name = "TextMidcomMaxGals"
        Me.TextMidcomMaxGals.Size = New System.Drawing.Size(70, 20)
        Me.TextMidcomMaxGals.TabIndex = 97
        '
        'ButtonMidcomStart
        '
        Me.ButtonMidcomStart.Enabled = False
        Me.ButtonMidcomStart.UseVisualStyleBackColor = True
        Me.ButtonMidcomStart.Location = New System.Drawing.Point(6, 66)
        Me.ButtonMidcomStart.Name = "ButtonMidcomStart"
        Me.ButtonMidcomStart.Size = New System.Drawing.Size(76, 23)
        Me.ButtonMidcomStart.TabIndex = 98
        Me.ButtonMidcomStart.Text = "Start"
        '
        'ButtonMidcomEnd
        '
        Me.ButtonMidcomEnd.Enabled = False
        Me.ButtonMidcomEnd.UseVisualStyleBackColor = True
        Me.ButtonMidcomEnd.Location = New System.Drawing.Point(86, 66)
        Me.ButtonMidcomEnd.Name = "ButtonMidcomEnd"
        Me.ButtonMidcomEnd.Size = New System.Drawing.Size(76, 23)
        Me.ButtonMidcomEnd.TabIndex = 99
        Me.ButtonMidcomEnd.Text = "End"
        '
        'ButtonMidcomGetQty1
        '
        Me.ButtonMidcomGetQty1.Enabled = False
        Me.ButtonMidcomGetQty1.UseVisualStyleBackColor = True
        Me.ButtonMidcomGetQty1.Location = New System.Drawing.Point(166, 66)
        Me.ButtonMidcomGetQty1.Name = "ButtonMidcomGetQty1"
        Me.ButtonMidcomGetQty1.Size = New System.Drawing.Size(76, 23)
        Me.ButtonMidcomGetQty1.TabIndex = 100
        Me.ButtonMidcomGetQty1.Text = "Qty 1"
        '
        'ButtonMidcomGetQty2
        '
        Me.ButtonMidcomGetQty2.Enabled = False
        Me.ButtonMidcomGetQty2.UseVisualStyleBackColor = True
        Me.ButtonMidcomGetQty2.Location = New System.Drawing.Point(246, 66)
        Me.ButtonMidcomGetQty2.Name = "ButtonMidcomGetQty2"
        Me.ButtonMidcomGetQty2.Size = New System.Drawing.Size(76, 23)
        Me.ButtonMidcomGetQty2.TabIndex = 101
        Me.ButtonMidcomGetQty2.Text = "Qty 2"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 102)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 102
        Me.Label24.Text = "Print Line"
        '
        'TextMidcomLine
        '
        Me.TextMidcomLine.Enabled = False
        Me.TextMidcomLine.Location = New System.Drawing.Point(80, 99)
        Me.TextMidcomLine.Name = "TextMidcomLine"
        Me.TextMidcomLine.Size = New System.Drawing.Size(220, 20)
        Me.TextMidcomLine.TabIndex = 103
        '
        'ButtonMidcomPrintLine
        '
        Me.ButtonMidcomPrintLine.Enabled = False
        Me.ButtonMidcomPrintLine.UseVisualStyleBackColor = True
        Me.ButtonMidcomPrintLine.Location = New System.Drawing.Point(306, 97)
        Me.ButtonMidcomPrintLine.Name = "ButtonMidcomPrintLine"
        Me.ButtonMidcomPrintLine.Size = New System.Drawing.Size(60, 23)
        Me.ButtonMidcomPrintLine.TabIndex = 104
        Me.ButtonMidcomPrintLine.Text = "Print"
        '
        'ButtonPrintInvHeader
        '
        Me.ButtonPrintInvHeader.Enabled = False
        Me.ButtonPrintInvHeader.UseVisualStyleBackColor = True
        Me.ButtonPrintInvHeader.Location = New System.Drawing.Point(6, 128)
        Me.ButtonPrintInvHeader.Name = "ButtonPrintInvHeader"
        Me.ButtonPrintInvHeader.Size = New System.Drawing.Size(110, 23)
        Me.ButtonPrintInvHeader.TabIndex = 105
        Me.ButtonPrintInvHeader.Text = "Print Header"
        '
        'TabEMH
        '
        Me.TabEMH.Controls.Add(Me.ButtonEMHStart)
        Me.TabEMH.Controls.Add(Me.Label25)
        Me.TabEMH.Controls.Add(Me.TextEMHGallons)
        Me.TabEMH.Controls.Add(Me.ButtonEMH)
        Me.TabEMH.Controls.Add(Me.TextEMHBuffer)
        Me.TabEMH.Padding = New System.Windows.Forms.Padding(3)
        Me.TabEMH.UseVisualStyleBackColor = True
        Me.TabEMH.Location = New System.Drawing.Point(4, 22)
        Me.TabEMH.Name = "TabEMH"
        Me.TabEMH.Size = New System.Drawing.Size(386, 274)
        Me.TabEMH.TabIndex = 106
        Me.TabEMH.Text = "EMH"
        '
        'ButtonEMHStart
        '
        Me.ButtonEMHStart.Enabled = False
        Me.ButtonEMHStart.UseVisualStyleBackColor = True
        Me.ButtonEMHStart.Location = New System.Drawing.Point(6, 6)
        Me.ButtonEMHStart.Name = "ButtonEMHStart"
        Me.ButtonEMHStart.Size = New System.Drawing.Size(76, 23)
        Me.ButtonEMHStart.TabIndex = 107
        Me.ButtonEMHStart.Text = "Start"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 40)
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 108
        Me.Label25.Text = "Gallons"
        '
        'TextEMHGallons
        '
        Me.TextEMHGallons.Enabled = False
        Me.TextEMHGallons.ReadOnly = True
        Me.TextEMHGallons.TabStop = False
        Me.TextEMHGallons.Location = New System.Drawing.Point(70, 37)
        Me.TextEMHGallons.Name = "TextEMHGallons"
        Me.TextEMHGallons.Size = New System.Drawing.Size(90, 20)
        Me.TextEMHGallons.TabIndex = 109
        '
        'ButtonEMH
        '
        Me.ButtonEMH.Enabled = False
        Me.ButtonEMH.UseVisualStyleBackColor = True
        Me.ButtonEMH.Location = New System.Drawing.Point(170, 35)
        Me.ButtonEMH.Name = "ButtonEMH"
        Me.ButtonEMH.Size = New System.Drawing.Size(60, 23)
        Me.ButtonEMH.TabIndex = 110
        Me.ButtonEMH.Text = "Use"
        '
        'TextEMHBuffer
        '
        Me.TextEMHBuffer.Enabled = False
        Me.TextEMHBuffer.Multiline = True
        Me.TextEMHBuffer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextEMHBuffer.Location = New System.Drawing.Point(6, 66)
        Me.TextEMHBuffer.Name = "TextEMHBuffer"
        Me.TextEMHBuffer.Size = New System.Drawing.Size(370, 150)
        Me.TextEMHBuffer.TabIndex = 111
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.ButtonECountConnect)
        Me.TabPage5.Controls.Add(Me.RadioMeter01)
        Me.TabPage5.Controls.Add(Me.RadioMeter02)
        Me.TabPage5.Controls.Add(Me.Label33)
        Me.TabPage5.Controls.Add(Me.TextECountMax)
        Me.TabPage5.Controls.Add(Me.ButtonECountStart)
        Me.TabPage5.Controls.Add(Me.ButtonECountEnd)
        Me.TabPage5.Controls.Add(Me.ButtonECountQuantity)
        Me.TabPage5.Controls.Add(Me.ButtoneCountStatus)
        Me.TabPage5.Controls.Add(Me.ButtonTesteCount)
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(386, 274)
        Me.TabPage5.TabIndex = 112
        Me.TabPage5.Text = "eCount"
        '
        'ButtonECountConnect
        '
        Me.ButtonECountConnect.UseVisualStyleBackColor = True
        Me.ButtonECountConnect.Location = New System.Drawing.Point(6, 6)
        Me.ButtonECountConnect.Name = "ButtonECountConnect"
        Me.ButtonECountConnect.Size = New System.Drawing.Size(90, 23)
        Me.ButtonECountConnect.TabIndex = 113
        Me.ButtonECountConnect.Text = "&Connect"
        '
        'RadioMeter01
        '
        Me.RadioMeter01.AutoSize = True
        Me.RadioMeter01.Checked = True
        Me.RadioMeter01.TabStop = True
        Me.RadioMeter01.UseVisualStyleBackColor = True
        Me.RadioMeter01.Location = New System.Drawing.Point(6, 40)
        Me.RadioMeter01.Name = "RadioMeter01"
        Me.RadioMeter01.TabIndex = 114
        Me.RadioMeter01.Text = "Meter 1"
        '
        'RadioMeter02
        '
        Me.RadioMeter02.AutoSize = True
        Me.RadioMeter02.UseVisualStyleBackColor = True
        Me.RadioMeter02.Location = New System.Drawing.Point(90, 40)
        Me.RadioMeter02.Name = "RadioMeter02"
        Me.RadioMeter02.TabIndex = 115
        Me.RadioMeter02.Text = "Meter 2"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(6, 70)
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 116
        Me.Label33.Text = "Max Gallons"
        '
        'TextECountMax
        '
        Me.TextECountMax.Location = New System.Drawing.Point(80, 67)
        Me.TextECountMax.Name = "TextECountMax"
        Me.TextECountMax.Size = New System.Drawing.Size(70, 20)
        Me.TextECountMax.TabIndex = 117
        '
        'ButtonECountStart
        '
        Me.ButtonECountStart.Enabled = False
        Me.ButtonECountStart.UseVisualStyleBackColor = True
        Me.ButtonECountStart.Location = New System.Drawing.Point(6, 96)
        Me.ButtonECountStart.Name = "ButtonECountStart"
        Me.ButtonECountStart.Size = New System.Drawing.Size(76, 23)
        Me.ButtonECountStart.TabIndex = 118
        Me.ButtonECountStart.Text = "Start"
        '
        'ButtonECountEnd
        '
        Me.ButtonECountEnd.Enabled = False
        Me.ButtonECountEnd.UseVisualStyleBackColor = True
        Me.ButtonECountEnd.Location = New System.Drawing.Point(86, 96)
        Me.ButtonECountEnd.Name = "ButtonECountEnd"
        Me.ButtonECountEnd.Size = New System.Drawing.Size(76, 23)
        Me.ButtonECountEnd.TabIndex = 119
        Me.ButtonECountEnd.Text = "End"
        '
        'ButtonECountQuantity
        '
        Me.ButtonECountQuantity.Enabled = False
        Me.ButtonECountQuantity.UseVisualStyleBackColor = True
        Me.ButtonECountQuantity.Location = New System.Drawing.Point(166, 96)
        Me.ButtonECountQuantity.Name = "ButtonECountQuantity"
        Me.ButtonECountQuantity.Size = New System.Drawing.Size(76, 23)
        Me.ButtonECountQuantity.TabIndex = 120
        Me.ButtonECountQuantity.Text = "Quantity"
        '
        'ButtoneCountStatus
        '
        Me.ButtoneCountStatus.UseVisualStyleBackColor = True
        Me.ButtoneCountStatus.Visible = False
        Me.ButtoneCountStatus.Location = New System.Drawing.Point(246, 96)
        Me.ButtoneCountStatus.Name = "ButtoneCountStatus"
        Me.ButtoneCountStatus.Size = New System.Drawing.Size(76, 23)
        Me.ButtoneCountStatus.TabIndex = 121
        Me.ButtoneCountStatus.Text = "Status"
        '
        'ButtonTesteCount
        '
        Me.ButtonTesteCount.UseVisualStyleBackColor = True
        Me.ButtonTesteCount.Location = New System.Drawing.Point(6, 126)
        Me.ButtonTesteCount.Name = "ButtonTesteCount"
        Me.ButtonTesteCount.Size = New System.Drawing.Size(76, 23)
        Me.ButtonTesteCount.TabIndex = 122
        Me.ButtonTesteCount.Text = "Test"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.ButtonStartNeptune)
        Me.TabPage7.Controls.Add(Me.Label37)
        Me.TabPage7.Controls.Add(Me.TextNeptuneGallons)
        Me.TabPage7.Controls.Add(Me.ButtonNeptuneUseGallons)
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.UseVisualStyleBackColor = True
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(386, 274)
        Me.TabPage7.TabIndex = 123
        Me.TabPage7.Text = "Neptune"
        '
        'ButtonStartNeptune
        '
        Me.ButtonStartNeptune.Enabled = False
        Me.ButtonStartNeptune.UseVisualStyleBackColor = True
        Me.ButtonStartNeptune.Location = New System.Drawing.Point(6, 6)
        Me.ButtonStartNeptune.Name = "ButtonStartNeptune"
        Me.ButtonStartNeptune.Size = New System.Drawing.Size(76, 23)
        Me.ButtonStartNeptune.TabIndex = 124
        Me.ButtonStartNeptune.Text = "Start"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 40)
        Me.Label37.Name = "Label37"
        Me.Label37.TabIndex = 125
        Me.Label37.Text = "Gallons"
        '
        'TextNeptuneGallons
        '
        Me.TextNeptuneGallons.Enabled = False
        Me.TextNeptuneGallons.Location = New System.Drawing.Point(70, 37)
        Me.TextNeptuneGallons.Name = "TextNeptuneGallons"
        Me.TextNeptuneGallons.Size = New System.Drawing.Size(90, 20)
        Me.TextNeptuneGallons.TabIndex = 126
        '
        'ButtonNeptuneUseGallons
        '
        Me.ButtonNeptuneUseGallons.Enabled = False
        Me.ButtonNeptuneUseGallons.UseVisualStyleBackColor = True
        Me.ButtonNeptuneUseGallons.Location = New System.Drawing.Point(170, 35)
        Me.ButtonNeptuneUseGallons.Name = "ButtonNeptuneUseGallons"
        Me.ButtonNeptuneUseGallons.Size = New System.Drawing.Size(60, 23)
        Me.ButtonNeptuneUseGallons.TabIndex = 127
        Me.ButtonNeptuneUseGallons.Text = "Use"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 315)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 128
        Me.Label10.Text = "Item"
        '
        'ComboItem
        '
        Me.ComboItem.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboItem.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboItem.DataSource = Me.Item_masterBindingSource
        Me.ComboItem.DisplayMember = "im_display"
        Me.ComboItem.FormattingEnabled = True
        Me.ComboItem.ValueMember = "im_item"
        Me.ComboItem.Location = New System.Drawing.Point(70, 312)
        Me.ComboItem.Name = "ComboItem"
        Me.ComboItem.Size = New System.Drawing.Size(280, 21)
        Me.ComboItem.TabIndex = 129
        '
        'ButtonLookupItem
        '
        Me.ButtonLookupItem.TabStop = False
        Me.ButtonLookupItem.UseVisualStyleBackColor = True
        Me.ButtonLookupItem.Location = New System.Drawing.Point(354, 311)
        Me.ButtonLookupItem.Name = "ButtonLookupItem"
        Me.ButtonLookupItem.Size = New System.Drawing.Size(28, 23)
        Me.ButtonLookupItem.TabIndex = 130
        Me.ButtonLookupItem.Text = "..."
        '
        'ButtonClearItem
        '
        Me.ButtonClearItem.TabStop = False
        Me.ButtonClearItem.UseVisualStyleBackColor = True
        Me.ButtonClearItem.Location = New System.Drawing.Point(386, 311)
        Me.ButtonClearItem.Name = "ButtonClearItem"
        Me.ButtonClearItem.Size = New System.Drawing.Size(50, 23)
        Me.ButtonClearItem.TabIndex = 131
        Me.ButtonClearItem.Text = "Clear"
        '
        'CheckNoteLine
        '
        Me.CheckNoteLine.AutoSize = True
        Me.CheckNoteLine.UseVisualStyleBackColor = True
        Me.CheckNoteLine.Location = New System.Drawing.Point(442, 314)
        Me.CheckNoteLine.Name = "CheckNoteLine"
        Me.CheckNoteLine.TabIndex = 132
        Me.CheckNoteLine.Text = "Note Line"
        '
        'CheckDeposit
        '
        Me.CheckDeposit.AutoSize = True
        Me.CheckDeposit.UseVisualStyleBackColor = True
        Me.CheckDeposit.Location = New System.Drawing.Point(530, 314)
        Me.CheckDeposit.Name = "CheckDeposit"
        Me.CheckDeposit.TabIndex = 133
        Me.CheckDeposit.Text = "Deposit"
        '
        'CheckDeliveryDocument
        '
        Me.CheckDeliveryDocument.AutoSize = True
        Me.CheckDeliveryDocument.UseVisualStyleBackColor = True
        Me.CheckDeliveryDocument.Location = New System.Drawing.Point(610, 314)
        Me.CheckDeliveryDocument.Name = "CheckDeliveryDocument"
        Me.CheckDeliveryDocument.TabIndex = 134
        Me.CheckDeliveryDocument.Text = "Delivery Document"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 343)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 135
        Me.Label11.Text = "Quantity"
        '
        'TextQTY
        '
        Me.TextQTY.Location = New System.Drawing.Point(70, 340)
        Me.TextQTY.Name = "TextQTY"
        Me.TextQTY.Size = New System.Drawing.Size(80, 20)
        Me.TextQTY.TabIndex = 136
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(160, 343)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 137
        Me.Label12.Text = "Price"
        '
        'ComboUPR
        '
        Me.ComboUPR.FormattingEnabled = True
        Me.ComboUPR.Location = New System.Drawing.Point(200, 340)
        Me.ComboUPR.Name = "ComboUPR"
        Me.ComboUPR.Size = New System.Drawing.Size(180, 21)
        Me.ComboUPR.TabIndex = 138
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(390, 343)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 139
        Me.Label13.Text = "Amount"
        '
        'TextAMT
        '
        Me.TextAMT.Location = New System.Drawing.Point(445, 340)
        Me.TextAMT.Name = "TextAMT"
        Me.TextAMT.Size = New System.Drawing.Size(90, 20)
        Me.TextAMT.TabIndex = 140
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(545, 343)
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 141
        Me.Label26.Text = "Discount"
        '
        'ComboDiscounts
        '
        Me.ComboDiscounts.DataSource = Me.Discount_codesBindingSource
        Me.ComboDiscounts.DisplayMember = "dc_discount"
        Me.ComboDiscounts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDiscounts.FormattingEnabled = True
        Me.ComboDiscounts.ValueMember = "dc_discount"
        Me.ComboDiscounts.Location = New System.Drawing.Point(600, 340)
        Me.ComboDiscounts.Name = "ComboDiscounts"
        Me.ComboDiscounts.Size = New System.Drawing.Size(80, 21)
        Me.ComboDiscounts.TabIndex = 142
        '
        'CheckNoDiscounts
        '
        Me.CheckNoDiscounts.AutoSize = True
        Me.CheckNoDiscounts.UseVisualStyleBackColor = True
        Me.CheckNoDiscounts.Location = New System.Drawing.Point(686, 342)
        Me.CheckNoDiscounts.Name = "CheckNoDiscounts"
        Me.CheckNoDiscounts.TabIndex = 143
        Me.CheckNoDiscounts.Text = "No Discounts"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 371)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 144
        Me.Label15.Text = "Tank"
        '
        'ComboTank
        '
        Me.ComboTank.DataSource = Me.Tank_masterBindingSource
        Me.ComboTank.DisplayMember = "tm_lookup"
        Me.ComboTank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTank.Enabled = False
        Me.ComboTank.FormattingEnabled = True
        Me.ComboTank.ValueMember = "tm_tank"
        Me.ComboTank.Location = New System.Drawing.Point(70, 368)
        Me.ComboTank.Name = "ComboTank"
        Me.ComboTank.Size = New System.Drawing.Size(280, 21)
        Me.ComboTank.TabIndex = 145
        '
        'CheckOverrideTank
        '
        Me.CheckOverrideTank.AutoSize = True
        Me.CheckOverrideTank.UseVisualStyleBackColor = True
        Me.CheckOverrideTank.Location = New System.Drawing.Point(356, 370)
        Me.CheckOverrideTank.Name = "CheckOverrideTank"
        Me.CheckOverrideTank.TabIndex = 146
        Me.CheckOverrideTank.Text = "Override Tank"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(470, 371)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 147
        Me.Label14.Text = "Driver"
        '
        'TextDriver
        '
        Me.TextDriver.Enabled = False
        Me.TextDriver.Location = New System.Drawing.Point(515, 368)
        Me.TextDriver.Name = "TextDriver"
        Me.TextDriver.Size = New System.Drawing.Size(50, 20)
        Me.TextDriver.TabIndex = 148
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(575, 371)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 149
        Me.Label16.Text = "% Full"
        '
        'TextPercentFull
        '
        Me.TextPercentFull.Enabled = False
        Me.TextPercentFull.Location = New System.Drawing.Point(620, 368)
        Me.TextPercentFull.Name = "TextPercentFull"
        Me.TextPercentFull.Size = New System.Drawing.Size(40, 20)
        Me.TextPercentFull.TabIndex = 150
        '
        'LabelTaxCode
        '
        Me.LabelTaxCode.AutoSize = True
        Me.LabelTaxCode.Location = New System.Drawing.Point(6, 399)
        Me.LabelTaxCode.Name = "LabelTaxCode"
        Me.LabelTaxCode.TabIndex = 151
        Me.LabelTaxCode.Text = "Tax Code"
        '
        'ComboTaxCode
        '
        Me.ComboTaxCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboTaxCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboTaxCode.DataSource = Me.Tax_codesBindingSource
        Me.ComboTaxCode.DisplayMember = "tc_desc"
        Me.ComboTaxCode.FormattingEnabled = True
        Me.ComboTaxCode.ValueMember = "tc_code"
        Me.ComboTaxCode.Location = New System.Drawing.Point(70, 396)
        Me.ComboTaxCode.Name = "ComboTaxCode"
        Me.ComboTaxCode.Size = New System.Drawing.Size(200, 21)
        Me.ComboTaxCode.TabIndex = 152
        '
        'CheckNoTax
        '
        Me.CheckNoTax.AutoSize = True
        Me.CheckNoTax.UseVisualStyleBackColor = True
        Me.CheckNoTax.Location = New System.Drawing.Point(276, 398)
        Me.CheckNoTax.Name = "CheckNoTax"
        Me.CheckNoTax.TabIndex = 153
        Me.CheckNoTax.Text = "No Tax"
        '
        'ButtonTankCheck
        '
        Me.ButtonTankCheck.Enabled = False
        Me.ButtonTankCheck.UseVisualStyleBackColor = True
        Me.ButtonTankCheck.Location = New System.Drawing.Point(356, 394)
        Me.ButtonTankCheck.Name = "ButtonTankCheck"
        Me.ButtonTankCheck.Size = New System.Drawing.Size(90, 23)
        Me.ButtonTankCheck.TabIndex = 154
        Me.ButtonTankCheck.Text = "Tank Check"
        '
        'ButtonTankEdit
        '
        Me.ButtonTankEdit.Enabled = False
        Me.ButtonTankEdit.UseVisualStyleBackColor = True
        Me.ButtonTankEdit.Location = New System.Drawing.Point(450, 394)
        Me.ButtonTankEdit.Name = "ButtonTankEdit"
        Me.ButtonTankEdit.Size = New System.Drawing.Size(90, 23)
        Me.ButtonTankEdit.TabIndex = 155
        Me.ButtonTankEdit.Text = "Edit Tank"
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Enabled = False
        Me.ButtonAdd.UseVisualStyleBackColor = True
        Me.ButtonAdd.Location = New System.Drawing.Point(700, 394)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(90, 23)
        Me.ButtonAdd.TabIndex = 156
        Me.ButtonAdd.Text = "&Add"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 427)
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 157
        Me.Label30.Text = "Last Fill"
        '
        'TextLastDelivery
        '
        Me.TextLastDelivery.ReadOnly = True
        Me.TextLastDelivery.TabStop = False
        Me.TextLastDelivery.Location = New System.Drawing.Point(70, 424)
        Me.TextLastDelivery.Name = "TextLastDelivery"
        Me.TextLastDelivery.Size = New System.Drawing.Size(70, 20)
        Me.TextLastDelivery.TabIndex = 158
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(146, 427)
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 159
        Me.Label31.Text = "Gallons"
        '
        'TextLastGallons
        '
        Me.TextLastGallons.ReadOnly = True
        Me.TextLastGallons.TabStop = False
        Me.TextLastGallons.Location = New System.Drawing.Point(196, 424)
        Me.TextLastGallons.Name = "TextLastGallons"
        Me.TextLastGallons.Size = New System.Drawing.Size(60, 20)
        Me.TextLastGallons.TabIndex = 160
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(262, 427)
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 161
        Me.Label32.Text = "Type"
        '
        'TextDeliveryType
        '
        Me.TextDeliveryType.BackColor = System.Drawing.Color.Gainsboro
        Me.TextDeliveryType.ReadOnly = True
        Me.TextDeliveryType.TabStop = False
        Me.TextDeliveryType.Location = New System.Drawing.Point(296, 424)
        Me.TextDeliveryType.Name = "TextDeliveryType"
        Me.TextDeliveryType.Size = New System.Drawing.Size(30, 20)
        Me.TextDeliveryType.TabIndex = 162
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(334, 427)
        Me.Label38.Name = "Label38"
        Me.Label38.TabIndex = 163
        Me.Label38.Text = "Peak"
        '
        'TextPeakDays
        '
        Me.TextPeakDays.ReadOnly = True
        Me.TextPeakDays.TabStop = False
        Me.TextPeakDays.Location = New System.Drawing.Point(370, 424)
        Me.TextPeakDays.Name = "TextPeakDays"
        Me.TextPeakDays.Size = New System.Drawing.Size(40, 20)
        Me.TextPeakDays.TabIndex = 164
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(416, 427)
        Me.Label39.Name = "Label39"
        Me.Label39.TabIndex = 165
        Me.Label39.Text = "Off Peak"
        '
        'TextNonPeakDays
        '
        Me.TextNonPeakDays.ReadOnly = True
        Me.TextNonPeakDays.TabStop = False
        Me.TextNonPeakDays.Location = New System.Drawing.Point(470, 424)
        Me.TextNonPeakDays.Name = "TextNonPeakDays"
        Me.TextNonPeakDays.Size = New System.Drawing.Size(40, 20)
        Me.TextNonPeakDays.TabIndex = 166
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(516, 427)
        Me.Label45.Name = "Label45"
        Me.Label45.TabIndex = 167
        Me.Label45.Text = "Tank %"
        '
        'TextTankPercentFull
        '
        Me.TextTankPercentFull.ReadOnly = True
        Me.TextTankPercentFull.TabStop = False
        Me.TextTankPercentFull.Location = New System.Drawing.Point(566, 424)
        Me.TextTankPercentFull.Name = "TextTankPercentFull"
        Me.TextTankPercentFull.Size = New System.Drawing.Size(40, 20)
        Me.TextTankPercentFull.TabIndex = 168
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(612, 427)
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 169
        Me.Label28.Text = "Memo"
        '
        'TextTankMemo
        '
        Me.TextTankMemo.ReadOnly = True
        Me.TextTankMemo.TabStop = False
        Me.TextTankMemo.Location = New System.Drawing.Point(650, 424)
        Me.TextTankMemo.Name = "TextTankMemo"
        Me.TextTankMemo.Size = New System.Drawing.Size(145, 20)
        Me.TextTankMemo.TabIndex = 170
        '
        'DiscountList
        '
        Me.DiscountList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dl_checked, Me.dl_desc, Me.dl_item, Me.dl_rate, Me.dl_percent, Me.dl_xover})
        Me.DiscountList.AllowUserToAddRows = False
        Me.DiscountList.AllowUserToDeleteRows = False
        Me.DiscountList.AutoGenerateColumns = False
        Me.DiscountList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DiscountList.DataSource = Me.Discount_linesBindingSource
        Me.DiscountList.RowHeadersVisible = False
        Me.DiscountList.Location = New System.Drawing.Point(800, 312)
        Me.DiscountList.Name = "DiscountList"
        Me.DiscountList.Size = New System.Drawing.Size(210, 132)
        Me.DiscountList.TabIndex = 171
        '
        'dl_checked
        '
        Me.dl_checked.HeaderText = "Use"
        Me.dl_checked.Name = "dl_checked"
        Me.dl_checked.Width = 34
        '
        'dl_desc
        '
        Me.dl_desc.HeaderText = "Discount"
        Me.dl_desc.Name = "dl_desc"
        Me.dl_desc.ReadOnly = True
        Me.dl_desc.Width = 110
        '
        'dl_item
        '
        Me.dl_item.DataPropertyName = "dl_item"
        Me.dl_item.HeaderText = "Item"
        Me.dl_item.Name = "dl_item"
        Me.dl_item.ReadOnly = True
        Me.dl_item.Width = 60
        '
        'dl_rate
        '
        Me.dl_rate.DataPropertyName = "dl_rate"
        Me.dl_rate.HeaderText = "Rate"
        Me.dl_rate.Name = "dl_rate"
        Me.dl_rate.ReadOnly = True
        Me.dl_rate.Width = 50
        '
        'dl_percent
        '
        Me.dl_percent.DataPropertyName = "dl_percent"
        Me.dl_percent.HeaderText = "Percent"
        Me.dl_percent.Name = "dl_percent"
        Me.dl_percent.ReadOnly = True
        Me.dl_percent.Width = 50
        '
        'dl_xover
        '
        Me.dl_xover.DataPropertyName = "dl_xover"
        Me.dl_xover.HeaderText = "X-Over"
        Me.dl_xover.Name = "dl_xover"
        Me.dl_xover.ReadOnly = True
        Me.dl_xover.Width = 50
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.InvoiceDetail)
        Me.TabControl2.Controls.Add(Me.Inventory)
        Me.TabControl2.Controls.Add(Me.UpdatePercentFull)
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Location = New System.Drawing.Point(6, 452)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Size = New System.Drawing.Size(1004, 190)
        Me.TabControl2.TabIndex = 172
        '
        'InvoiceDetail
        '
        Me.InvoiceDetail.Controls.Add(Me.DataGridViewInvoice)
        Me.InvoiceDetail.Padding = New System.Windows.Forms.Padding(3)
        Me.InvoiceDetail.UseVisualStyleBackColor = True
        Me.InvoiceDetail.Location = New System.Drawing.Point(4, 22)
        Me.InvoiceDetail.Name = "InvoiceDetail"
        Me.InvoiceDetail.Size = New System.Drawing.Size(996, 164)
        Me.InvoiceDetail.TabIndex = 173
        Me.InvoiceDetail.Text = "Invoice Detail"
        '
        'DataGridViewInvoice
        '
        Me.DataGridViewInvoice.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SeqDataGridViewTextBoxColumn, Me.ItemDataGridViewTextBoxColumn, Me.DescDataGridViewTextBoxColumn, Me.contracttype, Me.QtyDataGridViewTextBoxColumn, Me.UprDataGridViewTextBoxColumn, Me.AmtDataGridViewTextBoxColumn, Me.ContractDataGridViewTextBoxColumn, Me.TaxcodeDataGridViewTextBoxColumn, Me.TaxitemDataGridViewTextBoxColumn, Me.TaxDataGridViewTextBoxColumn, Me.TranDataGridViewTextBoxColumn, Me.TypeDataGridViewTextBoxColumn, Me.PayDataGridViewTextBoxColumn, Me.DateDataGridViewTextBoxColumn, Me.DueDataGridViewTextBoxColumn, Me.TermDataGridViewTextBoxColumn, Me.LocDataGridViewTextBoxColumn, Me.TankDataGridViewTextBoxColumn, Me.DriverDataGridViewTextBoxColumn, Me.FullDataGridViewTextBoxColumn, Me.discount, Me.deposit, Me.latitude, Me.longitude, Me.split, Me.totItem, Me.totAmount, Me.begPercent, Me.truck})
        Me.DataGridViewInvoice.AllowUserToAddRows = False
        Me.DataGridViewInvoice.AllowUserToDeleteRows = False
        Me.DataGridViewInvoice.AutoGenerateColumns = False
        Me.DataGridViewInvoice.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewInvoice.DataMember = "invoice_detail"
        Me.DataGridViewInvoice.DataSource = Me.Invoice
        Me.DataGridViewInvoice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewInvoice.MultiSelect = False
        Me.DataGridViewInvoice.ReadOnly = True
        Me.DataGridViewInvoice.RowHeadersWidth = 24
        Me.DataGridViewInvoice.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewInvoice.Name = "DataGridViewInvoice"
        Me.DataGridViewInvoice.TabIndex = 174
        '
        'SeqDataGridViewTextBoxColumn
        '
        Me.SeqDataGridViewTextBoxColumn.DataPropertyName = "seq"
        Me.SeqDataGridViewTextBoxColumn.HeaderText = "Seq"
        Me.SeqDataGridViewTextBoxColumn.Name = "SeqDataGridViewTextBoxColumn"
        Me.SeqDataGridViewTextBoxColumn.Width = 40
        '
        'ItemDataGridViewTextBoxColumn
        '
        Me.ItemDataGridViewTextBoxColumn.DataPropertyName = "item"
        Me.ItemDataGridViewTextBoxColumn.HeaderText = "Item"
        Me.ItemDataGridViewTextBoxColumn.Name = "ItemDataGridViewTextBoxColumn"
        Me.ItemDataGridViewTextBoxColumn.Width = 70
        '
        'DescDataGridViewTextBoxColumn
        '
        Me.DescDataGridViewTextBoxColumn.DataPropertyName = "desc"
        Me.DescDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.DescDataGridViewTextBoxColumn.Name = "DescDataGridViewTextBoxColumn"
        Me.DescDataGridViewTextBoxColumn.Width = 180
        '
        'contracttype
        '
        Me.contracttype.DataPropertyName = "ctype"
        Me.contracttype.HeaderText = "Type"
        Me.contracttype.Name = "contracttype"
        Me.contracttype.Width = 40
        '
        'QtyDataGridViewTextBoxColumn
        '
        Me.QtyDataGridViewTextBoxColumn.DataPropertyName = "qty"
        Me.QtyDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.QtyDataGridViewTextBoxColumn.HeaderText = "Qty"
        Me.QtyDataGridViewTextBoxColumn.Name = "QtyDataGridViewTextBoxColumn"
        Me.QtyDataGridViewTextBoxColumn.Width = 70
        '
        'UprDataGridViewTextBoxColumn
        '
        Me.UprDataGridViewTextBoxColumn.DataPropertyName = "upr"
        Me.UprDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.UprDataGridViewTextBoxColumn.HeaderText = "Price"
        Me.UprDataGridViewTextBoxColumn.Name = "UprDataGridViewTextBoxColumn"
        Me.UprDataGridViewTextBoxColumn.Width = 80
        '
        'AmtDataGridViewTextBoxColumn
        '
        Me.AmtDataGridViewTextBoxColumn.DataPropertyName = "amt"
        Me.AmtDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.AmtDataGridViewTextBoxColumn.HeaderText = "Amount"
        Me.AmtDataGridViewTextBoxColumn.Name = "AmtDataGridViewTextBoxColumn"
        Me.AmtDataGridViewTextBoxColumn.Width = 80
        '
        'ContractDataGridViewTextBoxColumn
        '
        Me.ContractDataGridViewTextBoxColumn.DataPropertyName = "contract"
        Me.ContractDataGridViewTextBoxColumn.HeaderText = "Contract"
        Me.ContractDataGridViewTextBoxColumn.Name = "ContractDataGridViewTextBoxColumn"
        Me.ContractDataGridViewTextBoxColumn.Width = 60
        '
        'TaxcodeDataGridViewTextBoxColumn
        '
        Me.TaxcodeDataGridViewTextBoxColumn.DataPropertyName = "taxcode"
        Me.TaxcodeDataGridViewTextBoxColumn.HeaderText = "Tax Code"
        Me.TaxcodeDataGridViewTextBoxColumn.Name = "TaxcodeDataGridViewTextBoxColumn"
        Me.TaxcodeDataGridViewTextBoxColumn.Width = 60
        '
        'TaxitemDataGridViewTextBoxColumn
        '
        Me.TaxitemDataGridViewTextBoxColumn.DataPropertyName = "taxitem"
        Me.TaxitemDataGridViewTextBoxColumn.HeaderText = "Tax Item"
        Me.TaxitemDataGridViewTextBoxColumn.Name = "TaxitemDataGridViewTextBoxColumn"
        Me.TaxitemDataGridViewTextBoxColumn.Visible = False
        '
        'TaxDataGridViewTextBoxColumn
        '
        Me.TaxDataGridViewTextBoxColumn.DataPropertyName = "tax"
        Me.TaxDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.TaxDataGridViewTextBoxColumn.HeaderText = "Tax"
        Me.TaxDataGridViewTextBoxColumn.Name = "TaxDataGridViewTextBoxColumn"
        Me.TaxDataGridViewTextBoxColumn.Width = 60
        '
        'TranDataGridViewTextBoxColumn
        '
        Me.TranDataGridViewTextBoxColumn.DataPropertyName = "tran"
        Me.TranDataGridViewTextBoxColumn.HeaderText = "Tran"
        Me.TranDataGridViewTextBoxColumn.Name = "TranDataGridViewTextBoxColumn"
        Me.TranDataGridViewTextBoxColumn.Width = 40
        '
        'TypeDataGridViewTextBoxColumn
        '
        Me.TypeDataGridViewTextBoxColumn.DataPropertyName = "type"
        Me.TypeDataGridViewTextBoxColumn.HeaderText = "Type"
        Me.TypeDataGridViewTextBoxColumn.Name = "TypeDataGridViewTextBoxColumn"
        Me.TypeDataGridViewTextBoxColumn.Width = 40
        '
        'PayDataGridViewTextBoxColumn
        '
        Me.PayDataGridViewTextBoxColumn.DataPropertyName = "pay"
        Me.PayDataGridViewTextBoxColumn.HeaderText = "Pay"
        Me.PayDataGridViewTextBoxColumn.Name = "PayDataGridViewTextBoxColumn"
        Me.PayDataGridViewTextBoxColumn.Width = 40
        '
        'DateDataGridViewTextBoxColumn
        '
        Me.DateDataGridViewTextBoxColumn.DataPropertyName = "date"
        Me.DateDataGridViewTextBoxColumn.HeaderText = "Date"
        Me.DateDataGridViewTextBoxColumn.Name = "DateDataGridViewTextBoxColumn"
        Me.DateDataGridViewTextBoxColumn.Width = 70
        '
        'DueDataGridViewTextBoxColumn
        '
        Me.DueDataGridViewTextBoxColumn.DataPropertyName = "due"
        Me.DueDataGridViewTextBoxColumn.HeaderText = "Due"
        Me.DueDataGridViewTextBoxColumn.Name = "DueDataGridViewTextBoxColumn"
        Me.DueDataGridViewTextBoxColumn.Width = 70
        '
        'TermDataGridViewTextBoxColumn
        '
        Me.TermDataGridViewTextBoxColumn.DataPropertyName = "term"
        Me.TermDataGridViewTextBoxColumn.HeaderText = "Term"
        Me.TermDataGridViewTextBoxColumn.Name = "TermDataGridViewTextBoxColumn"
        Me.TermDataGridViewTextBoxColumn.Width = 40
        '
        'LocDataGridViewTextBoxColumn
        '
        Me.LocDataGridViewTextBoxColumn.DataPropertyName = "loc"
        Me.LocDataGridViewTextBoxColumn.HeaderText = "Loc"
        Me.LocDataGridViewTextBoxColumn.Name = "LocDataGridViewTextBoxColumn"
        Me.LocDataGridViewTextBoxColumn.Width = 40
        '
        'TankDataGridViewTextBoxColumn
        '
        Me.TankDataGridViewTextBoxColumn.DataPropertyName = "tank"
        Me.TankDataGridViewTextBoxColumn.HeaderText = "Tank"
        Me.TankDataGridViewTextBoxColumn.Name = "TankDataGridViewTextBoxColumn"
        Me.TankDataGridViewTextBoxColumn.Width = 40
        '
        'DriverDataGridViewTextBoxColumn
        '
        Me.DriverDataGridViewTextBoxColumn.DataPropertyName = "driver"
        Me.DriverDataGridViewTextBoxColumn.HeaderText = "Driver"
        Me.DriverDataGridViewTextBoxColumn.Name = "DriverDataGridViewTextBoxColumn"
        Me.DriverDataGridViewTextBoxColumn.Width = 40
        '
        'FullDataGridViewTextBoxColumn
        '
        Me.FullDataGridViewTextBoxColumn.DataPropertyName = "full"
        Me.FullDataGridViewTextBoxColumn.HeaderText = "% Full"
        Me.FullDataGridViewTextBoxColumn.Name = "FullDataGridViewTextBoxColumn"
        Me.FullDataGridViewTextBoxColumn.Width = 40
        '
        'discount
        '
        Me.discount.DataPropertyName = "discount"
        Me.discount.HeaderText = "Discount"
        Me.discount.Name = "discount"
        Me.discount.Width = 50
        '
        'deposit
        '
        Me.deposit.DataPropertyName = "deposit"
        Me.deposit.HeaderText = "Deposit"
        Me.deposit.Name = "deposit"
        Me.deposit.Width = 50
        '
        'latitude
        '
        Me.latitude.DataPropertyName = "latitude"
        Me.latitude.HeaderText = "Latitude"
        Me.latitude.Name = "latitude"
        Me.latitude.Width = 80
        '
        'longitude
        '
        Me.longitude.DataPropertyName = "longitude"
        Me.longitude.HeaderText = "Longitude"
        Me.longitude.Name = "longitude"
        Me.longitude.Width = 80
        '
        'split
        '
        Me.split.DataPropertyName = "split"
        Me.split.HeaderText = "Split"
        Me.split.Name = "split"
        Me.split.Visible = False
        Me.split.Width = 40
        '
        'totItem
        '
        Me.totItem.DataPropertyName = "taxontaxItem"
        Me.totItem.HeaderText = "Tax on Tax Item"
        Me.totItem.Name = "totItem"
        Me.totItem.Visible = False
        '
        'totAmount
        '
        Me.totAmount.DataPropertyName = "taxontaxAmount"
        Me.totAmount.HeaderText = "Tax on Tax"
        Me.totAmount.Name = "totAmount"
        Me.totAmount.Visible = False
        '
        'begPercent
        '
        Me.begPercent.DataPropertyName = "begPercent"
        Me.begPercent.HeaderText = "Beg %"
        Me.begPercent.Name = "begPercent"
        Me.begPercent.Width = 40
        '
        'truck
        '
        Me.truck.DataPropertyName = "truck"
        Me.truck.HeaderText = "Truck"
        Me.truck.Name = "truck"
        Me.truck.Width = 40
        '
        'Inventory
        '
        Me.Inventory.Controls.Add(Me.DataGridViewInventory)
        Me.Inventory.Controls.Add(Me.ButtonRefreshInventory)
        Me.Inventory.Controls.Add(Me.ButtonPrintInventory)
        Me.Inventory.Padding = New System.Windows.Forms.Padding(3)
        Me.Inventory.UseVisualStyleBackColor = True
        Me.Inventory.Location = New System.Drawing.Point(4, 22)
        Me.Inventory.Name = "Inventory"
        Me.Inventory.Size = New System.Drawing.Size(996, 164)
        Me.Inventory.TabIndex = 175
        Me.Inventory.Text = "Inventory"
        '
        'DataGridViewInventory
        '
        Me.DataGridViewInventory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IritemDataGridViewTextBoxColumn, Me.DescriptionDataGridViewTextBoxColumn, Me.LoadedDataGridViewTextBoxColumn, Me.UnloadedDataGridViewTextBoxColumn, Me.BalanceDataGridViewTextBoxColumn})
        Me.DataGridViewInventory.AllowUserToAddRows = False
        Me.DataGridViewInventory.AllowUserToDeleteRows = False
        Me.DataGridViewInventory.AutoGenerateColumns = False
        Me.DataGridViewInventory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewInventory.DataSource = Me.Inventory_itemBindingSource
        Me.DataGridViewInventory.MultiSelect = False
        Me.DataGridViewInventory.ReadOnly = True
        Me.DataGridViewInventory.RowHeadersWidth = 24
        Me.DataGridViewInventory.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewInventory.Location = New System.Drawing.Point(6, 6)
        Me.DataGridViewInventory.Name = "DataGridViewInventory"
        Me.DataGridViewInventory.Size = New System.Drawing.Size(860, 150)
        Me.DataGridViewInventory.TabIndex = 176
        '
        'IritemDataGridViewTextBoxColumn
        '
        Me.IritemDataGridViewTextBoxColumn.DataPropertyName = "iritem"
        Me.IritemDataGridViewTextBoxColumn.HeaderText = "Item"
        Me.IritemDataGridViewTextBoxColumn.Name = "IritemDataGridViewTextBoxColumn"
        Me.IritemDataGridViewTextBoxColumn.Width = 100
        '
        'DescriptionDataGridViewTextBoxColumn
        '
        Me.DescriptionDataGridViewTextBoxColumn.DataPropertyName = "description"
        Me.DescriptionDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.Name = "DescriptionDataGridViewTextBoxColumn"
        Me.DescriptionDataGridViewTextBoxColumn.Width = 300
        '
        'LoadedDataGridViewTextBoxColumn
        '
        Me.LoadedDataGridViewTextBoxColumn.DataPropertyName = "loaded"
        Me.LoadedDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.LoadedDataGridViewTextBoxColumn.HeaderText = "Loaded"
        Me.LoadedDataGridViewTextBoxColumn.Name = "LoadedDataGridViewTextBoxColumn"
        Me.LoadedDataGridViewTextBoxColumn.Width = 110
        '
        'UnloadedDataGridViewTextBoxColumn
        '
        Me.UnloadedDataGridViewTextBoxColumn.DataPropertyName = "unloaded"
        Me.UnloadedDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.UnloadedDataGridViewTextBoxColumn.HeaderText = "Unloaded"
        Me.UnloadedDataGridViewTextBoxColumn.Name = "UnloadedDataGridViewTextBoxColumn"
        Me.UnloadedDataGridViewTextBoxColumn.Width = 110
        '
        'BalanceDataGridViewTextBoxColumn
        '
        Me.BalanceDataGridViewTextBoxColumn.DataPropertyName = "balance"
        Me.BalanceDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.BalanceDataGridViewTextBoxColumn.HeaderText = "Balance"
        Me.BalanceDataGridViewTextBoxColumn.Name = "BalanceDataGridViewTextBoxColumn"
        Me.BalanceDataGridViewTextBoxColumn.Width = 110
        '
        'ButtonRefreshInventory
        '
        Me.ButtonRefreshInventory.UseVisualStyleBackColor = True
        Me.ButtonRefreshInventory.Location = New System.Drawing.Point(872, 6)
        Me.ButtonRefreshInventory.Name = "ButtonRefreshInventory"
        Me.ButtonRefreshInventory.Size = New System.Drawing.Size(110, 23)
        Me.ButtonRefreshInventory.TabIndex = 177
        Me.ButtonRefreshInventory.Text = "&Refresh"
        '
        'ButtonPrintInventory
        '
        Me.ButtonPrintInventory.UseVisualStyleBackColor = True
        Me.ButtonPrintInventory.Location = New System.Drawing.Point(872, 36)
        Me.ButtonPrintInventory.Name = "ButtonPrintInventory"
        Me.ButtonPrintInventory.Size = New System.Drawing.Size(110, 23)
        Me.ButtonPrintInventory.TabIndex = 178
        Me.ButtonPrintInventory.Text = "&Print"
        '
        'UpdatePercentFull
        '
        Me.UpdatePercentFull.Controls.Add(Me.Label42)
        Me.UpdatePercentFull.Controls.Add(Me.ComboPfullAcct)
        Me.UpdatePercentFull.Controls.Add(Me.ButtonPFullLookup)
        Me.UpdatePercentFull.Controls.Add(Me.Label43)
        Me.UpdatePercentFull.Controls.Add(Me.ComboPfullTank)
        Me.UpdatePercentFull.Controls.Add(Me.Label44)
        Me.UpdatePercentFull.Controls.Add(Me.TextPfullPercent)
        Me.UpdatePercentFull.Controls.Add(Me.ButtonUpdatePercentFull)
        Me.UpdatePercentFull.Padding = New System.Windows.Forms.Padding(3)
        Me.UpdatePercentFull.UseVisualStyleBackColor = True
        Me.UpdatePercentFull.Location = New System.Drawing.Point(4, 22)
        Me.UpdatePercentFull.Name = "UpdatePercentFull"
        Me.UpdatePercentFull.Size = New System.Drawing.Size(996, 164)
        Me.UpdatePercentFull.TabIndex = 179
        Me.UpdatePercentFull.Text = "Update Percent Full"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 10)
        Me.Label42.Name = "Label42"
        Me.Label42.TabIndex = 180
        Me.Label42.Text = "Account"
        '
        'ComboPfullAcct
        '
        Me.ComboPfullAcct.FormattingEnabled = True
        Me.ComboPfullAcct.Location = New System.Drawing.Point(80, 7)
        Me.ComboPfullAcct.Name = "ComboPfullAcct"
        Me.ComboPfullAcct.Size = New System.Drawing.Size(300, 21)
        Me.ComboPfullAcct.TabIndex = 181
        '
        'ButtonPFullLookup
        '
        Me.ButtonPFullLookup.TabStop = False
        Me.ButtonPFullLookup.UseVisualStyleBackColor = True
        Me.ButtonPFullLookup.Location = New System.Drawing.Point(384, 6)
        Me.ButtonPFullLookup.Name = "ButtonPFullLookup"
        Me.ButtonPFullLookup.Size = New System.Drawing.Size(28, 23)
        Me.ButtonPFullLookup.TabIndex = 182
        Me.ButtonPFullLookup.Text = "..."
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 37)
        Me.Label43.Name = "Label43"
        Me.Label43.TabIndex = 183
        Me.Label43.Text = "Tank"
        '
        'ComboPfullTank
        '
        Me.ComboPfullTank.DataSource = Me.Tank_masterBindingSource
        Me.ComboPfullTank.DisplayMember = "tm_lookup"
        Me.ComboPfullTank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPfullTank.FormattingEnabled = True
        Me.ComboPfullTank.ValueMember = "tm_tank"
        Me.ComboPfullTank.Location = New System.Drawing.Point(80, 34)
        Me.ComboPfullTank.Name = "ComboPfullTank"
        Me.ComboPfullTank.Size = New System.Drawing.Size(300, 21)
        Me.ComboPfullTank.TabIndex = 184
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 64)
        Me.Label44.Name = "Label44"
        Me.Label44.TabIndex = 185
        Me.Label44.Text = "% Full"
        '
        'TextPfullPercent
        '
        Me.TextPfullPercent.Location = New System.Drawing.Point(80, 61)
        Me.TextPfullPercent.Name = "TextPfullPercent"
        Me.TextPfullPercent.Size = New System.Drawing.Size(50, 20)
        Me.TextPfullPercent.TabIndex = 186
        '
        'ButtonUpdatePercentFull
        '
        Me.ButtonUpdatePercentFull.UseVisualStyleBackColor = True
        Me.ButtonUpdatePercentFull.Location = New System.Drawing.Point(80, 90)
        Me.ButtonUpdatePercentFull.Name = "ButtonUpdatePercentFull"
        Me.ButtonUpdatePercentFull.Size = New System.Drawing.Size(100, 23)
        Me.ButtonUpdatePercentFull.TabIndex = 187
        Me.ButtonUpdatePercentFull.Text = "&Update"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 653)
        Me.Label35.Name = "Label35"
        Me.Label35.TabIndex = 188
        Me.Label35.Text = "Quantity"
        '
        'TextQuantity
        '
        Me.TextQuantity.ReadOnly = True
        Me.TextQuantity.TabStop = False
        Me.TextQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextQuantity.Location = New System.Drawing.Point(60, 650)
        Me.TextQuantity.Name = "TextQuantity"
        Me.TextQuantity.Size = New System.Drawing.Size(70, 20)
        Me.TextQuantity.TabIndex = 189
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(140, 653)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 190
        Me.Label20.Text = "Tax"
        '
        'TextTax
        '
        Me.TextTax.ReadOnly = True
        Me.TextTax.TabStop = False
        Me.TextTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextTax.Location = New System.Drawing.Point(168, 650)
        Me.TextTax.Name = "TextTax"
        Me.TextTax.Size = New System.Drawing.Size(80, 20)
        Me.TextTax.TabIndex = 191
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(256, 653)
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 192
        Me.Label27.Text = "Total"
        '
        'TextTotal
        '
        Me.TextTotal.ReadOnly = True
        Me.TextTotal.TabStop = False
        Me.TextTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextTotal.Location = New System.Drawing.Point(290, 650)
        Me.TextTotal.Name = "TextTotal"
        Me.TextTotal.Size = New System.Drawing.Size(90, 20)
        Me.TextTotal.TabIndex = 193
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(388, 653)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 194
        Me.Label19.Text = "Net"
        '
        'TextNet
        '
        Me.TextNet.ReadOnly = True
        Me.TextNet.TabStop = False
        Me.TextNet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextNet.Location = New System.Drawing.Point(414, 650)
        Me.TextNet.Name = "TextNet"
        Me.TextNet.Size = New System.Drawing.Size(90, 20)
        Me.TextNet.TabIndex = 195
        '
        'CheckCashDiscount
        '
        Me.CheckCashDiscount.AutoSize = True
        Me.CheckCashDiscount.UseVisualStyleBackColor = True
        Me.CheckCashDiscount.Location = New System.Drawing.Point(512, 652)
        Me.CheckCashDiscount.Name = "CheckCashDiscount"
        Me.CheckCashDiscount.TabIndex = 196
        Me.CheckCashDiscount.Text = "Cash Discount"
        '
        'LabelInvoice
        '
        Me.LabelInvoice.AutoSize = True
        Me.LabelInvoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelInvoice.Location = New System.Drawing.Point(620, 653)
        Me.LabelInvoice.Name = "LabelInvoice"
        Me.LabelInvoice.TabIndex = 197
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Enabled = False
        Me.ButtonDelete.UseVisualStyleBackColor = True
        Me.ButtonDelete.Location = New System.Drawing.Point(740, 648)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(80, 23)
        Me.ButtonDelete.TabIndex = 198
        Me.ButtonDelete.Text = "&Delete"
        '
        'ButtonReset
        '
        Me.ButtonReset.UseVisualStyleBackColor = True
        Me.ButtonReset.Location = New System.Drawing.Point(826, 648)
        Me.ButtonReset.Name = "ButtonReset"
        Me.ButtonReset.Size = New System.Drawing.Size(80, 23)
        Me.ButtonReset.TabIndex = 199
        Me.ButtonReset.Text = "&Reset"
        '
        'ButtonComplete
        '
        Me.ButtonComplete.Enabled = False
        Me.ButtonComplete.UseVisualStyleBackColor = True
        Me.ButtonComplete.Location = New System.Drawing.Point(912, 648)
        Me.ButtonComplete.Name = "ButtonComplete"
        Me.ButtonComplete.Size = New System.Drawing.Size(98, 23)
        Me.ButtonComplete.TabIndex = 200
        Me.ButtonComplete.Text = "&Complete"
        '
        'xRemoteInvoicing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 684)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TabComponents)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ComboItem)
        Me.Controls.Add(Me.ButtonLookupItem)
        Me.Controls.Add(Me.ButtonClearItem)
        Me.Controls.Add(Me.CheckNoteLine)
        Me.Controls.Add(Me.CheckDeposit)
        Me.Controls.Add(Me.CheckDeliveryDocument)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextQTY)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ComboUPR)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextAMT)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.ComboDiscounts)
        Me.Controls.Add(Me.CheckNoDiscounts)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.ComboTank)
        Me.Controls.Add(Me.CheckOverrideTank)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TextDriver)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TextPercentFull)
        Me.Controls.Add(Me.LabelTaxCode)
        Me.Controls.Add(Me.ComboTaxCode)
        Me.Controls.Add(Me.CheckNoTax)
        Me.Controls.Add(Me.ButtonTankCheck)
        Me.Controls.Add(Me.ButtonTankEdit)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.TextLastDelivery)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.TextLastGallons)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.TextDeliveryType)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.TextPeakDays)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.TextNonPeakDays)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.TextTankPercentFull)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.TextTankMemo)
        Me.Controls.Add(Me.DiscountList)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.TextQuantity)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TextTax)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TextTotal)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TextNet)
        Me.Controls.Add(Me.CheckCashDiscount)
        Me.Controls.Add(Me.LabelInvoice)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonReset)
        Me.Controls.Add(Me.ButtonComplete)
        Me.KeyPreview = True
        Me.Name = "xRemoteInvoicing"
        Me.Text = "Delivery & Invoicing"
        CType(Me.Display_AccountsBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display_AccountsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.taxontax_data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.invBalances, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Inventory_balanceBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Inventory_itemBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewInventory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.used_contracts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Account_masterBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DT1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Data2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Invoice_detailBindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DiscountList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Discount_linesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Discount_codesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.split_detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Splits_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewSplit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PaytypesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrantypesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrancodesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Contract_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Term_codesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.invoice_detail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Invoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tax_codesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Item_balanceBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tank_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Item_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Account_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabComponents.ResumeLayout(False)
        Me.TabGPS.ResumeLayout(False)
        Me.TabGPS.PerformLayout()
        Me.TabLC.ResumeLayout(False)
        Me.TabLC.PerformLayout()
        Me.TabMidcom.ResumeLayout(False)
        Me.TabMidcom.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabEMH.ResumeLayout(False)
        Me.TabEMH.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.Contracts.ResumeLayout(False)
        Me.Contracts.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.InvoiceDetail.ResumeLayout(False)
        Me.InvoiceDetail.PerformLayout()
        Me.Inventory.ResumeLayout(False)
        Me.Inventory.PerformLayout()
        Me.PanelCustInfo.ResumeLayout(False)
        Me.PanelCustInfo.PerformLayout()
        Me.UpdatePercentFull.ResumeLayout(False)
        Me.UpdatePercentFull.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonComplete As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents DataGridViewInvoice As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents Data As BelmeNia.data
    Friend WithEvents Account_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Account_masterTableAdapter As BelmeNia.dataTableAdapters.account_masterTableAdapter
    Friend WithEvents ButtonClearItem As System.Windows.Forms.Button
    Friend WithEvents CheckNoDiscounts As System.Windows.Forms.CheckBox
    Friend WithEvents ComboItem As System.Windows.Forms.ComboBox
    Friend WithEvents Item_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Item_masterTableAdapter As BelmeNia.dataTableAdapters.item_masterTableAdapter
    Friend WithEvents TextTotal As System.Windows.Forms.TextBox
    Friend WithEvents TextTax As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextAMT As System.Windows.Forms.TextBox
    Friend WithEvents TextQTY As System.Windows.Forms.TextBox
    Friend WithEvents ComboTank As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextPercentFull As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextDriver As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Tank_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Tank_masterTableAdapter As BelmeNia.dataTableAdapters.tank_masterTableAdapter
    Friend WithEvents GPSTimer As System.Windows.Forms.Timer
    Friend WithEvents Item_balanceBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Item_balanceTableAdapter As BelmeNia.dataTableAdapters.item_balanceTableAdapter
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ButtonReset As System.Windows.Forms.Button
    Friend WithEvents ComboTaxCode As System.Windows.Forms.ComboBox
    Friend WithEvents Tax_codesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Tax_codesTableAdapter As BelmeNia.dataTableAdapters.tax_codesTableAdapter
    Friend WithEvents CheckNoTax As System.Windows.Forms.CheckBox
    Friend WithEvents Invoice As System.Data.DataSet
    Friend WithEvents invoice_detail As System.Data.DataTable
    Friend WithEvents Term_codesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Term_codesTableAdapter As BelmeNia.dataTableAdapters.term_codesTableAdapter
    Friend WithEvents Contract_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Contract_masterTableAdapter As BelmeNia.dataTableAdapters.contract_masterTableAdapter
    Friend WithEvents CheckNoteLine As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonLookupItem As System.Windows.Forms.Button
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents DataColumn6 As System.Data.DataColumn
    Friend WithEvents DataColumn7 As System.Data.DataColumn
    Friend WithEvents DataColumn8 As System.Data.DataColumn
    Friend WithEvents DataColumn9 As System.Data.DataColumn
    Friend WithEvents DataColumn10 As System.Data.DataColumn
    Friend WithEvents DataColumn11 As System.Data.DataColumn
    Friend WithEvents DataColumn12 As System.Data.DataColumn
    Friend WithEvents DataColumn13 As System.Data.DataColumn
    Friend WithEvents DataColumn14 As System.Data.DataColumn
    Friend WithEvents DataColumn15 As System.Data.DataColumn
    Friend WithEvents DataColumn16 As System.Data.DataColumn
    Friend WithEvents DataColumn17 As System.Data.DataColumn
    Friend WithEvents DataColumn18 As System.Data.DataColumn
End Class
