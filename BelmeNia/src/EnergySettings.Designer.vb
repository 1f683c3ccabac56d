Partial Class EnergySettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextTermCode = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextConsumptiveTerm = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextGasCheckTerms = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextFirstDay = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextInvoice = New System.Windows.Forms.TextBox()
        Me.TextMinInvoice = New System.Windows.Forms.TextBox()
        Me.TextMaxInvoice = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextDelivery = New System.Windows.Forms.TextBox()
        Me.TextMinDelivery = New System.Windows.Forms.TextBox()
        Me.TextMaxDelivery = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextDefaultPriceLevel = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextEmergencyPhone = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextROAMessage = New System.Windows.Forms.TextBox()
        Me.CheckFarmPlanAutoSelect = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TextFarmPlanPayType = New System.Windows.Forms.TextBox()
        Me.CheckCODOverride = New System.Windows.Forms.CheckBox()
        Me.CheckTruckInInvoiceDetail = New System.Windows.Forms.CheckBox()
        Me.CheckShowTaxRates = New System.Windows.Forms.CheckBox()
        Me.CheckShowExciseTaxes = New System.Windows.Forms.CheckBox()
        Me.CheckReplaceTaxGL = New System.Windows.Forms.CheckBox()
        Me.labelSpecialUseTax = New System.Windows.Forms.Label()
        Me.TextSpecialUseTax = New System.Windows.Forms.TextBox()
        Me.ButtonLookupItem = New System.Windows.Forms.Button()
        Me.CheckCustomerExempt = New System.Windows.Forms.CheckBox()
        Me.CheckTaxOnTax = New System.Windows.Forms.CheckBox()
        Me.CheckSplitTaxOnTax = New System.Windows.Forms.CheckBox()
        Me.CheckSyncTaxCodes = New System.Windows.Forms.CheckBox()
        Me.CheckLockTaxes = New System.Windows.Forms.CheckBox()
        Me.ChekcOpenPriced = New System.Windows.Forms.CheckBox()
        Me.CheckPrompZeroUPR = New System.Windows.Forms.CheckBox()
        Me.CheckSplitsMessage = New System.Windows.Forms.CheckBox()
        Me.GroupDefaults = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextDriver = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TextTruck = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextDefaultItem = New System.Windows.Forms.TextBox()
        Me.ButtonLookupItem2 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextFuelTypes = New System.Windows.Forms.TextBox()
        Me.CheckOptionalPercent = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextDefaultPercFull = New System.Windows.Forms.TextBox()
        Me.CheckOverrideTank = New System.Windows.Forms.CheckBox()
        Me.CheckAllowTankEdit = New System.Windows.Forms.CheckBox()
        Me.CheckAllowTankCheck = New System.Windows.Forms.CheckBox()
        Me.CheckAllowVoid = New System.Windows.Forms.CheckBox()
        Me.CheckItemFromTank = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTankforBudget = New System.Windows.Forms.CheckBox()
        Me.CheckTransferItems = New System.Windows.Forms.CheckBox()
        Me.CheckLoadEnergy = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLoadInsp = New System.Windows.Forms.CheckBox()
        Me.CheckBoxCustomVI = New System.Windows.Forms.CheckBox()
        Me.CheckAllowVIRChanges = New System.Windows.Forms.CheckBox()
        Me.CheckBillToOnFly = New System.Windows.Forms.CheckBox()
        Me.ButtonFavorite = New System.Windows.Forms.Button()
        Me.GroupPrinterSettings = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TextEnergyCopies = New System.Windows.Forms.TextBox()
        Me.RadioEnergyPrintPrompt = New System.Windows.Forms.RadioButton()
        Me.RadioEnergyPrintDefault = New System.Windows.Forms.RadioButton()
        Me.CheckExtraDOT = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPrintPOLine = New System.Windows.Forms.CheckBox()
        Me.ButtonEODReporting = New System.Windows.Forms.Button()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.CheckEODPercent = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextCapacity = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CheckDiscounts = New System.Windows.Forms.CheckBox()
        Me.CheckBookingDiscounts = New System.Windows.Forms.CheckBox()
        Me.CheckPrepayDiscounts = New System.Windows.Forms.CheckBox()
        Me.CheckAllowTaxDiscounts = New System.Windows.Forms.CheckBox()
        Me.CheckCapContracts = New System.Windows.Forms.CheckBox()
        Me.CheckEnforceContractExp = New System.Windows.Forms.CheckBox()
        Me.CheckEnforceContractItem = New System.Windows.Forms.CheckBox()
        Me.CheckNoItemReplace = New System.Windows.Forms.CheckBox()
        Me.CheckPriceLevelAsDiscount = New System.Windows.Forms.CheckBox()
        Me.CheckAllowPriceLevelChanges = New System.Windows.Forms.CheckBox()
        Me.CheckBoxContractOnInv = New System.Windows.Forms.CheckBox()
        Me.CheckUseContractPrice = New System.Windows.Forms.CheckBox()
        Me.CheckitemDescOnContracts = New System.Windows.Forms.CheckBox()
        Me.CheckMoneyDownNoTerm = New System.Windows.Forms.CheckBox()
        Me.CheckMember = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSurchargeTax = New System.Windows.Forms.CheckBox()
        Me.CheckPORequirements = New System.Windows.Forms.CheckBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.DataGridDiscounts = New System.Windows.Forms.DataGridView()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextDiscItem = New System.Windows.Forms.TextBox()
        Me.ButtonDisc = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextDiscRate = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.TextDiscPercent = New System.Windows.Forms.TextBox()
        Me.CheckXoverDiscounts = New System.Windows.Forms.CheckBox()
        Me.CheckDiscountsInvokeTaxCode = New System.Windows.Forms.CheckBox()
        Me.ButtonDiscountAdd = New System.Windows.Forms.Button()
        Me.ButtonDiscountDelete = New System.Windows.Forms.Button()
        Me.ButtonExport = New System.Windows.Forms.Button()
        Me.ButtonImport = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextDepositItem = New System.Windows.Forms.TextBox()
        Me.ButtonLookupItem1 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextDepositRate = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextDepositTerm = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextCashDisc = New System.Windows.Forms.TextBox()
        Me.ButtonCash = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TextCashRate = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextSurchargeItem = New System.Windows.Forms.TextBox()
        Me.ButtonSurcharge = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextSurchargeAmt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboSurchargeTax = New System.Windows.Forms.ComboBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TextDeliveryFeeItem = New System.Windows.Forms.TextBox()
        Me.ButtonDeliveryFee = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextDeliveryFeeAmount = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TextDeliveryFeeThreshold = New System.Windows.Forms.TextBox()
        Me.CheckDeliveryFeePrompt = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBoxInterfaces = New System.Windows.Forms.GroupBox()
        Me.CheckNIPC = New System.Windows.Forms.CheckBox()
        Me.TextUpdateFrequency = New System.Windows.Forms.TextBox()
        Me.CheckDriverDownloadCalls = New System.Windows.Forms.CheckBox()
        Me.CheckDispatchManager = New System.Windows.Forms.CheckBox()
        Me.CheckEnergyBatch = New System.Windows.Forms.CheckBox()
        Me.CheckAutoUpdateFuelCalls = New System.Windows.Forms.CheckBox()
        Me.CheckEmailDriverSetting = New System.Windows.Forms.CheckBox()
        Me.CheckDispatchDays = New System.Windows.Forms.CheckBox()
        Me.TextDispatchDays = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextFilterGroups = New System.Windows.Forms.TextBox()
        Me.CheckFilterMap = New System.Windows.Forms.CheckBox()
        Me.CheckVertrax = New System.Windows.Forms.CheckBox()
        Me.CheckVertraxInvoices = New System.Windows.Forms.CheckBox()
        Me.ButtonVertraxInvoicing = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextCom1 = New System.Windows.Forms.TextBox()
        Me.TextCom2 = New System.Windows.Forms.TextBox()
        Me.TextCom3 = New System.Windows.Forms.TextBox()
        Me.TextCom4 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextCom5 = New System.Windows.Forms.TextBox()
        Me.TextCom6 = New System.Windows.Forms.TextBox()
        Me.TextCom7 = New System.Windows.Forms.TextBox()
        Me.TextCom8 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextSMTPServer = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextSMTPPort = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextSMTPUsername = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextSMTPPassword = New System.Windows.Forms.TextBox()
        Me.CheckSMTPUseSSL = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextEmailFromAddress = New System.Windows.Forms.TextBox()
        Me.CheckEmailEOD = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextEODSubject = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextEODEmailTo = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.TextInspectionReportsEmail = New System.Windows.Forms.TextBox()
        Me.CheckEmailCustomerOnUpload = New System.Windows.Forms.CheckBox()
        Me.ButtonTestEmail = New System.Windows.Forms.Button()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.CheckGPS = New System.Windows.Forms.CheckBox()
        Me.ButtonGPS = New System.Windows.Forms.Button()
        Me.CheckLC = New System.Windows.Forms.CheckBox()
        Me.ButtonLC = New System.Windows.Forms.Button()
        Me.CheckMidcom = New System.Windows.Forms.CheckBox()
        Me.ButtonMidcom = New System.Windows.Forms.Button()
        Me.CheckEMH = New System.Windows.Forms.CheckBox()
        Me.ButtonEMH = New System.Windows.Forms.Button()
        Me.CheckEpson = New System.Windows.Forms.CheckBox()
        Me.ButtonEpson = New System.Windows.Forms.Button()
        Me.CheckNeptune = New System.Windows.Forms.CheckBox()
        Me.ButtonNeptune = New System.Windows.Forms.Button()
        Me.CheckIthaca = New System.Windows.Forms.CheckBox()
        Me.ButtonSelectPrinter = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CheckEnableNucomm = New System.Windows.Forms.CheckBox()
        Me.TextNucommFolder = New System.Windows.Forms.TextBox()
        Me.ButtonBrowseNucomm = New System.Windows.Forms.Button()
        Me.CheckHideDelivered = New System.Windows.Forms.CheckBox()
        Me.CheckHideTankOverride = New System.Windows.Forms.CheckBox()
        Me.CheckSkipTransfer = New System.Windows.Forms.CheckBox()
        Me.CheckSplitTankDesc = New System.Windows.Forms.CheckBox()
        Me.CheckOpenTankDeliveryDoc = New System.Windows.Forms.CheckBox()
        Me.CheckOverLimit = New System.Windows.Forms.CheckBox()
        Me.CheckOver90 = New System.Windows.Forms.CheckBox()
        Me.CheckSniffTest = New System.Windows.Forms.CheckBox()
        Me.CheckBeginingPercent = New System.Windows.Forms.CheckBox()
        Me.CheckFastDI = New System.Windows.Forms.CheckBox()
        Me.CheckPassGallons = New System.Windows.Forms.CheckBox()
        Me.CheckSplits = New System.Windows.Forms.CheckBox()
        Me.CheckDeliveryMap = New System.Windows.Forms.CheckBox()
        Me.CheckHideAccountInfo = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ErrPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Data = New BelmeNia.data()
        Me.Discount_linesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Discount_linesTableAdapter = New BelmeNia.dataTableAdapters.discount_linesTableAdapter()
        Me.dl_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dl_desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dl_rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dl_percent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupDefaults.SuspendLayout()
        Me.GroupPrinterSettings.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBoxInterfaces.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.DataGridDiscounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Discount_linesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1008, 568)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupDefaults)
        Me.TabPage1.Controls.Add(Me.GroupPrinterSettings)
        Me.TabPage1.Controls.Add(Me.GroupBox14)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.TextTermCode)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.TextConsumptiveTerm)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.TextGasCheckTerms)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.TextFirstDay)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.TextInvoice)
        Me.GroupBox3.Controls.Add(Me.TextMinInvoice)
        Me.GroupBox3.Controls.Add(Me.TextMaxInvoice)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.TextDelivery)
        Me.GroupBox3.Controls.Add(Me.TextMinDelivery)
        Me.GroupBox3.Controls.Add(Me.TextMaxDelivery)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.TextDefaultPriceLevel)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.TextEmergencyPhone)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.TextROAMessage)
        Me.GroupBox3.Controls.Add(Me.CheckFarmPlanAutoSelect)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.TextFarmPlanPayType)
        Me.GroupBox3.Controls.Add(Me.CheckCODOverride)
        Me.GroupBox3.Controls.Add(Me.CheckTruckInInvoiceDetail)
        Me.GroupBox3.Controls.Add(Me.CheckShowTaxRates)
        Me.GroupBox3.Controls.Add(Me.CheckShowExciseTaxes)
        Me.GroupBox3.Controls.Add(Me.CheckReplaceTaxGL)
        Me.GroupBox3.Controls.Add(Me.labelSpecialUseTax)
        Me.GroupBox3.Controls.Add(Me.TextSpecialUseTax)
        Me.GroupBox3.Controls.Add(Me.ButtonLookupItem)
        Me.GroupBox3.Controls.Add(Me.CheckCustomerExempt)
        Me.GroupBox3.Controls.Add(Me.CheckTaxOnTax)
        Me.GroupBox3.Controls.Add(Me.CheckSplitTaxOnTax)
        Me.GroupBox3.Controls.Add(Me.CheckSyncTaxCodes)
        Me.GroupBox3.Controls.Add(Me.CheckLockTaxes)
        Me.GroupBox3.Controls.Add(Me.ChekcOpenPriced)
        Me.GroupBox3.Controls.Add(Me.CheckPrompZeroUPR)
        Me.GroupBox3.Controls.Add(Me.CheckSplitsMessage)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(488, 394)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Invoicing"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(8, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Term code:"
        '
        'TextTermCode
        '
        Me.TextTermCode.Location = New System.Drawing.Point(120, 20)
        Me.TextTermCode.Name = "TextTermCode"
        Me.TextTermCode.Size = New System.Drawing.Size(80, 20)
        Me.TextTermCode.TabIndex = 1
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(8, 49)
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Consumptive term:"
        '
        'TextConsumptiveTerm
        '
        Me.TextConsumptiveTerm.Location = New System.Drawing.Point(120, 46)
        Me.TextConsumptiveTerm.Name = "TextConsumptiveTerm"
        Me.TextConsumptiveTerm.Size = New System.Drawing.Size(80, 20)
        Me.TextConsumptiveTerm.TabIndex = 3
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(8, 75)
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Gas check terms:"
        '
        'TextGasCheckTerms
        '
        Me.TextGasCheckTerms.Location = New System.Drawing.Point(120, 72)
        Me.TextGasCheckTerms.Name = "TextGasCheckTerms"
        Me.TextGasCheckTerms.Size = New System.Drawing.Size(80, 20)
        Me.TextGasCheckTerms.TabIndex = 5
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 101)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Statement first day:"
        '
        'TextFirstDay
        '
        Me.TextFirstDay.Location = New System.Drawing.Point(120, 98)
        Me.TextFirstDay.Name = "TextFirstDay"
        Me.TextFirstDay.Size = New System.Drawing.Size(80, 20)
        Me.TextFirstDay.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(70, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Next"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(130, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Minimum"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(190, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Maximum"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 147)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "Invoice:"
        '
        'TextInvoice
        '
        Me.TextInvoice.Location = New System.Drawing.Point(70, 144)
        Me.TextInvoice.Name = "TextInvoice"
        Me.TextInvoice.Size = New System.Drawing.Size(55, 20)
        Me.TextInvoice.TabIndex = 12
        '
        'TextMinInvoice
        '
        Me.TextMinInvoice.Location = New System.Drawing.Point(130, 144)
        Me.TextMinInvoice.Name = "TextMinInvoice"
        Me.TextMinInvoice.Size = New System.Drawing.Size(55, 20)
        Me.TextMinInvoice.TabIndex = 13
        '
        'TextMaxInvoice
        '
        Me.TextMaxInvoice.Location = New System.Drawing.Point(190, 144)
        Me.TextMaxInvoice.Name = "TextMaxInvoice"
        Me.TextMaxInvoice.Size = New System.Drawing.Size(55, 20)
        Me.TextMaxInvoice.TabIndex = 14
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 173)
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 15
        Me.Label29.Text = "Delivery:"
        '
        'TextDelivery
        '
        Me.TextDelivery.Location = New System.Drawing.Point(70, 170)
        Me.TextDelivery.Name = "TextDelivery"
        Me.TextDelivery.Size = New System.Drawing.Size(55, 20)
        Me.TextDelivery.TabIndex = 16
        '
        'TextMinDelivery
        '
        Me.TextMinDelivery.Location = New System.Drawing.Point(130, 170)
        Me.TextMinDelivery.Name = "TextMinDelivery"
        Me.TextMinDelivery.Size = New System.Drawing.Size(55, 20)
        Me.TextMinDelivery.TabIndex = 17
        '
        'TextMaxDelivery
        '
        Me.TextMaxDelivery.Location = New System.Drawing.Point(190, 170)
        Me.TextMaxDelivery.Name = "TextMaxDelivery"
        Me.TextMaxDelivery.Size = New System.Drawing.Size(55, 20)
        Me.TextMaxDelivery.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 199)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Default price level:"
        '
        'TextDefaultPriceLevel
        '
        Me.TextDefaultPriceLevel.Location = New System.Drawing.Point(120, 196)
        Me.TextDefaultPriceLevel.Name = "TextDefaultPriceLevel"
        Me.TextDefaultPriceLevel.Size = New System.Drawing.Size(80, 20)
        Me.TextDefaultPriceLevel.TabIndex = 20
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 225)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Emergency phone:"
        '
        'TextEmergencyPhone
        '
        Me.TextEmergencyPhone.Location = New System.Drawing.Point(120, 222)
        Me.TextEmergencyPhone.Name = "TextEmergencyPhone"
        Me.TextEmergencyPhone.Size = New System.Drawing.Size(80, 20)
        Me.TextEmergencyPhone.TabIndex = 22
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(8, 250)
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 23
        Me.Label33.Text = "ROA message:"
        '
        'TextROAMessage
        '
        Me.TextROAMessage.Location = New System.Drawing.Point(8, 266)
        Me.TextROAMessage.Name = "TextROAMessage"
        Me.TextROAMessage.Size = New System.Drawing.Size(224, 20)
        Me.TextROAMessage.TabIndex = 24
        '
        'CheckFarmPlanAutoSelect
        '
        Me.CheckFarmPlanAutoSelect.AutoSize = True
        Me.CheckFarmPlanAutoSelect.Location = New System.Drawing.Point(8, 294)
        Me.CheckFarmPlanAutoSelect.Name = "CheckFarmPlanAutoSelect"
        Me.CheckFarmPlanAutoSelect.TabIndex = 25
        Me.CheckFarmPlanAutoSelect.Text = "Auto select farm plan"
        Me.CheckFarmPlanAutoSelect.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(8, 317)
        Me.Label37.Name = "Label37"
        Me.Label37.TabIndex = 26
        Me.Label37.Text = "Farm plan pay type:"
        '
        'TextFarmPlanPayType
        '
        Me.TextFarmPlanPayType.Enabled = False
        Me.TextFarmPlanPayType.Location = New System.Drawing.Point(120, 314)
        Me.TextFarmPlanPayType.Name = "TextFarmPlanPayType"
        Me.TextFarmPlanPayType.Size = New System.Drawing.Size(80, 20)
        Me.TextFarmPlanPayType.TabIndex = 27
        '
        'CheckCODOverride
        '
        Me.CheckCODOverride.AutoSize = True
        Me.CheckCODOverride.Location = New System.Drawing.Point(8, 342)
        Me.CheckCODOverride.Name = "CheckCODOverride"
        Me.CheckCODOverride.TabIndex = 28
        Me.CheckCODOverride.Text = "Allow COD override"
        Me.CheckCODOverride.UseVisualStyleBackColor = True
        '
        'CheckTruckInInvoiceDetail
        '
        Me.CheckTruckInInvoiceDetail.AutoSize = True
        Me.CheckTruckInInvoiceDetail.Location = New System.Drawing.Point(8, 364)
        Me.CheckTruckInInvoiceDetail.Name = "CheckTruckInInvoiceDetail"
        Me.CheckTruckInInvoiceDetail.TabIndex = 29
        Me.CheckTruckInInvoiceDetail.Text = "Show truck in invoice detail"
        Me.CheckTruckInInvoiceDetail.UseVisualStyleBackColor = True
        '
        'CheckShowTaxRates
        '
        Me.CheckShowTaxRates.AutoSize = True
        Me.CheckShowTaxRates.Location = New System.Drawing.Point(256, 22)
        Me.CheckShowTaxRates.Name = "CheckShowTaxRates"
        Me.CheckShowTaxRates.TabIndex = 30
        Me.CheckShowTaxRates.Text = "Show tax rates"
        Me.CheckShowTaxRates.UseVisualStyleBackColor = True
        '
        'CheckShowExciseTaxes
        '
        Me.CheckShowExciseTaxes.AutoSize = True
        Me.CheckShowExciseTaxes.Location = New System.Drawing.Point(256, 44)
        Me.CheckShowExciseTaxes.Name = "CheckShowExciseTaxes"
        Me.CheckShowExciseTaxes.TabIndex = 31
        Me.CheckShowExciseTaxes.Text = "Show excise taxes separately"
        Me.CheckShowExciseTaxes.UseVisualStyleBackColor = True
        '
        'CheckReplaceTaxGL
        '
        Me.CheckReplaceTaxGL.AutoSize = True
        Me.CheckReplaceTaxGL.Enabled = False
        Me.CheckReplaceTaxGL.Location = New System.Drawing.Point(256, 66)
        Me.CheckReplaceTaxGL.Name = "CheckReplaceTaxGL"
        Me.CheckReplaceTaxGL.TabIndex = 32
        Me.CheckReplaceTaxGL.Text = "Replace tax GL with special use tax"
        Me.CheckReplaceTaxGL.UseVisualStyleBackColor = True
        '
        'labelSpecialUseTax
        '
        Me.labelSpecialUseTax.AutoSize = True
        Me.labelSpecialUseTax.Location = New System.Drawing.Point(256, 89)
        Me.labelSpecialUseTax.Name = "labelSpecialUseTax"
        Me.labelSpecialUseTax.TabIndex = 33
        Me.labelSpecialUseTax.Text = "Special use tax item:"
        Me.labelSpecialUseTax.Visible = False
        '
        'TextSpecialUseTax
        '
        Me.TextSpecialUseTax.Location = New System.Drawing.Point(368, 86)
        Me.TextSpecialUseTax.Name = "TextSpecialUseTax"
        Me.TextSpecialUseTax.Size = New System.Drawing.Size(80, 20)
        Me.TextSpecialUseTax.TabIndex = 34
        Me.TextSpecialUseTax.Visible = False
        '
        'ButtonLookupItem
        '
        Me.ButtonLookupItem.Location = New System.Drawing.Point(452, 85)
        Me.ButtonLookupItem.Name = "ButtonLookupItem"
        Me.ButtonLookupItem.Size = New System.Drawing.Size(24, 22)
        Me.ButtonLookupItem.TabIndex = 35
        Me.ButtonLookupItem.Text = "..."
        Me.ButtonLookupItem.Visible = False
        Me.ButtonLookupItem.UseVisualStyleBackColor = True
        '
        'CheckCustomerExempt
        '
        Me.CheckCustomerExempt.AutoSize = True
        Me.CheckCustomerExempt.Location = New System.Drawing.Point(256, 114)
        Me.CheckCustomerExempt.Name = "CheckCustomerExempt"
        Me.CheckCustomerExempt.TabIndex = 36
        Me.CheckCustomerExempt.Text = "Allow customers tax exempt"
        Me.CheckCustomerExempt.UseVisualStyleBackColor = True
        '
        'CheckTaxOnTax
        '
        Me.CheckTaxOnTax.AutoSize = True
        Me.CheckTaxOnTax.Location = New System.Drawing.Point(256, 136)
        Me.CheckTaxOnTax.Name = "CheckTaxOnTax"
        Me.CheckTaxOnTax.TabIndex = 37
        Me.CheckTaxOnTax.Text = "Calculate tax on tax"
        Me.CheckTaxOnTax.UseVisualStyleBackColor = True
        '
        'CheckSplitTaxOnTax
        '
        Me.CheckSplitTaxOnTax.AutoSize = True
        Me.CheckSplitTaxOnTax.Enabled = False
        Me.CheckSplitTaxOnTax.Location = New System.Drawing.Point(256, 158)
        Me.CheckSplitTaxOnTax.Name = "CheckSplitTaxOnTax"
        Me.CheckSplitTaxOnTax.TabIndex = 38
        Me.CheckSplitTaxOnTax.Text = "Split tax on tax"
        Me.CheckSplitTaxOnTax.UseVisualStyleBackColor = True
        '
        'CheckSyncTaxCodes
        '
        Me.CheckSyncTaxCodes.AutoSize = True
        Me.CheckSyncTaxCodes.Location = New System.Drawing.Point(256, 180)
        Me.CheckSyncTaxCodes.Name = "CheckSyncTaxCodes"
        Me.CheckSyncTaxCodes.TabIndex = 39
        Me.CheckSyncTaxCodes.Text = "Synchronize tax codes"
        Me.CheckSyncTaxCodes.UseVisualStyleBackColor = True
        '
        'CheckLockTaxes
        '
        Me.CheckLockTaxes.AutoSize = True
        Me.CheckLockTaxes.Location = New System.Drawing.Point(256, 202)
        Me.CheckLockTaxes.Name = "CheckLockTaxes"
        Me.CheckLockTaxes.TabIndex = 40
        Me.CheckLockTaxes.Text = "Lock taxes"
        Me.CheckLockTaxes.UseVisualStyleBackColor = True
        '
        'ChekcOpenPriced
        '
        Me.ChekcOpenPriced.AutoSize = True
        Me.ChekcOpenPriced.Location = New System.Drawing.Point(256, 224)
        Me.ChekcOpenPriced.Name = "ChekcOpenPriced"
        Me.ChekcOpenPriced.TabIndex = 41
        Me.ChekcOpenPriced.Text = "Tax open priced items"
        Me.ChekcOpenPriced.UseVisualStyleBackColor = True
        '
        'CheckPrompZeroUPR
        '
        Me.CheckPrompZeroUPR.AutoSize = True
        Me.CheckPrompZeroUPR.Location = New System.Drawing.Point(256, 246)
        Me.CheckPrompZeroUPR.Name = "CheckPrompZeroUPR"
        Me.CheckPrompZeroUPR.TabIndex = 42
        Me.CheckPrompZeroUPR.Text = "Prompt for a zero unit price"
        Me.CheckPrompZeroUPR.UseVisualStyleBackColor = True
        '
        'CheckSplitsMessage
        '
        Me.CheckSplitsMessage.AutoSize = True
        Me.CheckSplitsMessage.Location = New System.Drawing.Point(256, 268)
        Me.CheckSplitsMessage.Name = "CheckSplitsMessage"
        Me.CheckSplitsMessage.TabIndex = 43
        Me.CheckSplitsMessage.Text = "Show splits message"
        Me.CheckSplitsMessage.UseVisualStyleBackColor = True
        '
        'GroupDefaults
        '
        Me.GroupDefaults.Controls.Add(Me.Label11)
        Me.GroupDefaults.Controls.Add(Me.TextDriver)
        Me.GroupDefaults.Controls.Add(Me.Label35)
        Me.GroupDefaults.Controls.Add(Me.TextTruck)
        Me.GroupDefaults.Controls.Add(Me.Label12)
        Me.GroupDefaults.Controls.Add(Me.TextDefaultItem)
        Me.GroupDefaults.Controls.Add(Me.ButtonLookupItem2)
        Me.GroupDefaults.Controls.Add(Me.Label2)
        Me.GroupDefaults.Controls.Add(Me.TextFuelTypes)
        Me.GroupDefaults.Controls.Add(Me.CheckOptionalPercent)
        Me.GroupDefaults.Controls.Add(Me.Label24)
        Me.GroupDefaults.Controls.Add(Me.TextDefaultPercFull)
        Me.GroupDefaults.Controls.Add(Me.CheckOverrideTank)
        Me.GroupDefaults.Controls.Add(Me.CheckAllowTankEdit)
        Me.GroupDefaults.Controls.Add(Me.CheckAllowTankCheck)
        Me.GroupDefaults.Controls.Add(Me.CheckAllowVoid)
        Me.GroupDefaults.Controls.Add(Me.CheckItemFromTank)
        Me.GroupDefaults.Controls.Add(Me.CheckBoxTankforBudget)
        Me.GroupDefaults.Controls.Add(Me.CheckTransferItems)
        Me.GroupDefaults.Controls.Add(Me.CheckLoadEnergy)
        Me.GroupDefaults.Controls.Add(Me.CheckBoxLoadInsp)
        Me.GroupDefaults.Controls.Add(Me.CheckBoxCustomVI)
        Me.GroupDefaults.Controls.Add(Me.CheckAllowVIRChanges)
        Me.GroupDefaults.Controls.Add(Me.CheckBillToOnFly)
        Me.GroupDefaults.Controls.Add(Me.ButtonFavorite)
        Me.GroupDefaults.Location = New System.Drawing.Point(502, 6)
        Me.GroupDefaults.Name = "GroupDefaults"
        Me.GroupDefaults.Size = New System.Drawing.Size(240, 476)
        Me.GroupDefaults.TabIndex = 1
        Me.GroupDefaults.TabStop = False
        Me.GroupDefaults.Text = "Defaults"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Driver:"
        '
        'TextDriver
        '
        Me.TextDriver.Location = New System.Drawing.Point(120, 20)
        Me.TextDriver.Name = "TextDriver"
        Me.TextDriver.Size = New System.Drawing.Size(80, 20)
        Me.TextDriver.TabIndex = 1
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(8, 49)
        Me.Label35.Name = "Label35"
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "Truck:"
        '
        'TextTruck
        '
        Me.TextTruck.Location = New System.Drawing.Point(120, 46)
        Me.TextTruck.Name = "TextTruck"
        Me.TextTruck.Size = New System.Drawing.Size(80, 20)
        Me.TextTruck.TabIndex = 3
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 75)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Default item:"
        '
        'TextDefaultItem
        '
        Me.TextDefaultItem.Location = New System.Drawing.Point(120, 72)
        Me.TextDefaultItem.Name = "TextDefaultItem"
        Me.TextDefaultItem.Size = New System.Drawing.Size(80, 20)
        Me.TextDefaultItem.TabIndex = 5
        '
        'ButtonLookupItem2
        '
        Me.ButtonLookupItem2.Location = New System.Drawing.Point(204, 71)
        Me.ButtonLookupItem2.Name = "ButtonLookupItem2"
        Me.ButtonLookupItem2.Size = New System.Drawing.Size(24, 22)
        Me.ButtonLookupItem2.TabIndex = 6
        Me.ButtonLookupItem2.Text = "..."
        Me.ButtonLookupItem2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Fuel types:"
        '
        'TextFuelTypes
        '
        Me.TextFuelTypes.Location = New System.Drawing.Point(120, 98)
        Me.TextFuelTypes.Name = "TextFuelTypes"
        Me.TextFuelTypes.Size = New System.Drawing.Size(80, 20)
        Me.TextFuelTypes.TabIndex = 8
        '
        'CheckOptionalPercent
        '
        Me.CheckOptionalPercent.AutoSize = True
        Me.CheckOptionalPercent.Location = New System.Drawing.Point(8, 126)
        Me.CheckOptionalPercent.Name = "CheckOptionalPercent"
        Me.CheckOptionalPercent.TabIndex = 9
        Me.CheckOptionalPercent.Text = "Optional percent full"
        Me.CheckOptionalPercent.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 149)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 10
        Me.Label24.Text = "Default percent full:"
        '
        'TextDefaultPercFull
        '
        Me.TextDefaultPercFull.Enabled = False
        Me.TextDefaultPercFull.Location = New System.Drawing.Point(120, 146)
        Me.TextDefaultPercFull.Name = "TextDefaultPercFull"
        Me.TextDefaultPercFull.Size = New System.Drawing.Size(80, 20)
        Me.TextDefaultPercFull.TabIndex = 11
        '
        'CheckOverrideTank
        '
        Me.CheckOverrideTank.AutoSize = True
        Me.CheckOverrideTank.Location = New System.Drawing.Point(8, 174)
        Me.CheckOverrideTank.Name = "CheckOverrideTank"
        Me.CheckOverrideTank.TabIndex = 12
        Me.CheckOverrideTank.Text = "Allow tank override"
        Me.CheckOverrideTank.UseVisualStyleBackColor = True
        '
        'CheckAllowTankEdit
        '
        Me.CheckAllowTankEdit.AutoSize = True
        Me.CheckAllowTankEdit.Location = New System.Drawing.Point(8, 196)
        Me.CheckAllowTankEdit.Name = "CheckAllowTankEdit"
        Me.CheckAllowTankEdit.TabIndex = 13
        Me.CheckAllowTankEdit.Text = "Allow tank edit"
        Me.CheckAllowTankEdit.UseVisualStyleBackColor = True
        '
        'CheckAllowTankCheck
        '
        Me.CheckAllowTankCheck.AutoSize = True
        Me.CheckAllowTankCheck.Location = New System.Drawing.Point(8, 218)
        Me.CheckAllowTankCheck.Name = "CheckAllowTankCheck"
        Me.CheckAllowTankCheck.TabIndex = 14
        Me.CheckAllowTankCheck.Text = "Allow tank check"
        Me.CheckAllowTankCheck.UseVisualStyleBackColor = True
        '
        'CheckAllowVoid
        '
        Me.CheckAllowVoid.AutoSize = True
        Me.CheckAllowVoid.Location = New System.Drawing.Point(8, 240)
        Me.CheckAllowVoid.Name = "CheckAllowVoid"
        Me.CheckAllowVoid.TabIndex = 15
        Me.CheckAllowVoid.Text = "Allow void"
        Me.CheckAllowVoid.UseVisualStyleBackColor = True
        '
        'CheckItemFromTank
        '
        Me.CheckItemFromTank.AutoSize = True
        Me.CheckItemFromTank.Location = New System.Drawing.Point(8, 262)
        Me.CheckItemFromTank.Name = "CheckItemFromTank"
        Me.CheckItemFromTank.TabIndex = 16
        Me.CheckItemFromTank.Text = "Item from tank"
        Me.CheckItemFromTank.UseVisualStyleBackColor = True
        '
        'CheckBoxTankforBudget
        '
        Me.CheckBoxTankforBudget.AutoSize = True
        Me.CheckBoxTankforBudget.Location = New System.Drawing.Point(8, 284)
        Me.CheckBoxTankforBudget.Name = "CheckBoxTankforBudget"
        Me.CheckBoxTankforBudget.TabIndex = 17
        Me.CheckBoxTankforBudget.Text = "Tank for budget"
        Me.CheckBoxTankforBudget.UseVisualStyleBackColor = True
        '
        'CheckTransferItems
        '
        Me.CheckTransferItems.AutoSize = True
        Me.CheckTransferItems.Location = New System.Drawing.Point(8, 306)
        Me.CheckTransferItems.Name = "CheckTransferItems"
        Me.CheckTransferItems.TabIndex = 18
        Me.CheckTransferItems.Text = "Inventory transfer items"
        Me.CheckTransferItems.UseVisualStyleBackColor = True
        '
        'CheckLoadEnergy
        '
        Me.CheckLoadEnergy.AutoSize = True
        Me.CheckLoadEnergy.Location = New System.Drawing.Point(8, 328)
        Me.CheckLoadEnergy.Name = "CheckLoadEnergy"
        Me.CheckLoadEnergy.TabIndex = 19
        Me.CheckLoadEnergy.Text = "Open Energy at start"
        Me.CheckLoadEnergy.UseVisualStyleBackColor = True
        '
        'CheckBoxLoadInsp
        '
        Me.CheckBoxLoadInsp.AutoSize = True
        Me.CheckBoxLoadInsp.Location = New System.Drawing.Point(8, 350)
        Me.CheckBoxLoadInsp.Name = "CheckBoxLoadInsp"
        Me.CheckBoxLoadInsp.TabIndex = 20
        Me.CheckBoxLoadInsp.Text = "Vehicle inspection at load"
        Me.CheckBoxLoadInsp.UseVisualStyleBackColor = True
        '
        'CheckBoxCustomVI
        '
        Me.CheckBoxCustomVI.AutoSize = True
        Me.CheckBoxCustomVI.Location = New System.Drawing.Point(8, 372)
        Me.CheckBoxCustomVI.Name = "CheckBoxCustomVI"
        Me.CheckBoxCustomVI.TabIndex = 21
        Me.CheckBoxCustomVI.Text = "Custom vehicle inspection"
        Me.CheckBoxCustomVI.UseVisualStyleBackColor = True
        '
        'CheckAllowVIRChanges
        '
        Me.CheckAllowVIRChanges.AutoSize = True
        Me.CheckAllowVIRChanges.Location = New System.Drawing.Point(8, 394)
        Me.CheckAllowVIRChanges.Name = "CheckAllowVIRChanges"
        Me.CheckAllowVIRChanges.TabIndex = 22
        Me.CheckAllowVIRChanges.Text = "Allow inspection changes"
        Me.CheckAllowVIRChanges.UseVisualStyleBackColor = True
        '
        'CheckBillToOnFly
        '
        Me.CheckBillToOnFly.AutoSize = True
        Me.CheckBillToOnFly.Location = New System.Drawing.Point(8, 416)
        Me.CheckBillToOnFly.Name = "CheckBillToOnFly"
        Me.CheckBillToOnFly.TabIndex = 23
        Me.CheckBillToOnFly.Text = "Allow bill-to on the fly"
        Me.CheckBillToOnFly.Visible = False
        Me.CheckBillToOnFly.UseVisualStyleBackColor = True
        '
        'ButtonFavorite
        '
        Me.ButtonFavorite.Location = New System.Drawing.Point(8, 438)
        Me.ButtonFavorite.Name = "ButtonFavorite"
        Me.ButtonFavorite.Size = New System.Drawing.Size(140, 23)
        Me.ButtonFavorite.TabIndex = 24
        Me.ButtonFavorite.Text = "Favorite Items..."
        Me.ButtonFavorite.UseVisualStyleBackColor = True
        '
        'GroupPrinterSettings
        '
        Me.GroupPrinterSettings.Controls.Add(Me.Label34)
        Me.GroupPrinterSettings.Controls.Add(Me.TextEnergyCopies)
        Me.GroupPrinterSettings.Controls.Add(Me.RadioEnergyPrintPrompt)
        Me.GroupPrinterSettings.Controls.Add(Me.RadioEnergyPrintDefault)
        Me.GroupPrinterSettings.Controls.Add(Me.CheckExtraDOT)
        Me.GroupPrinterSettings.Controls.Add(Me.CheckBoxPrintPOLine)
        Me.GroupPrinterSettings.Controls.Add(Me.ButtonEODReporting)
        Me.GroupPrinterSettings.Location = New System.Drawing.Point(750, 6)
        Me.GroupPrinterSettings.Name = "GroupPrinterSettings"
        Me.GroupPrinterSettings.Size = New System.Drawing.Size(240, 174)
        Me.GroupPrinterSettings.TabIndex = 2
        Me.GroupPrinterSettings.TabStop = False
        Me.GroupPrinterSettings.Text = "Printing"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 23)
        Me.Label34.Name = "Label34"
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Copies:"
        '
        'TextEnergyCopies
        '
        Me.TextEnergyCopies.Location = New System.Drawing.Point(120, 20)
        Me.TextEnergyCopies.Name = "TextEnergyCopies"
        Me.TextEnergyCopies.Size = New System.Drawing.Size(80, 20)
        Me.TextEnergyCopies.TabIndex = 1
        '
        'RadioEnergyPrintPrompt
        '
        Me.RadioEnergyPrintPrompt.AutoSize = True
        Me.RadioEnergyPrintPrompt.Location = New System.Drawing.Point(8, 48)
        Me.RadioEnergyPrintPrompt.Name = "RadioEnergyPrintPrompt"
        Me.RadioEnergyPrintPrompt.TabIndex = 2
        Me.RadioEnergyPrintPrompt.Text = "Prompt for printer"
        Me.RadioEnergyPrintPrompt.UseVisualStyleBackColor = True
        '
        'RadioEnergyPrintDefault
        '
        Me.RadioEnergyPrintDefault.AutoSize = True
        Me.RadioEnergyPrintDefault.Location = New System.Drawing.Point(8, 70)
        Me.RadioEnergyPrintDefault.Name = "RadioEnergyPrintDefault"
        Me.RadioEnergyPrintDefault.TabIndex = 3
        Me.RadioEnergyPrintDefault.Text = "Print to default printer"
        Me.RadioEnergyPrintDefault.UseVisualStyleBackColor = True
        '
        'CheckExtraDOT
        '
        Me.CheckExtraDOT.AutoSize = True
        Me.CheckExtraDOT.Location = New System.Drawing.Point(8, 92)
        Me.CheckExtraDOT.Name = "CheckExtraDOT"
        Me.CheckExtraDOT.TabIndex = 4
        Me.CheckExtraDOT.Text = "Print extra DOT information"
        Me.CheckExtraDOT.UseVisualStyleBackColor = True
        '
        'CheckBoxPrintPOLine
        '
        Me.CheckBoxPrintPOLine.AutoSize = True
        Me.CheckBoxPrintPOLine.Location = New System.Drawing.Point(8, 114)
        Me.CheckBoxPrintPOLine.Name = "CheckBoxPrintPOLine"
        Me.CheckBoxPrintPOLine.TabIndex = 5
        Me.CheckBoxPrintPOLine.Text = "Print PO line"
        Me.CheckBoxPrintPOLine.UseVisualStyleBackColor = True
        '
        'ButtonEODReporting
        '
        Me.ButtonEODReporting.Location = New System.Drawing.Point(8, 136)
        Me.ButtonEODReporting.Name = "ButtonEODReporting"
        Me.ButtonEODReporting.Size = New System.Drawing.Size(140, 23)
        Me.ButtonEODReporting.TabIndex = 6
        Me.ButtonEODReporting.Text = "EOD Reports..."
        Me.ButtonEODReporting.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.CheckEODPercent)
        Me.GroupBox14.Controls.Add(Me.Label13)
        Me.GroupBox14.Controls.Add(Me.TextCapacity)
        Me.GroupBox14.Controls.Add(Me.Label41)
        Me.GroupBox14.Location = New System.Drawing.Point(750, 186)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(240, 100)
        Me.GroupBox14.TabIndex = 3
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "End of Day"
        '
        'CheckEODPercent
        '
        Me.CheckEODPercent.AutoSize = True
        Me.CheckEODPercent.Location = New System.Drawing.Point(8, 22)
        Me.CheckEODPercent.Name = "CheckEODPercent"
        Me.CheckEODPercent.TabIndex = 0
        Me.CheckEODPercent.Text = "Show percent of truck capacity"
        Me.CheckEODPercent.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 45)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Truck capacity:"
        '
        'TextCapacity
        '
        Me.TextCapacity.Enabled = False
        Me.TextCapacity.Location = New System.Drawing.Point(120, 42)
        Me.TextCapacity.Name = "TextCapacity"
        Me.TextCapacity.Size = New System.Drawing.Size(80, 20)
        Me.TextCapacity.TabIndex = 2
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(8, 71)
        Me.Label41.Name = "Label41"
        Me.Label41.TabIndex = 3
        Me.Label41.Text = "Capacity is in gallons."
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox10)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox13)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Contracts && Discounts"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CheckDiscounts)
        Me.GroupBox4.Controls.Add(Me.CheckBookingDiscounts)
        Me.GroupBox4.Controls.Add(Me.CheckPrepayDiscounts)
        Me.GroupBox4.Controls.Add(Me.CheckAllowTaxDiscounts)
        Me.GroupBox4.Controls.Add(Me.CheckCapContracts)
        Me.GroupBox4.Controls.Add(Me.CheckEnforceContractExp)
        Me.GroupBox4.Controls.Add(Me.CheckEnforceContractItem)
        Me.GroupBox4.Controls.Add(Me.CheckNoItemReplace)
        Me.GroupBox4.Controls.Add(Me.CheckPriceLevelAsDiscount)
        Me.GroupBox4.Controls.Add(Me.CheckAllowPriceLevelChanges)
        Me.GroupBox4.Controls.Add(Me.CheckBoxContractOnInv)
        Me.GroupBox4.Controls.Add(Me.CheckUseContractPrice)
        Me.GroupBox4.Controls.Add(Me.CheckitemDescOnContracts)
        Me.GroupBox4.Controls.Add(Me.CheckMoneyDownNoTerm)
        Me.GroupBox4.Controls.Add(Me.CheckMember)
        Me.GroupBox4.Controls.Add(Me.CheckBoxSurchargeTax)
        Me.GroupBox4.Controls.Add(Me.CheckPORequirements)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(240, 404)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Contracts"
        '
        'CheckDiscounts
        '
        Me.CheckDiscounts.AutoSize = True
        Me.CheckDiscounts.Location = New System.Drawing.Point(8, 22)
        Me.CheckDiscounts.Name = "CheckDiscounts"
        Me.CheckDiscounts.TabIndex = 0
        Me.CheckDiscounts.Text = "Allow discounts"
        Me.CheckDiscounts.UseVisualStyleBackColor = True
        '
        'CheckBookingDiscounts
        '
        Me.CheckBookingDiscounts.AutoSize = True
        Me.CheckBookingDiscounts.Location = New System.Drawing.Point(8, 44)
        Me.CheckBookingDiscounts.Name = "CheckBookingDiscounts"
        Me.CheckBookingDiscounts.TabIndex = 1
        Me.CheckBookingDiscounts.Text = "Allow booking discounts"
        Me.CheckBookingDiscounts.UseVisualStyleBackColor = True
        '
        'CheckPrepayDiscounts
        '
        Me.CheckPrepayDiscounts.AutoSize = True
        Me.CheckPrepayDiscounts.Location = New System.Drawing.Point(8, 66)
        Me.CheckPrepayDiscounts.Name = "CheckPrepayDiscounts"
        Me.CheckPrepayDiscounts.TabIndex = 2
        Me.CheckPrepayDiscounts.Text = "Allow prepay discounts"
        Me.CheckPrepayDiscounts.UseVisualStyleBackColor = True
        '
        'CheckAllowTaxDiscounts
        '
        Me.CheckAllowTaxDiscounts.AutoSize = True
        Me.CheckAllowTaxDiscounts.Location = New System.Drawing.Point(8, 88)
        Me.CheckAllowTaxDiscounts.Name = "CheckAllowTaxDiscounts"
        Me.CheckAllowTaxDiscounts.TabIndex = 3
        Me.CheckAllowTaxDiscounts.Text = "Allow tax discounts"
        Me.CheckAllowTaxDiscounts.UseVisualStyleBackColor = True
        '
        'CheckCapContracts
        '
        Me.CheckCapContracts.AutoSize = True
        Me.CheckCapContracts.Location = New System.Drawing.Point(8, 110)
        Me.CheckCapContracts.Name = "CheckCapContracts"
        Me.CheckCapContracts.TabIndex = 4
        Me.CheckCapContracts.Text = "Cap contracts"
        Me.CheckCapContracts.UseVisualStyleBackColor = True
        '
        'CheckEnforceContractExp
        '
        Me.CheckEnforceContractExp.AutoSize = True
        Me.CheckEnforceContractExp.Location = New System.Drawing.Point(8, 132)
        Me.CheckEnforceContractExp.Name = "CheckEnforceContractExp"
        Me.CheckEnforceContractExp.TabIndex = 5
        Me.CheckEnforceContractExp.Text = "Enforce contract expiration"
        Me.CheckEnforceContractExp.UseVisualStyleBackColor = True
        '
        'CheckEnforceContractItem
        '
        Me.CheckEnforceContractItem.AutoSize = True
        Me.CheckEnforceContractItem.Location = New System.Drawing.Point(8, 154)
        Me.CheckEnforceContractItem.Name = "CheckEnforceContractItem"
        Me.CheckEnforceContractItem.TabIndex = 6
        Me.CheckEnforceContractItem.Text = "Enforce contract item"
        Me.CheckEnforceContractItem.UseVisualStyleBackColor = True
        '
        'CheckNoItemReplace
        '
        Me.CheckNoItemReplace.AutoSize = True
        Me.CheckNoItemReplace.Location = New System.Drawing.Point(8, 176)
        Me.CheckNoItemReplace.Name = "CheckNoItemReplace"
        Me.CheckNoItemReplace.TabIndex = 7
        Me.CheckNoItemReplace.Text = "No item replace on contracts"
        Me.CheckNoItemReplace.UseVisualStyleBackColor = True
        '
        'CheckPriceLevelAsDiscount
        '
        Me.CheckPriceLevelAsDiscount.AutoSize = True
        Me.CheckPriceLevelAsDiscount.Location = New System.Drawing.Point(8, 198)
        Me.CheckPriceLevelAsDiscount.Name = "CheckPriceLevelAsDiscount"
        Me.CheckPriceLevelAsDiscount.TabIndex = 8
        Me.CheckPriceLevelAsDiscount.Text = "Price level as discount"
        Me.CheckPriceLevelAsDiscount.UseVisualStyleBackColor = True
        '
        'CheckAllowPriceLevelChanges
        '
        Me.CheckAllowPriceLevelChanges.AutoSize = True
        Me.CheckAllowPriceLevelChanges.Location = New System.Drawing.Point(8, 220)
        Me.CheckAllowPriceLevelChanges.Name = "CheckAllowPriceLevelChanges"
        Me.CheckAllowPriceLevelChanges.TabIndex = 9
        Me.CheckAllowPriceLevelChanges.Text = "Allow price level changes"
        Me.CheckAllowPriceLevelChanges.UseVisualStyleBackColor = True
        '
        'CheckBoxContractOnInv
        '
        Me.CheckBoxContractOnInv.AutoSize = True
        Me.CheckBoxContractOnInv.Location = New System.Drawing.Point(8, 242)
        Me.CheckBoxContractOnInv.Name = "CheckBoxContractOnInv"
        Me.CheckBoxContractOnInv.TabIndex = 10
        Me.CheckBoxContractOnInv.Text = "Contract on invoice"
        Me.CheckBoxContractOnInv.UseVisualStyleBackColor = True
        '
        'CheckUseContractPrice
        '
        Me.CheckUseContractPrice.AutoSize = True
        Me.CheckUseContractPrice.Location = New System.Drawing.Point(8, 264)
        Me.CheckUseContractPrice.Name = "CheckUseContractPrice"
        Me.CheckUseContractPrice.TabIndex = 11
        Me.CheckUseContractPrice.Text = "Force contract price"
        Me.CheckUseContractPrice.UseVisualStyleBackColor = True
        '
        'CheckitemDescOnContracts
        '
        Me.CheckitemDescOnContracts.AutoSize = True
        Me.CheckitemDescOnContracts.Location = New System.Drawing.Point(8, 286)
        Me.CheckitemDescOnContracts.Name = "CheckitemDescOnContracts"
        Me.CheckitemDescOnContracts.TabIndex = 12
        Me.CheckitemDescOnContracts.Text = "Item description on contracts"
        Me.CheckitemDescOnContracts.UseVisualStyleBackColor = True
        '
        'CheckMoneyDownNoTerm
        '
        Me.CheckMoneyDownNoTerm.AutoSize = True
        Me.CheckMoneyDownNoTerm.Location = New System.Drawing.Point(8, 308)
        Me.CheckMoneyDownNoTerm.Name = "CheckMoneyDownNoTerm"
        Me.CheckMoneyDownNoTerm.TabIndex = 13
        Me.CheckMoneyDownNoTerm.Text = "Money down with no term"
        Me.CheckMoneyDownNoTerm.UseVisualStyleBackColor = True
        '
        'CheckMember
        '
        Me.CheckMember.AutoSize = True
        Me.CheckMember.Location = New System.Drawing.Point(8, 330)
        Me.CheckMember.Name = "CheckMember"
        Me.CheckMember.TabIndex = 14
        Me.CheckMember.Text = "Show member"
        Me.CheckMember.UseVisualStyleBackColor = True
        '
        'CheckBoxSurchargeTax
        '
        Me.CheckBoxSurchargeTax.AutoSize = True
        Me.CheckBoxSurchargeTax.Location = New System.Drawing.Point(8, 352)
        Me.CheckBoxSurchargeTax.Name = "CheckBoxSurchargeTax"
        Me.CheckBoxSurchargeTax.TabIndex = 15
        Me.CheckBoxSurchargeTax.Text = "Ask for fuel surcharge tax"
        Me.CheckBoxSurchargeTax.UseVisualStyleBackColor = True
        '
        'CheckPORequirements
        '
        Me.CheckPORequirements.AutoSize = True
        Me.CheckPORequirements.Location = New System.Drawing.Point(8, 374)
        Me.CheckPORequirements.Name = "CheckPORequirements"
        Me.CheckPORequirements.TabIndex = 16
        Me.CheckPORequirements.Text = "Enforce PO requirements"
        Me.CheckPORequirements.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.DataGridDiscounts)
        Me.GroupBox10.Controls.Add(Me.Label14)
        Me.GroupBox10.Controls.Add(Me.TextDiscItem)
        Me.GroupBox10.Controls.Add(Me.ButtonDisc)
        Me.GroupBox10.Controls.Add(Me.Label23)
        Me.GroupBox10.Controls.Add(Me.TextDiscRate)
        Me.GroupBox10.Controls.Add(Me.Label55)
        Me.GroupBox10.Controls.Add(Me.TextDiscPercent)
        Me.GroupBox10.Controls.Add(Me.CheckXoverDiscounts)
        Me.GroupBox10.Controls.Add(Me.CheckDiscountsInvokeTaxCode)
        Me.GroupBox10.Controls.Add(Me.ButtonDiscountAdd)
        Me.GroupBox10.Controls.Add(Me.ButtonDiscountDelete)
        Me.GroupBox10.Controls.Add(Me.ButtonExport)
        Me.GroupBox10.Controls.Add(Me.ButtonImport)
        Me.GroupBox10.Location = New System.Drawing.Point(254, 6)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(488, 408)
        Me.GroupBox10.TabIndex = 1
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Discount Lines"
        '
        'DataGridDiscounts
        '
        Me.DataGridDiscounts.AllowUserToAddRows = False
        Me.DataGridDiscounts.AllowUserToDeleteRows = False
        Me.DataGridDiscounts.AutoGenerateColumns = False
        Me.DataGridDiscounts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridDiscounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dl_item, Me.dl_desc, Me.dl_rate, Me.dl_percent})
        Me.DataGridDiscounts.DataSource = Me.Discount_linesBindingSource
        Me.DataGridDiscounts.MultiSelect = False
        Me.DataGridDiscounts.ReadOnly = True
        Me.DataGridDiscounts.RowHeadersVisible = False
        Me.DataGridDiscounts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridDiscounts.Location = New System.Drawing.Point(8, 20)
        Me.DataGridDiscounts.Name = "DataGridDiscounts"
        Me.DataGridDiscounts.Size = New System.Drawing.Size(472, 220)
        Me.DataGridDiscounts.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 249)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Item:"
        '
        'TextDiscItem
        '
        Me.TextDiscItem.Location = New System.Drawing.Point(120, 246)
        Me.TextDiscItem.Name = "TextDiscItem"
        Me.TextDiscItem.Size = New System.Drawing.Size(80, 20)
        Me.TextDiscItem.TabIndex = 2
        '
        'ButtonDisc
        '
        Me.ButtonDisc.Location = New System.Drawing.Point(204, 245)
        Me.ButtonDisc.Name = "ButtonDisc"
        Me.ButtonDisc.Size = New System.Drawing.Size(24, 22)
        Me.ButtonDisc.TabIndex = 3
        Me.ButtonDisc.Text = "..."
        Me.ButtonDisc.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 275)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Rate:"
        '
        'TextDiscRate
        '
        Me.TextDiscRate.Location = New System.Drawing.Point(120, 272)
        Me.TextDiscRate.Name = "TextDiscRate"
        Me.TextDiscRate.Size = New System.Drawing.Size(80, 20)
        Me.TextDiscRate.TabIndex = 5
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(8, 301)
        Me.Label55.Name = "Label55"
        Me.Label55.TabIndex = 6
        Me.Label55.Text = "Percent:"
        '
        'TextDiscPercent
        '
        Me.TextDiscPercent.Location = New System.Drawing.Point(120, 298)
        Me.TextDiscPercent.Name = "TextDiscPercent"
        Me.TextDiscPercent.Size = New System.Drawing.Size(80, 20)
        Me.TextDiscPercent.TabIndex = 7
        '
        'CheckXoverDiscounts
        '
        Me.CheckXoverDiscounts.AutoSize = True
        Me.CheckXoverDiscounts.Location = New System.Drawing.Point(8, 326)
        Me.CheckXoverDiscounts.Name = "CheckXoverDiscounts"
        Me.CheckXoverDiscounts.TabIndex = 8
        Me.CheckXoverDiscounts.Text = "Crossover discounts"
        Me.CheckXoverDiscounts.UseVisualStyleBackColor = True
        '
        'CheckDiscountsInvokeTaxCode
        '
        Me.CheckDiscountsInvokeTaxCode.AutoSize = True
        Me.CheckDiscountsInvokeTaxCode.Location = New System.Drawing.Point(8, 348)
        Me.CheckDiscountsInvokeTaxCode.Name = "CheckDiscountsInvokeTaxCode"
        Me.CheckDiscountsInvokeTaxCode.TabIndex = 9
        Me.CheckDiscountsInvokeTaxCode.Text = "Discounts invoke item tax code"
        Me.CheckDiscountsInvokeTaxCode.UseVisualStyleBackColor = True
        '
        'ButtonDiscountAdd
        '
        Me.ButtonDiscountAdd.Location = New System.Drawing.Point(8, 370)
        Me.ButtonDiscountAdd.Name = "ButtonDiscountAdd"
        Me.ButtonDiscountAdd.Size = New System.Drawing.Size(80, 23)
        Me.ButtonDiscountAdd.TabIndex = 10
        Me.ButtonDiscountAdd.Text = "Add"
        Me.ButtonDiscountAdd.UseVisualStyleBackColor = True
        '
        'ButtonDiscountDelete
        '
        Me.ButtonDiscountDelete.Enabled = False
        Me.ButtonDiscountDelete.Location = New System.Drawing.Point(94, 370)
        Me.ButtonDiscountDelete.Name = "ButtonDiscountDelete"
        Me.ButtonDiscountDelete.Size = New System.Drawing.Size(80, 23)
        Me.ButtonDiscountDelete.TabIndex = 11
        Me.ButtonDiscountDelete.Text = "Delete"
        Me.ButtonDiscountDelete.UseVisualStyleBackColor = True
        '
        'ButtonExport
        '
        Me.ButtonExport.Location = New System.Drawing.Point(180, 370)
        Me.ButtonExport.Name = "ButtonExport"
        Me.ButtonExport.Size = New System.Drawing.Size(80, 23)
        Me.ButtonExport.TabIndex = 12
        Me.ButtonExport.Text = "Export..."
        Me.ButtonExport.UseVisualStyleBackColor = True
        '
        'ButtonImport
        '
        Me.ButtonImport.Location = New System.Drawing.Point(266, 370)
        Me.ButtonImport.Name = "ButtonImport"
        Me.ButtonImport.Size = New System.Drawing.Size(80, 23)
        Me.ButtonImport.TabIndex = 13
        Me.ButtonImport.Text = "Import..."
        Me.ButtonImport.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.TextDepositItem)
        Me.GroupBox2.Controls.Add(Me.ButtonLookupItem1)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.TextDepositRate)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.TextDepositTerm)
        Me.GroupBox2.Location = New System.Drawing.Point(750, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(240, 108)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Deposit"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Deposit item:"
        '
        'TextDepositItem
        '
        Me.TextDepositItem.Location = New System.Drawing.Point(120, 20)
        Me.TextDepositItem.Name = "TextDepositItem"
        Me.TextDepositItem.Size = New System.Drawing.Size(80, 20)
        Me.TextDepositItem.TabIndex = 1
        '
        'ButtonLookupItem1
        '
        Me.ButtonLookupItem1.Location = New System.Drawing.Point(204, 19)
        Me.ButtonLookupItem1.Name = "ButtonLookupItem1"
        Me.ButtonLookupItem1.Size = New System.Drawing.Size(24, 22)
        Me.ButtonLookupItem1.TabIndex = 2
        Me.ButtonLookupItem1.Text = "..."
        Me.ButtonLookupItem1.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "Rate:"
        '
        'TextDepositRate
        '
        Me.TextDepositRate.Enabled = False
        Me.TextDepositRate.Location = New System.Drawing.Point(120, 46)
        Me.TextDepositRate.Name = "TextDepositRate"
        Me.TextDepositRate.Size = New System.Drawing.Size(80, 20)
        Me.TextDepositRate.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 75)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "Term:"
        '
        'TextDepositTerm
        '
        Me.TextDepositTerm.Enabled = False
        Me.TextDepositTerm.Location = New System.Drawing.Point(120, 72)
        Me.TextDepositTerm.Name = "TextDepositTerm"
        Me.TextDepositTerm.Size = New System.Drawing.Size(80, 20)
        Me.TextDepositTerm.TabIndex = 6
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label36)
        Me.GroupBox13.Controls.Add(Me.TextCashDisc)
        Me.GroupBox13.Controls.Add(Me.ButtonCash)
        Me.GroupBox13.Controls.Add(Me.Label39)
        Me.GroupBox13.Controls.Add(Me.TextCashRate)
        Me.GroupBox13.Location = New System.Drawing.Point(750, 120)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(240, 82)
        Me.GroupBox13.TabIndex = 3
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Cash Discount"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(8, 23)
        Me.Label36.Name = "Label36"
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "Item:"
        '
        'TextCashDisc
        '
        Me.TextCashDisc.Location = New System.Drawing.Point(120, 20)
        Me.TextCashDisc.Name = "TextCashDisc"
        Me.TextCashDisc.Size = New System.Drawing.Size(80, 20)
        Me.TextCashDisc.TabIndex = 1
        '
        'ButtonCash
        '
        Me.ButtonCash.Location = New System.Drawing.Point(204, 19)
        Me.ButtonCash.Name = "ButtonCash"
        Me.ButtonCash.Size = New System.Drawing.Size(24, 22)
        Me.ButtonCash.TabIndex = 2
        Me.ButtonCash.Text = "..."
        Me.ButtonCash.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(8, 49)
        Me.Label39.Name = "Label39"
        Me.Label39.TabIndex = 3
        Me.Label39.Text = "Percent:"
        '
        'TextCashRate
        '
        Me.TextCashRate.Enabled = False
        Me.TextCashRate.Location = New System.Drawing.Point(120, 46)
        Me.TextCashRate.Name = "TextCashRate"
        Me.TextCashRate.Size = New System.Drawing.Size(80, 20)
        Me.TextCashRate.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TextSurchargeItem)
        Me.GroupBox1.Controls.Add(Me.ButtonSurcharge)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TextSurchargeAmt)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ComboSurchargeTax)
        Me.GroupBox1.Location = New System.Drawing.Point(750, 208)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(240, 109)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fuel Surcharge"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Item:"
        '
        'TextSurchargeItem
        '
        Me.TextSurchargeItem.Location = New System.Drawing.Point(120, 20)
        Me.TextSurchargeItem.Name = "TextSurchargeItem"
        Me.TextSurchargeItem.Size = New System.Drawing.Size(80, 20)
        Me.TextSurchargeItem.TabIndex = 1
        '
        'ButtonSurcharge
        '
        Me.ButtonSurcharge.Location = New System.Drawing.Point(204, 19)
        Me.ButtonSurcharge.Name = "ButtonSurcharge"
        Me.ButtonSurcharge.Size = New System.Drawing.Size(24, 22)
        Me.ButtonSurcharge.TabIndex = 2
        Me.ButtonSurcharge.Text = "..."
        Me.ButtonSurcharge.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Amount:"
        '
        'TextSurchargeAmt
        '
        Me.TextSurchargeAmt.Enabled = False
        Me.TextSurchargeAmt.Location = New System.Drawing.Point(120, 46)
        Me.TextSurchargeAmt.Name = "TextSurchargeAmt"
        Me.TextSurchargeAmt.Size = New System.Drawing.Size(80, 20)
        Me.TextSurchargeAmt.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Tax:"
        '
        'ComboSurchargeTax
        '
        Me.ComboSurchargeTax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSurchargeTax.FormattingEnabled = True
        Me.ComboSurchargeTax.Items.AddRange(New Object() {"Use Item Header Record Tax Code", "Use @ Location"})
        Me.ComboSurchargeTax.Location = New System.Drawing.Point(70, 72)
        Me.ComboSurchargeTax.Name = "ComboSurchargeTax"
        Me.ComboSurchargeTax.Size = New System.Drawing.Size(160, 21)
        Me.ComboSurchargeTax.TabIndex = 6
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label43)
        Me.GroupBox5.Controls.Add(Me.TextDeliveryFeeItem)
        Me.GroupBox5.Controls.Add(Me.ButtonDeliveryFee)
        Me.GroupBox5.Controls.Add(Me.Label44)
        Me.GroupBox5.Controls.Add(Me.TextDeliveryFeeAmount)
        Me.GroupBox5.Controls.Add(Me.Label45)
        Me.GroupBox5.Controls.Add(Me.TextDeliveryFeeThreshold)
        Me.GroupBox5.Controls.Add(Me.CheckDeliveryFeePrompt)
        Me.GroupBox5.Location = New System.Drawing.Point(750, 323)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(240, 130)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Delivery Fee"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(8, 23)
        Me.Label43.Name = "Label43"
        Me.Label43.TabIndex = 0
        Me.Label43.Text = "Item:"
        '
        'TextDeliveryFeeItem
        '
        Me.TextDeliveryFeeItem.Location = New System.Drawing.Point(120, 20)
        Me.TextDeliveryFeeItem.Name = "TextDeliveryFeeItem"
        Me.TextDeliveryFeeItem.Size = New System.Drawing.Size(80, 20)
        Me.TextDeliveryFeeItem.TabIndex = 1
        '
        'ButtonDeliveryFee
        '
        Me.ButtonDeliveryFee.Location = New System.Drawing.Point(204, 19)
        Me.ButtonDeliveryFee.Name = "ButtonDeliveryFee"
        Me.ButtonDeliveryFee.Size = New System.Drawing.Size(24, 22)
        Me.ButtonDeliveryFee.TabIndex = 2
        Me.ButtonDeliveryFee.Text = "..."
        Me.ButtonDeliveryFee.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(8, 49)
        Me.Label44.Name = "Label44"
        Me.Label44.TabIndex = 3
        Me.Label44.Text = "Amount:"
        '
        'TextDeliveryFeeAmount
        '
        Me.TextDeliveryFeeAmount.Location = New System.Drawing.Point(120, 46)
        Me.TextDeliveryFeeAmount.Name = "TextDeliveryFeeAmount"
        Me.TextDeliveryFeeAmount.Size = New System.Drawing.Size(80, 20)
        Me.TextDeliveryFeeAmount.TabIndex = 4
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(8, 75)
        Me.Label45.Name = "Label45"
        Me.Label45.TabIndex = 5
        Me.Label45.Text = "Threshold:"
        '
        'TextDeliveryFeeThreshold
        '
        Me.TextDeliveryFeeThreshold.Location = New System.Drawing.Point(120, 72)
        Me.TextDeliveryFeeThreshold.Name = "TextDeliveryFeeThreshold"
        Me.TextDeliveryFeeThreshold.Size = New System.Drawing.Size(80, 20)
        Me.TextDeliveryFeeThreshold.TabIndex = 6
        '
        'CheckDeliveryFeePrompt
        '
        Me.CheckDeliveryFeePrompt.AutoSize = True
        Me.CheckDeliveryFeePrompt.Location = New System.Drawing.Point(8, 100)
        Me.CheckDeliveryFeePrompt.Name = "CheckDeliveryFeePrompt"
        Me.CheckDeliveryFeePrompt.TabIndex = 7
        Me.CheckDeliveryFeePrompt.Text = "Prompt for delivery fee"
        Me.CheckDeliveryFeePrompt.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBoxInterfaces)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.TextSMTPServer)
        Me.TabPage4.Controls.Add(Me.Label26)
        Me.TabPage4.Controls.Add(Me.TextSMTPPort)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.TextSMTPUsername)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.TextSMTPPassword)
        Me.TabPage4.Controls.Add(Me.CheckSMTPUseSSL)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.TextEmailFromAddress)
        Me.TabPage4.Controls.Add(Me.CheckEmailEOD)
        Me.TabPage4.Controls.Add(Me.Label38)
        Me.TabPage4.Controls.Add(Me.TextEODSubject)
        Me.TabPage4.Controls.Add(Me.Label40)
        Me.TabPage4.Controls.Add(Me.TextEODEmailTo)
        Me.TabPage4.Controls.Add(Me.Label42)
        Me.TabPage4.Controls.Add(Me.TextInspectionReportsEmail)
        Me.TabPage4.Controls.Add(Me.CheckEmailCustomerOnUpload)
        Me.TabPage4.Controls.Add(Me.ButtonTestEmail)
        Me.TabPage4.Controls.Add(Me.GroupBox16)
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Controls.Add(Me.CheckHideDelivered)
        Me.TabPage4.Controls.Add(Me.CheckHideTankOverride)
        Me.TabPage4.Controls.Add(Me.CheckSkipTransfer)
        Me.TabPage4.Controls.Add(Me.CheckSplitTankDesc)
        Me.TabPage4.Controls.Add(Me.CheckOpenTankDeliveryDoc)
        Me.TabPage4.Controls.Add(Me.CheckOverLimit)
        Me.TabPage4.Controls.Add(Me.CheckOver90)
        Me.TabPage4.Controls.Add(Me.CheckSniffTest)
        Me.TabPage4.Controls.Add(Me.CheckBeginingPercent)
        Me.TabPage4.Controls.Add(Me.CheckFastDI)
        Me.TabPage4.Controls.Add(Me.CheckPassGallons)
        Me.TabPage4.Controls.Add(Me.CheckSplits)
        Me.TabPage4.Controls.Add(Me.CheckDeliveryMap)
        Me.TabPage4.Controls.Add(Me.CheckHideAccountInfo)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "Interfaces"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBoxInterfaces
        '
        Me.GroupBoxInterfaces.Controls.Add(Me.CheckNIPC)
        Me.GroupBoxInterfaces.Controls.Add(Me.TextUpdateFrequency)
        Me.GroupBoxInterfaces.Controls.Add(Me.CheckDriverDownloadCalls)
        Me.GroupBoxInterfaces.Controls.Add(Me.CheckDispatchManager)
        Me.GroupBoxInterfaces.Controls.Add(Me.CheckEnergyBatch)
        Me.GroupBoxInterfaces.Controls.Add(Me.CheckAutoUpdateFuelCalls)
        Me.GroupBoxInterfaces.Controls.Add(Me.CheckEmailDriverSetting)
        Me.GroupBoxInterfaces.Controls.Add(Me.CheckDispatchDays)
        Me.GroupBoxInterfaces.Controls.Add(Me.TextDispatchDays)
        Me.GroupBoxInterfaces.Controls.Add(Me.Label28)
        Me.GroupBoxInterfaces.Controls.Add(Me.TextFilterGroups)
        Me.GroupBoxInterfaces.Controls.Add(Me.CheckFilterMap)
        Me.GroupBoxInterfaces.Controls.Add(Me.CheckVertrax)
        Me.GroupBoxInterfaces.Controls.Add(Me.CheckVertraxInvoices)
        Me.GroupBoxInterfaces.Controls.Add(Me.ButtonVertraxInvoicing)
        Me.GroupBoxInterfaces.Controls.Add(Me.Label31)
        Me.GroupBoxInterfaces.Controls.Add(Me.TextCom1)
        Me.GroupBoxInterfaces.Controls.Add(Me.TextCom2)
        Me.GroupBoxInterfaces.Controls.Add(Me.TextCom3)
        Me.GroupBoxInterfaces.Controls.Add(Me.TextCom4)
        Me.GroupBoxInterfaces.Controls.Add(Me.Label32)
        Me.GroupBoxInterfaces.Controls.Add(Me.TextCom5)
        Me.GroupBoxInterfaces.Controls.Add(Me.TextCom6)
        Me.GroupBoxInterfaces.Controls.Add(Me.TextCom7)
        Me.GroupBoxInterfaces.Controls.Add(Me.TextCom8)
        Me.GroupBoxInterfaces.Location = New System.Drawing.Point(6, 6)
        Me.GroupBoxInterfaces.Name = "GroupBoxInterfaces"
        Me.GroupBoxInterfaces.Size = New System.Drawing.Size(240, 526)
        Me.GroupBoxInterfaces.TabIndex = 0
        Me.GroupBoxInterfaces.TabStop = False
        Me.GroupBoxInterfaces.Text = "Office"
        '
        'CheckNIPC
        '
        Me.CheckNIPC.AutoSize = True
        Me.CheckNIPC.Location = New System.Drawing.Point(8, 22)
        Me.CheckNIPC.Name = "CheckNIPC"
        Me.CheckNIPC.TabIndex = 0
        Me.CheckNIPC.Text = "Update every (seconds):"
        Me.CheckNIPC.UseVisualStyleBackColor = True
        '
        'TextUpdateFrequency
        '
        Me.TextUpdateFrequency.Enabled = False
        Me.TextUpdateFrequency.Location = New System.Drawing.Point(174, 20)
        Me.TextUpdateFrequency.Name = "TextUpdateFrequency"
        Me.TextUpdateFrequency.Size = New System.Drawing.Size(50, 20)
        Me.TextUpdateFrequency.TabIndex = 1
        '
        'CheckDriverDownloadCalls
        '
        Me.CheckDriverDownloadCalls.AutoSize = True
        Me.CheckDriverDownloadCalls.Location = New System.Drawing.Point(8, 48)
        Me.CheckDriverDownloadCalls.Name = "CheckDriverDownloadCalls"
        Me.CheckDriverDownloadCalls.TabIndex = 2
        Me.CheckDriverDownloadCalls.Text = "Drivers download fuel calls"
        Me.CheckDriverDownloadCalls.UseVisualStyleBackColor = True
        '
        'CheckDispatchManager
        '
        Me.CheckDispatchManager.AutoSize = True
        Me.CheckDispatchManager.Location = New System.Drawing.Point(8, 70)
        Me.CheckDispatchManager.Name = "CheckDispatchManager"
        Me.CheckDispatchManager.TabIndex = 3
        Me.CheckDispatchManager.Text = "Dispatch manager"
        Me.CheckDispatchManager.UseVisualStyleBackColor = True
        '
        'CheckEnergyBatch
        '
        Me.CheckEnergyBatch.AutoSize = True
        Me.CheckEnergyBatch.Location = New System.Drawing.Point(8, 92)
        Me.CheckEnergyBatch.Name = "CheckEnergyBatch"
        Me.CheckEnergyBatch.TabIndex = 4
        Me.CheckEnergyBatch.Text = "Show keep full batch"
        Me.CheckEnergyBatch.UseVisualStyleBackColor = True
        '
        'CheckAutoUpdateFuelCalls
        '
        Me.CheckAutoUpdateFuelCalls.AutoSize = True
        Me.CheckAutoUpdateFuelCalls.Location = New System.Drawing.Point(8, 114)
        Me.CheckAutoUpdateFuelCalls.Name = "CheckAutoUpdateFuelCalls"
        Me.CheckAutoUpdateFuelCalls.TabIndex = 5
        Me.CheckAutoUpdateFuelCalls.Text = "Auto update fuel calls"
        Me.CheckAutoUpdateFuelCalls.UseVisualStyleBackColor = True
        '
        'CheckEmailDriverSetting
        '
        Me.CheckEmailDriverSetting.AutoSize = True
        Me.CheckEmailDriverSetting.Location = New System.Drawing.Point(8, 136)
        Me.CheckEmailDriverSetting.Name = "CheckEmailDriverSetting"
        Me.CheckEmailDriverSetting.TabIndex = 6
        Me.CheckEmailDriverSetting.Text = "E-mail driver"
        Me.CheckEmailDriverSetting.UseVisualStyleBackColor = True
        '
        'CheckDispatchDays
        '
        Me.CheckDispatchDays.AutoSize = True
        Me.CheckDispatchDays.Location = New System.Drawing.Point(8, 158)
        Me.CheckDispatchDays.Name = "CheckDispatchDays"
        Me.CheckDispatchDays.TabIndex = 7
        Me.CheckDispatchDays.Text = "Dispatch shows last days:"
        Me.CheckDispatchDays.UseVisualStyleBackColor = True
        '
        'TextDispatchDays
        '
        Me.TextDispatchDays.Enabled = False
        Me.TextDispatchDays.Location = New System.Drawing.Point(174, 156)
        Me.TextDispatchDays.Name = "TextDispatchDays"
        Me.TextDispatchDays.Size = New System.Drawing.Size(50, 20)
        Me.TextDispatchDays.TabIndex = 8
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 185)
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 9
        Me.Label28.Text = "Filter groups:"
        '
        'TextFilterGroups
        '
        Me.TextFilterGroups.Location = New System.Drawing.Point(120, 182)
        Me.TextFilterGroups.Name = "TextFilterGroups"
        Me.TextFilterGroups.Size = New System.Drawing.Size(80, 20)
        Me.TextFilterGroups.TabIndex = 10
        '
        'CheckFilterMap
        '
        Me.CheckFilterMap.AutoSize = True
        Me.CheckFilterMap.Location = New System.Drawing.Point(8, 210)
        Me.CheckFilterMap.Name = "CheckFilterMap"
        Me.CheckFilterMap.TabIndex = 11
        Me.CheckFilterMap.Text = "Filter map by groups"
        Me.CheckFilterMap.UseVisualStyleBackColor = True
        '
        'CheckVertrax
        '
        Me.CheckVertrax.AutoSize = True
        Me.CheckVertrax.Location = New System.Drawing.Point(8, 232)
        Me.CheckVertrax.Name = "CheckVertrax"
        Me.CheckVertrax.TabIndex = 12
        Me.CheckVertrax.Text = "Vertrax in use"
        Me.CheckVertrax.UseVisualStyleBackColor = True
        '
        'CheckVertraxInvoices
        '
        Me.CheckVertraxInvoices.AutoSize = True
        Me.CheckVertraxInvoices.Location = New System.Drawing.Point(8, 256)
        Me.CheckVertraxInvoices.Name = "CheckVertraxInvoices"
        Me.CheckVertraxInvoices.TabIndex = 13
        Me.CheckVertraxInvoices.Text = "Vertrax invoices"
        Me.CheckVertraxInvoices.UseVisualStyleBackColor = True
        '
        'ButtonVertraxInvoicing
        '
        Me.ButtonVertraxInvoicing.Enabled = False
        Me.ButtonVertraxInvoicing.Location = New System.Drawing.Point(144, 252)
        Me.ButtonVertraxInvoicing.Name = "ButtonVertraxInvoicing"
        Me.ButtonVertraxInvoicing.Size = New System.Drawing.Size(80, 23)
        Me.ButtonVertraxInvoicing.TabIndex = 14
        Me.ButtonVertraxInvoicing.Text = "Setup..."
        Me.ButtonVertraxInvoicing.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(8, 283)
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 15
        Me.Label31.Text = "Invoice comments 1 to 4:"
        '
        'TextCom1
        '
        Me.TextCom1.Location = New System.Drawing.Point(8, 302)
        Me.TextCom1.Name = "TextCom1"
        Me.TextCom1.Size = New System.Drawing.Size(224, 20)
        Me.TextCom1.TabIndex = 16
        '
        'TextCom2
        '
        Me.TextCom2.Location = New System.Drawing.Point(8, 326)
        Me.TextCom2.Name = "TextCom2"
        Me.TextCom2.Size = New System.Drawing.Size(224, 20)
        Me.TextCom2.TabIndex = 17
        '
        'TextCom3
        '
        Me.TextCom3.Location = New System.Drawing.Point(8, 350)
        Me.TextCom3.Name = "TextCom3"
        Me.TextCom3.Size = New System.Drawing.Size(224, 20)
        Me.TextCom3.TabIndex = 18
        '
        'TextCom4
        '
        Me.TextCom4.Location = New System.Drawing.Point(8, 374)
        Me.TextCom4.Name = "TextCom4"
        Me.TextCom4.Size = New System.Drawing.Size(224, 20)
        Me.TextCom4.TabIndex = 19
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(8, 401)
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 20
        Me.Label32.Text = "Invoice comments 5 to 8:"
        '
        'TextCom5
        '
        Me.TextCom5.Location = New System.Drawing.Point(8, 420)
        Me.TextCom5.Name = "TextCom5"
        Me.TextCom5.Size = New System.Drawing.Size(224, 20)
        Me.TextCom5.TabIndex = 21
        '
        'TextCom6
        '
        Me.TextCom6.Location = New System.Drawing.Point(8, 444)
        Me.TextCom6.Name = "TextCom6"
        Me.TextCom6.Size = New System.Drawing.Size(224, 20)
        Me.TextCom6.TabIndex = 22
        '
        'TextCom7
        '
        Me.TextCom7.Location = New System.Drawing.Point(8, 468)
        Me.TextCom7.Name = "TextCom7"
        Me.TextCom7.Size = New System.Drawing.Size(224, 20)
        Me.TextCom7.TabIndex = 23
        '
        'TextCom8
        '
        Me.TextCom8.Location = New System.Drawing.Point(8, 492)
        Me.TextCom8.Name = "TextCom8"
        Me.TextCom8.Size = New System.Drawing.Size(224, 20)
        Me.TextCom8.TabIndex = 24
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(262, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "SMTP server:"
        '
        'TextSMTPServer
        '
        Me.TextSMTPServer.Location = New System.Drawing.Point(374, 6)
        Me.TextSMTPServer.Name = "TextSMTPServer"
        Me.TextSMTPServer.Size = New System.Drawing.Size(80, 20)
        Me.TextSMTPServer.TabIndex = 2
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(262, 35)
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "SMTP port:"
        '
        'TextSMTPPort
        '
        Me.TextSMTPPort.Location = New System.Drawing.Point(374, 32)
        Me.TextSMTPPort.Name = "TextSMTPPort"
        Me.TextSMTPPort.Size = New System.Drawing.Size(80, 20)
        Me.TextSMTPPort.TabIndex = 4
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(262, 61)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "User name:"
        '
        'TextSMTPUsername
        '
        Me.TextSMTPUsername.Location = New System.Drawing.Point(374, 58)
        Me.TextSMTPUsername.Name = "TextSMTPUsername"
        Me.TextSMTPUsername.Size = New System.Drawing.Size(80, 20)
        Me.TextSMTPUsername.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(262, 87)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Password:"
        '
        'TextSMTPPassword
        '
        Me.TextSMTPPassword.Location = New System.Drawing.Point(374, 84)
        Me.TextSMTPPassword.Name = "TextSMTPPassword"
        Me.TextSMTPPassword.Size = New System.Drawing.Size(80, 20)
        Me.TextSMTPPassword.TabIndex = 8
        Me.TextSMTPPassword.UseSystemPasswordChar = True
        '
        'CheckSMTPUseSSL
        '
        Me.CheckSMTPUseSSL.AutoSize = True
        Me.CheckSMTPUseSSL.Location = New System.Drawing.Point(262, 112)
        Me.CheckSMTPUseSSL.Name = "CheckSMTPUseSSL"
        Me.CheckSMTPUseSSL.TabIndex = 9
        Me.CheckSMTPUseSSL.Text = "Use SSL"
        Me.CheckSMTPUseSSL.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(262, 134)
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "From address:"
        '
        'TextEmailFromAddress
        '
        Me.TextEmailFromAddress.Location = New System.Drawing.Point(262, 150)
        Me.TextEmailFromAddress.Name = "TextEmailFromAddress"
        Me.TextEmailFromAddress.Size = New System.Drawing.Size(224, 20)
        Me.TextEmailFromAddress.TabIndex = 11
        '
        'CheckEmailEOD
        '
        Me.CheckEmailEOD.AutoSize = True
        Me.CheckEmailEOD.Location = New System.Drawing.Point(262, 178)
        Me.CheckEmailEOD.Name = "CheckEmailEOD"
        Me.CheckEmailEOD.TabIndex = 12
        Me.CheckEmailEOD.Text = "E-mail end of day reports"
        Me.CheckEmailEOD.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(262, 200)
        Me.Label38.Name = "Label38"
        Me.Label38.TabIndex = 13
        Me.Label38.Text = "EOD subject:"
        '
        'TextEODSubject
        '
        Me.TextEODSubject.Enabled = False
        Me.TextEODSubject.Location = New System.Drawing.Point(262, 216)
        Me.TextEODSubject.Name = "TextEODSubject"
        Me.TextEODSubject.Size = New System.Drawing.Size(224, 20)
        Me.TextEODSubject.TabIndex = 14
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(262, 244)
        Me.Label40.Name = "Label40"
        Me.Label40.TabIndex = 15
        Me.Label40.Text = "EOD e-mail to:"
        '
        'TextEODEmailTo
        '
        Me.TextEODEmailTo.Enabled = False
        Me.TextEODEmailTo.Location = New System.Drawing.Point(262, 260)
        Me.TextEODEmailTo.Name = "TextEODEmailTo"
        Me.TextEODEmailTo.Size = New System.Drawing.Size(224, 20)
        Me.TextEODEmailTo.TabIndex = 16
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(262, 288)
        Me.Label42.Name = "Label42"
        Me.Label42.TabIndex = 17
        Me.Label42.Text = "Inspection reports to:"
        '
        'TextInspectionReportsEmail
        '
        Me.TextInspectionReportsEmail.Enabled = False
        Me.TextInspectionReportsEmail.Location = New System.Drawing.Point(262, 304)
        Me.TextInspectionReportsEmail.Name = "TextInspectionReportsEmail"
        Me.TextInspectionReportsEmail.Size = New System.Drawing.Size(224, 20)
        Me.TextInspectionReportsEmail.TabIndex = 18
        '
        'CheckEmailCustomerOnUpload
        '
        Me.CheckEmailCustomerOnUpload.AutoSize = True
        Me.CheckEmailCustomerOnUpload.Enabled = False
        Me.CheckEmailCustomerOnUpload.Location = New System.Drawing.Point(262, 332)
        Me.CheckEmailCustomerOnUpload.Name = "CheckEmailCustomerOnUpload"
        Me.CheckEmailCustomerOnUpload.TabIndex = 19
        Me.CheckEmailCustomerOnUpload.Text = "E-mail customer on upload"
        Me.CheckEmailCustomerOnUpload.UseVisualStyleBackColor = True
        '
        'ButtonTestEmail
        '
        Me.ButtonTestEmail.Enabled = False
        Me.ButtonTestEmail.Location = New System.Drawing.Point(262, 354)
        Me.ButtonTestEmail.Name = "ButtonTestEmail"
        Me.ButtonTestEmail.Size = New System.Drawing.Size(140, 23)
        Me.ButtonTestEmail.TabIndex = 20
        Me.ButtonTestEmail.Text = "Test E-mail"
        Me.ButtonTestEmail.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.CheckGPS)
        Me.GroupBox16.Controls.Add(Me.ButtonGPS)
        Me.GroupBox16.Controls.Add(Me.CheckLC)
        Me.GroupBox16.Controls.Add(Me.ButtonLC)
        Me.GroupBox16.Controls.Add(Me.CheckMidcom)
        Me.GroupBox16.Controls.Add(Me.ButtonMidcom)
        Me.GroupBox16.Controls.Add(Me.CheckEMH)
        Me.GroupBox16.Controls.Add(Me.ButtonEMH)
        Me.GroupBox16.Controls.Add(Me.CheckEpson)
        Me.GroupBox16.Controls.Add(Me.ButtonEpson)
        Me.GroupBox16.Controls.Add(Me.CheckNeptune)
        Me.GroupBox16.Controls.Add(Me.ButtonNeptune)
        Me.GroupBox16.Controls.Add(Me.CheckIthaca)
        Me.GroupBox16.Controls.Add(Me.ButtonSelectPrinter)
        Me.GroupBox16.Location = New System.Drawing.Point(502, 6)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(240, 226)
        Me.GroupBox16.TabIndex = 21
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Devices"
        '
        'CheckGPS
        '
        Me.CheckGPS.AutoSize = True
        Me.CheckGPS.Location = New System.Drawing.Point(8, 24)
        Me.CheckGPS.Name = "CheckGPS"
        Me.CheckGPS.TabIndex = 0
        Me.CheckGPS.Text = "GPS"
        Me.CheckGPS.UseVisualStyleBackColor = True
        '
        'ButtonGPS
        '
        Me.ButtonGPS.Enabled = False
        Me.ButtonGPS.Location = New System.Drawing.Point(144, 20)
        Me.ButtonGPS.Name = "ButtonGPS"
        Me.ButtonGPS.Size = New System.Drawing.Size(80, 23)
        Me.ButtonGPS.TabIndex = 1
        Me.ButtonGPS.Text = "Setup..."
        Me.ButtonGPS.UseVisualStyleBackColor = True
        '
        'CheckLC
        '
        Me.CheckLC.AutoSize = True
        Me.CheckLC.Location = New System.Drawing.Point(8, 52)
        Me.CheckLC.Name = "CheckLC"
        Me.CheckLC.TabIndex = 2
        Me.CheckLC.Text = "Liquid Controls"
        Me.CheckLC.UseVisualStyleBackColor = True
        '
        'ButtonLC
        '
        Me.ButtonLC.Enabled = False
        Me.ButtonLC.Location = New System.Drawing.Point(144, 48)
        Me.ButtonLC.Name = "ButtonLC"
        Me.ButtonLC.Size = New System.Drawing.Size(80, 23)
        Me.ButtonLC.TabIndex = 3
        Me.ButtonLC.Text = "Setup..."
        Me.ButtonLC.UseVisualStyleBackColor = True
        '
        'CheckMidcom
        '
        Me.CheckMidcom.AutoSize = True
        Me.CheckMidcom.Location = New System.Drawing.Point(8, 80)
        Me.CheckMidcom.Name = "CheckMidcom"
        Me.CheckMidcom.TabIndex = 4
        Me.CheckMidcom.Text = "Midcom"
        Me.CheckMidcom.UseVisualStyleBackColor = True
        '
        'ButtonMidcom
        '
        Me.ButtonMidcom.Enabled = False
        Me.ButtonMidcom.Location = New System.Drawing.Point(144, 76)
        Me.ButtonMidcom.Name = "ButtonMidcom"
        Me.ButtonMidcom.Size = New System.Drawing.Size(80, 23)
        Me.ButtonMidcom.TabIndex = 5
        Me.ButtonMidcom.Text = "Setup..."
        Me.ButtonMidcom.UseVisualStyleBackColor = True
        '
        'CheckEMH
        '
        Me.CheckEMH.AutoSize = True
        Me.CheckEMH.Location = New System.Drawing.Point(8, 108)
        Me.CheckEMH.Name = "CheckEMH"
        Me.CheckEMH.TabIndex = 6
        Me.CheckEMH.Text = "EMH"
        Me.CheckEMH.UseVisualStyleBackColor = True
        '
        'ButtonEMH
        '
        Me.ButtonEMH.Enabled = False
        Me.ButtonEMH.Location = New System.Drawing.Point(144, 104)
        Me.ButtonEMH.Name = "ButtonEMH"
        Me.ButtonEMH.Size = New System.Drawing.Size(80, 23)
        Me.ButtonEMH.TabIndex = 7
        Me.ButtonEMH.Text = "Setup..."
        Me.ButtonEMH.UseVisualStyleBackColor = True
        '
        'CheckEpson
        '
        Me.CheckEpson.AutoSize = True
        Me.CheckEpson.Location = New System.Drawing.Point(8, 136)
        Me.CheckEpson.Name = "CheckEpson"
        Me.CheckEpson.TabIndex = 8
        Me.CheckEpson.Text = "Epson"
        Me.CheckEpson.UseVisualStyleBackColor = True
        '
        'ButtonEpson
        '
        Me.ButtonEpson.Enabled = False
        Me.ButtonEpson.Location = New System.Drawing.Point(144, 132)
        Me.ButtonEpson.Name = "ButtonEpson"
        Me.ButtonEpson.Size = New System.Drawing.Size(80, 23)
        Me.ButtonEpson.TabIndex = 9
        Me.ButtonEpson.Text = "Setup..."
        Me.ButtonEpson.UseVisualStyleBackColor = True
        '
        'CheckNeptune
        '
        Me.CheckNeptune.AutoSize = True
        Me.CheckNeptune.Location = New System.Drawing.Point(8, 164)
        Me.CheckNeptune.Name = "CheckNeptune"
        Me.CheckNeptune.TabIndex = 10
        Me.CheckNeptune.Text = "Neptune"
        Me.CheckNeptune.UseVisualStyleBackColor = True
        '
        'ButtonNeptune
        '
        Me.ButtonNeptune.Enabled = False
        Me.ButtonNeptune.Location = New System.Drawing.Point(144, 160)
        Me.ButtonNeptune.Name = "ButtonNeptune"
        Me.ButtonNeptune.Size = New System.Drawing.Size(80, 23)
        Me.ButtonNeptune.TabIndex = 11
        Me.ButtonNeptune.Text = "Setup..."
        Me.ButtonNeptune.UseVisualStyleBackColor = True
        '
        'CheckIthaca
        '
        Me.CheckIthaca.AutoSize = True
        Me.CheckIthaca.Location = New System.Drawing.Point(8, 192)
        Me.CheckIthaca.Name = "CheckIthaca"
        Me.CheckIthaca.TabIndex = 12
        Me.CheckIthaca.Text = "Ithaca"
        Me.CheckIthaca.UseVisualStyleBackColor = True
        '
        'ButtonSelectPrinter
        '
        Me.ButtonSelectPrinter.Enabled = False
        Me.ButtonSelectPrinter.Location = New System.Drawing.Point(144, 188)
        Me.ButtonSelectPrinter.Name = "ButtonSelectPrinter"
        Me.ButtonSelectPrinter.Size = New System.Drawing.Size(80, 23)
        Me.ButtonSelectPrinter.TabIndex = 13
        Me.ButtonSelectPrinter.Text = "Printer..."
        Me.ButtonSelectPrinter.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CheckEnableNucomm)
        Me.GroupBox6.Controls.Add(Me.TextNucommFolder)
        Me.GroupBox6.Controls.Add(Me.ButtonBrowseNucomm)
        Me.GroupBox6.Location = New System.Drawing.Point(502, 238)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(240, 78)
        Me.GroupBox6.TabIndex = 22
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Nucomm"
        '
        'CheckEnableNucomm
        '
        Me.CheckEnableNucomm.AutoSize = True
        Me.CheckEnableNucomm.Location = New System.Drawing.Point(8, 22)
        Me.CheckEnableNucomm.Name = "CheckEnableNucomm"
        Me.CheckEnableNucomm.TabIndex = 0
        Me.CheckEnableNucomm.Text = "Enable Nucomm"
        Me.CheckEnableNucomm.UseVisualStyleBackColor = True
        '
        'TextNucommFolder
        '
        Me.TextNucommFolder.Enabled = False
        Me.TextNucommFolder.Location = New System.Drawing.Point(8, 42)
        Me.TextNucommFolder.Name = "TextNucommFolder"
        Me.TextNucommFolder.Size = New System.Drawing.Size(192, 20)
        Me.TextNucommFolder.TabIndex = 1
        '
        'ButtonBrowseNucomm
        '
        Me.ButtonBrowseNucomm.Enabled = False
        Me.ButtonBrowseNucomm.Location = New System.Drawing.Point(204, 41)
        Me.ButtonBrowseNucomm.Name = "ButtonBrowseNucomm"
        Me.ButtonBrowseNucomm.Size = New System.Drawing.Size(24, 22)
        Me.ButtonBrowseNucomm.TabIndex = 2
        Me.ButtonBrowseNucomm.Text = "..."
        Me.ButtonBrowseNucomm.UseVisualStyleBackColor = True
        '
        'CheckHideDelivered
        '
        Me.CheckHideDelivered.AutoSize = True
        Me.CheckHideDelivered.Location = New System.Drawing.Point(758, 8)
        Me.CheckHideDelivered.Name = "CheckHideDelivered"
        Me.CheckHideDelivered.TabIndex = 23
        Me.CheckHideDelivered.Text = "Hide delivered calls"
        Me.CheckHideDelivered.UseVisualStyleBackColor = True
        '
        'CheckHideTankOverride
        '
        Me.CheckHideTankOverride.AutoSize = True
        Me.CheckHideTankOverride.Location = New System.Drawing.Point(758, 30)
        Me.CheckHideTankOverride.Name = "CheckHideTankOverride"
        Me.CheckHideTankOverride.TabIndex = 24
        Me.CheckHideTankOverride.Text = "Hide tank override"
        Me.CheckHideTankOverride.UseVisualStyleBackColor = True
        '
        'CheckSkipTransfer
        '
        Me.CheckSkipTransfer.AutoSize = True
        Me.CheckSkipTransfer.Location = New System.Drawing.Point(758, 52)
        Me.CheckSkipTransfer.Name = "CheckSkipTransfer"
        Me.CheckSkipTransfer.TabIndex = 25
        Me.CheckSkipTransfer.Text = "Skip transfer accounts"
        Me.CheckSkipTransfer.UseVisualStyleBackColor = True
        '
        'CheckSplitTankDesc
        '
        Me.CheckSplitTankDesc.AutoSize = True
        Me.CheckSplitTankDesc.Location = New System.Drawing.Point(758, 74)
        Me.CheckSplitTankDesc.Name = "CheckSplitTankDesc"
        Me.CheckSplitTankDesc.TabIndex = 26
        Me.CheckSplitTankDesc.Text = "Split tank description"
        Me.CheckSplitTankDesc.UseVisualStyleBackColor = True
        '
        'CheckOpenTankDeliveryDoc
        '
        Me.CheckOpenTankDeliveryDoc.AutoSize = True
        Me.CheckOpenTankDeliveryDoc.Location = New System.Drawing.Point(758, 96)
        Me.CheckOpenTankDeliveryDoc.Name = "CheckOpenTankDeliveryDoc"
        Me.CheckOpenTankDeliveryDoc.TabIndex = 27
        Me.CheckOpenTankDeliveryDoc.Text = "Leave tank open on delivery documents"
        Me.CheckOpenTankDeliveryDoc.UseVisualStyleBackColor = True
        '
        'CheckOverLimit
        '
        Me.CheckOverLimit.AutoSize = True
        Me.CheckOverLimit.Location = New System.Drawing.Point(758, 118)
        Me.CheckOverLimit.Name = "CheckOverLimit"
        Me.CheckOverLimit.TabIndex = 28
        Me.CheckOverLimit.Text = "Show customer over limit"
        Me.CheckOverLimit.UseVisualStyleBackColor = True
        '
        'CheckOver90
        '
        Me.CheckOver90.AutoSize = True
        Me.CheckOver90.Location = New System.Drawing.Point(758, 140)
        Me.CheckOver90.Name = "CheckOver90"
        Me.CheckOver90.TabIndex = 29
        Me.CheckOver90.Text = "Show over 90 days"
        Me.CheckOver90.UseVisualStyleBackColor = True
        '
        'CheckSniffTest
        '
        Me.CheckSniffTest.AutoSize = True
        Me.CheckSniffTest.Location = New System.Drawing.Point(758, 162)
        Me.CheckSniffTest.Name = "CheckSniffTest"
        Me.CheckSniffTest.TabIndex = 30
        Me.CheckSniffTest.Text = "Sniff test"
        Me.CheckSniffTest.UseVisualStyleBackColor = True
        '
        'CheckBeginingPercent
        '
        Me.CheckBeginingPercent.AutoSize = True
        Me.CheckBeginingPercent.Location = New System.Drawing.Point(758, 184)
        Me.CheckBeginingPercent.Name = "CheckBeginingPercent"
        Me.CheckBeginingPercent.TabIndex = 31
        Me.CheckBeginingPercent.Text = "Require beginning percent"
        Me.CheckBeginingPercent.Visible = False
        Me.CheckBeginingPercent.UseVisualStyleBackColor = True
        '
        'CheckFastDI
        '
        Me.CheckFastDI.AutoSize = True
        Me.CheckFastDI.Location = New System.Drawing.Point(758, 206)
        Me.CheckFastDI.Name = "CheckFastDI"
        Me.CheckFastDI.TabIndex = 32
        Me.CheckFastDI.Text = "Faster delivery and invoicing"
        Me.CheckFastDI.UseVisualStyleBackColor = True
        '
        'CheckPassGallons
        '
        Me.CheckPassGallons.AutoSize = True
        Me.CheckPassGallons.Location = New System.Drawing.Point(758, 228)
        Me.CheckPassGallons.Name = "CheckPassGallons"
        Me.CheckPassGallons.TabIndex = 33
        Me.CheckPassGallons.Text = "Pass gallons to driver"
        Me.CheckPassGallons.UseVisualStyleBackColor = True
        '
        'CheckSplits
        '
        Me.CheckSplits.AutoSize = True
        Me.CheckSplits.Location = New System.Drawing.Point(758, 250)
        Me.CheckSplits.Name = "CheckSplits"
        Me.CheckSplits.TabIndex = 34
        Me.CheckSplits.Text = "Use splits"
        Me.CheckSplits.UseVisualStyleBackColor = True
        '
        'CheckDeliveryMap
        '
        Me.CheckDeliveryMap.AutoSize = True
        Me.CheckDeliveryMap.Location = New System.Drawing.Point(758, 272)
        Me.CheckDeliveryMap.Name = "CheckDeliveryMap"
        Me.CheckDeliveryMap.TabIndex = 35
        Me.CheckDeliveryMap.Text = "Delivery map"
        Me.CheckDeliveryMap.UseVisualStyleBackColor = True
        '
        'CheckHideAccountInfo
        '
        Me.CheckHideAccountInfo.AutoSize = True
        Me.CheckHideAccountInfo.Location = New System.Drawing.Point(758, 294)
        Me.CheckHideAccountInfo.Name = "CheckHideAccountInfo"
        Me.CheckHideAccountInfo.TabIndex = 36
        Me.CheckHideAccountInfo.Text = "Hide account information"
        Me.CheckHideAccountInfo.Visible = False
        Me.CheckHideAccountInfo.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(848, 588)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(80, 25)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(934, 588)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(80, 25)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'dl_item
        '
        Me.dl_item.DataPropertyName = "dl_item"
        Me.dl_item.HeaderText = "Item"
        Me.dl_item.Width = 100
        Me.dl_item.Name = "dl_item"
        '
        'dl_desc
        '
        Me.dl_desc.HeaderText = "Description"
        Me.dl_desc.Width = 200
        Me.dl_desc.Name = "dl_desc"
        '
        'dl_rate
        '
        Me.dl_rate.DataPropertyName = "dl_rate"
        Me.dl_rate.HeaderText = "Rate"
        Me.dl_rate.Width = 70
        Me.dl_rate.Name = "dl_rate"
        '
        'dl_percent
        '
        Me.dl_percent.DataPropertyName = "dl_percent"
        Me.dl_percent.HeaderText = "Percent"
        Me.dl_percent.Width = 70
        Me.dl_percent.Name = "dl_percent"
        '
        'ErrPro
        '
        Me.ErrPro.ContainerControl = Me
        '
        'Data
        '
        Me.Data.DataSetName = "data"
        Me.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Discount_linesBindingSource
        '
        Me.Discount_linesBindingSource.DataMember = "discount_lines"
        Me.Discount_linesBindingSource.DataSource = Me.Data
        '
        'Discount_linesTableAdapter
        '
        Me.Discount_linesTableAdapter.ClearBeforeFill = True
        '
        'EnergySettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(1032, 625)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EnergySettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Energy Settings"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupDefaults.ResumeLayout(False)
        Me.GroupDefaults.PerformLayout()
        Me.GroupPrinterSettings.ResumeLayout(False)
        Me.GroupPrinterSettings.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.GroupBoxInterfaces.ResumeLayout(False)
        Me.GroupBoxInterfaces.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.DataGridDiscounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Discount_linesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxInterfaces As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TextCom8 As System.Windows.Forms.TextBox
    Friend WithEvents TextCom7 As System.Windows.Forms.TextBox
    Friend WithEvents TextCom6 As System.Windows.Forms.TextBox
    Friend WithEvents TextCom5 As System.Windows.Forms.TextBox
    Friend WithEvents TextCom4 As System.Windows.Forms.TextBox
    Friend WithEvents TextCom3 As System.Windows.Forms.TextBox
    Friend WithEvents TextCom2 As System.Windows.Forms.TextBox
    Friend WithEvents TextCom1 As System.Windows.Forms.TextBox
    Friend WithEvents TextUpdateFrequency As System.Windows.Forms.TextBox
    Friend WithEvents CheckNIPC As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonBrowseNucomm As System.Windows.Forms.Button
    Friend WithEvents TextNucommFolder As System.Windows.Forms.TextBox
    Friend WithEvents CheckEnableNucomm As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckIthaca As CheckBox
    Friend WithEvents ButtonGPS As Button
    Friend WithEvents CheckEMH As CheckBox
    Friend WithEvents ButtonLC As Button
    Friend WithEvents CheckGPS As CheckBox
    Friend WithEvents ButtonEpson As Button
    Friend WithEvents ButtonEMH As Button
    Friend WithEvents CheckLC As CheckBox
    Friend WithEvents ButtonMidcom As Button
    Friend WithEvents CheckMidcom As CheckBox
    Friend WithEvents CheckEpson As CheckBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents TextCashDisc As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TextCashRate As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents ButtonCash As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents TextDiscPercent As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents CheckXoverDiscounts As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonDiscountDelete As System.Windows.Forms.Button
    Friend WithEvents ButtonDiscountAdd As System.Windows.Forms.Button
    Friend WithEvents TextDiscItem As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextDiscRate As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ButtonDisc As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextDepositItem As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextDepositRate As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextDepositTerm As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ButtonLookupItem1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckCapContracts As System.Windows.Forms.CheckBox
    Friend WithEvents CheckNoItemReplace As CheckBox
End Class
