<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GeneralSettings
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label25 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GeneralSettings))
        Me.ButtonImport = New System.Windows.Forms.Button()
        Me.ButtonExport = New System.Windows.Forms.Button()
        Me.ButtonApply = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextSplitDepts = New System.Windows.Forms.TextBox()
        Me.CheckSplitDepts = New System.Windows.Forms.CheckBox()
        Me.TextPayTypeRestrictions = New System.Windows.Forms.TextBox()
        Me.CheckPaytypes = New System.Windows.Forms.CheckBox()
        Me.Checkv81 = New System.Windows.Forms.CheckBox()
        Me.TextEnergyItems = New System.Windows.Forms.TextBox()
        Me.CheckEnergyOnly = New System.Windows.Forms.CheckBox()
        Me.CheckAldeRiaV8 = New System.Windows.Forms.CheckBox()
        Me.TextContractRestrictions = New System.Windows.Forms.TextBox()
        Me.CheckUseContractRestrictions = New System.Windows.Forms.CheckBox()
        Me.CheckAldeRiaVersion7 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextCustomerRestrictions = New System.Windows.Forms.TextBox()
        Me.CheckUseCustomerRestrictions = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ComboItemSelect = New System.Windows.Forms.ComboBox()
        Me.TextLib = New System.Windows.Forms.TextBox()
        Me.ComboCustomerSelect = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TextSecondary = New System.Windows.Forms.TextBox()
        Me.TextIseries = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckRequireShiftInfo = New System.Windows.Forms.CheckBox()
        Me.CheckPriceLevelsForSalesLoc = New System.Windows.Forms.CheckBox()
        Me.CheckUpAndDown = New System.Windows.Forms.CheckBox()
        Me.CheckPromptForDriver = New System.Windows.Forms.CheckBox()
        Me.CheckCheckForUpdates = New System.Windows.Forms.CheckBox()
        Me.CheckAutoSync = New System.Windows.Forms.CheckBox()
        Me.CheckTaxesByLocation = New System.Windows.Forms.CheckBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.TextHeaderSpaces = New System.Windows.Forms.TextBox()
        Me.CheckCustomHeader = New System.Windows.Forms.CheckBox()
        Me.ButtonEnergySettings = New System.Windows.Forms.Button()
        Me.ButtonAgronomySettings = New System.Windows.Forms.Button()
        Me.ButtonSetPassword = New System.Windows.Forms.Button()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.TextLocSalesTax = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextSalesLoc = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ButtonBillThru = New System.Windows.Forms.Button()
        Me.TextInvLocRange = New System.Windows.Forms.TextBox()
        Me.TextInvLoc = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.ButtonBrowseLogo = New System.Windows.Forms.Button()
        Me.TextLogoFile = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextState = New System.Windows.Forms.TextBox()
        Me.TextPhone = New System.Windows.Forms.TextBox()
        Me.TextCompanyName = New System.Windows.Forms.TextBox()
        Me.TextLocationName = New System.Windows.Forms.TextBox()
        Me.TextAddress1 = New System.Windows.Forms.TextBox()
        Me.TextAddress2 = New System.Windows.Forms.TextBox()
        Me.TextCity = New System.Windows.Forms.TextBox()
        Me.TextZip = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.XMLSettings = New System.Windows.Forms.TabPage()
        Me.GroupXML = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextXMLSynch = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CheckEnableXML = New System.Windows.Forms.CheckBox()
        Me.TextXMLPath = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ErrPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label1 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Label25 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.XMLSettings.SuspendLayout()
        Me.GroupXML.SuspendLayout()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(11, 88)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(48, 13)
        Label3.TabIndex = 4
        Label3.Text = "Address:"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(11, 140)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(77, 13)
        Label4.TabIndex = 7
        Label4.Text = "City/State/Zip:"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(11, 53)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(82, 13)
        Label2.TabIndex = 2
        Label2.Text = "Location Name:"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(11, 175)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(41, 13)
        Label7.TabIndex = 11
        Label7.Text = "Phone:"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(11, 27)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(85, 13)
        Label1.TabIndex = 0
        Label1.Text = "Company Name:"
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(18, 31)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(81, 13)
        Label8.TabIndex = 2
        Label8.Text = "iSeries IP/URL:"
        '
        'Label25
        '
        Label25.AutoSize = True
        Label25.Location = New System.Drawing.Point(18, 57)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(74, 13)
        Label25.TabIndex = 4
        Label25.Text = "Secondary IP:"
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.Location = New System.Drawing.Point(18, 86)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(41, 13)
        Label9.TabIndex = 6
        Label9.Text = "Library:"
        '
        'ButtonImport
        '
        Me.ButtonImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonImport.Location = New System.Drawing.Point(93, 555)
        Me.ButtonImport.Name = "ButtonImport"
        Me.ButtonImport.Size = New System.Drawing.Size(75, 23)
        Me.ButtonImport.TabIndex = 2
        Me.ButtonImport.Text = "&Import"
        Me.ButtonImport.UseVisualStyleBackColor = True
        '
        'ButtonExport
        '
        Me.ButtonExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonExport.Location = New System.Drawing.Point(12, 555)
        Me.ButtonExport.Name = "ButtonExport"
        Me.ButtonExport.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExport.TabIndex = 1
        Me.ButtonExport.Text = "&Export"
        Me.ButtonExport.UseVisualStyleBackColor = True
        '
        'ButtonApply
        '
        Me.ButtonApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonApply.Location = New System.Drawing.Point(587, 555)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(75, 23)
        Me.ButtonApply.TabIndex = 5
        Me.ButtonApply.Text = "&Apply"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(506, 555)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(425, 555)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 3
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox7)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(8)
        Me.TabPage1.Size = New System.Drawing.Size(642, 511)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General Information"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextSplitDepts)
        Me.GroupBox2.Controls.Add(Me.CheckSplitDepts)
        Me.GroupBox2.Controls.Add(Me.TextPayTypeRestrictions)
        Me.GroupBox2.Controls.Add(Me.CheckPaytypes)
        Me.GroupBox2.Controls.Add(Me.Checkv81)
        Me.GroupBox2.Controls.Add(Me.TextEnergyItems)
        Me.GroupBox2.Controls.Add(Me.CheckEnergyOnly)
        Me.GroupBox2.Controls.Add(Me.CheckAldeRiaV8)
        Me.GroupBox2.Controls.Add(Me.TextContractRestrictions)
        Me.GroupBox2.Controls.Add(Me.CheckUseContractRestrictions)
        Me.GroupBox2.Controls.Add(Me.CheckAldeRiaVersion7)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.TextCustomerRestrictions)
        Me.GroupBox2.Controls.Add(Me.CheckUseCustomerRestrictions)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.ComboItemSelect)
        Me.GroupBox2.Controls.Add(Me.TextLib)
        Me.GroupBox2.Controls.Add(Me.ComboCustomerSelect)
        Me.GroupBox2.Controls.Add(Me.Label38)
        Me.GroupBox2.Controls.Add(Label9)
        Me.GroupBox2.Controls.Add(Label25)
        Me.GroupBox2.Controls.Add(Me.TextSecondary)
        Me.GroupBox2.Controls.Add(Me.TextIseries)
        Me.GroupBox2.Controls.Add(Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(334, 11)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox2.Size = New System.Drawing.Size(297, 302)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Connection Info"
        '
        'TextSplitDepts
        '
        Me.TextSplitDepts.Enabled = False
        Me.TextSplitDepts.Location = New System.Drawing.Point(246, 112)
        Me.TextSplitDepts.Name = "TextSplitDepts"
        Me.TextSplitDepts.Size = New System.Drawing.Size(47, 20)
        Me.TextSplitDepts.TabIndex = 18
        '
        'CheckSplitDepts
        '
        Me.CheckSplitDepts.AutoSize = True
        Me.CheckSplitDepts.Location = New System.Drawing.Point(167, 114)
        Me.CheckSplitDepts.Name = "CheckSplitDepts"
        Me.CheckSplitDepts.Size = New System.Drawing.Size(72, 17)
        Me.CheckSplitDepts.TabIndex = 17
        Me.CheckSplitDepts.Text = "Split Dept"
        Me.CheckSplitDepts.UseVisualStyleBackColor = True
        '
        'TextPayTypeRestrictions
        '
        Me.TextPayTypeRestrictions.Enabled = False
        Me.TextPayTypeRestrictions.Location = New System.Drawing.Point(114, 182)
        Me.TextPayTypeRestrictions.Name = "TextPayTypeRestrictions"
        Me.TextPayTypeRestrictions.Size = New System.Drawing.Size(47, 20)
        Me.TextPayTypeRestrictions.TabIndex = 16
        Me.TextPayTypeRestrictions.Visible = False
        '
        'CheckPaytypes
        '
        Me.CheckPaytypes.AutoSize = True
        Me.CheckPaytypes.Location = New System.Drawing.Point(11, 182)
        Me.CheckPaytypes.Name = "CheckPaytypes"
        Me.CheckPaytypes.Size = New System.Drawing.Size(76, 17)
        Me.CheckPaytypes.TabIndex = 15
        Me.CheckPaytypes.Text = "Pay Types"
        Me.CheckPaytypes.UseVisualStyleBackColor = True
        Me.CheckPaytypes.Visible = False
        '
        'Checkv81
        '
        Me.Checkv81.AutoSize = True
        Me.Checkv81.Location = New System.Drawing.Point(239, 79)
        Me.Checkv81.Name = "Checkv81"
        Me.Checkv81.Size = New System.Drawing.Size(60, 17)
        Me.Checkv81.TabIndex = 14
        Me.Checkv81.Text = "Ver. 81"
        Me.Checkv81.UseVisualStyleBackColor = True
        '
        'TextEnergyItems
        '
        Me.TextEnergyItems.Enabled = False
        Me.TextEnergyItems.Location = New System.Drawing.Point(114, 111)
        Me.TextEnergyItems.Name = "TextEnergyItems"
        Me.TextEnergyItems.Size = New System.Drawing.Size(47, 20)
        Me.TextEnergyItems.TabIndex = 6
        Me.TextEnergyItems.Visible = False
        '
        'CheckEnergyOnly
        '
        Me.CheckEnergyOnly.AutoSize = True
        Me.CheckEnergyOnly.Location = New System.Drawing.Point(21, 114)
        Me.CheckEnergyOnly.Name = "CheckEnergyOnly"
        Me.CheckEnergyOnly.Size = New System.Drawing.Size(87, 17)
        Me.CheckEnergyOnly.TabIndex = 5
        Me.CheckEnergyOnly.Text = "Energy Items"
        Me.CheckEnergyOnly.UseVisualStyleBackColor = True
        Me.CheckEnergyOnly.Visible = False
        '
        'CheckAldeRiaV8
        '
        Me.CheckAldeRiaV8.AutoSize = True
        Me.CheckAldeRiaV8.Location = New System.Drawing.Point(239, 56)
        Me.CheckAldeRiaV8.Name = "CheckAldeRiaV8"
        Me.CheckAldeRiaV8.Size = New System.Drawing.Size(54, 17)
        Me.CheckAldeRiaV8.TabIndex = 3
        Me.CheckAldeRiaV8.Text = "Ver. 8"
        Me.CheckAldeRiaV8.UseVisualStyleBackColor = True
        '
        'TextContractRestrictions
        '
        Me.TextContractRestrictions.Enabled = False
        Me.TextContractRestrictions.Location = New System.Drawing.Point(114, 160)
        Me.TextContractRestrictions.Name = "TextContractRestrictions"
        Me.TextContractRestrictions.Size = New System.Drawing.Size(47, 20)
        Me.TextContractRestrictions.TabIndex = 10
        Me.TextContractRestrictions.Visible = False
        '
        'CheckUseContractRestrictions
        '
        Me.CheckUseContractRestrictions.AutoSize = True
        Me.CheckUseContractRestrictions.Location = New System.Drawing.Point(11, 160)
        Me.CheckUseContractRestrictions.Name = "CheckUseContractRestrictions"
        Me.CheckUseContractRestrictions.Size = New System.Drawing.Size(98, 17)
        Me.CheckUseContractRestrictions.TabIndex = 9
        Me.CheckUseContractRestrictions.Text = "Contract Types"
        Me.CheckUseContractRestrictions.UseVisualStyleBackColor = True
        Me.CheckUseContractRestrictions.Visible = False
        '
        'CheckAldeRiaVersion7
        '
        Me.CheckAldeRiaVersion7.AutoSize = True
        Me.CheckAldeRiaVersion7.Location = New System.Drawing.Point(239, 30)
        Me.CheckAldeRiaVersion7.Name = "CheckAldeRiaVersion7"
        Me.CheckAldeRiaVersion7.Size = New System.Drawing.Size(54, 17)
        Me.CheckAldeRiaVersion7.TabIndex = 1
        Me.CheckAldeRiaVersion7.Text = "Ver. 7"
        Me.CheckAldeRiaVersion7.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 213)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(227, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "(separate with comma no spaces, i.e. 1,5,9,15)"
        '
        'TextCustomerRestrictions
        '
        Me.TextCustomerRestrictions.Enabled = False
        Me.TextCustomerRestrictions.Location = New System.Drawing.Point(114, 134)
        Me.TextCustomerRestrictions.Name = "TextCustomerRestrictions"
        Me.TextCustomerRestrictions.Size = New System.Drawing.Size(47, 20)
        Me.TextCustomerRestrictions.TabIndex = 8
        '
        'CheckUseCustomerRestrictions
        '
        Me.CheckUseCustomerRestrictions.AutoSize = True
        Me.CheckUseCustomerRestrictions.Location = New System.Drawing.Point(11, 137)
        Me.CheckUseCustomerRestrictions.Name = "CheckUseCustomerRestrictions"
        Me.CheckUseCustomerRestrictions.Size = New System.Drawing.Size(103, 17)
        Me.CheckUseCustomerRestrictions.TabIndex = 7
        Me.CheckUseCustomerRestrictions.Text = "Customer Codes"
        Me.CheckUseCustomerRestrictions.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(18, 273)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(35, 13)
        Me.Label28.TabIndex = 13
        Me.Label28.Text = "Items:"
        '
        'ComboItemSelect
        '
        Me.ComboItemSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboItemSelect.FormattingEnabled = True
        Me.ComboItemSelect.Items.AddRange(New Object() {"All items in master file", "Only items in inventory location"})
        Me.ComboItemSelect.Location = New System.Drawing.Point(105, 270)
        Me.ComboItemSelect.Name = "ComboItemSelect"
        Me.ComboItemSelect.Size = New System.Drawing.Size(177, 21)
        Me.ComboItemSelect.TabIndex = 12
        '
        'TextLib
        '
        Me.TextLib.Location = New System.Drawing.Point(105, 83)
        Me.TextLib.Name = "TextLib"
        Me.TextLib.Size = New System.Drawing.Size(128, 20)
        Me.TextLib.TabIndex = 4
        '
        'ComboCustomerSelect
        '
        Me.ComboCustomerSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCustomerSelect.FormattingEnabled = True
        Me.ComboCustomerSelect.Items.AddRange(New Object() {"All", "Energy", "Select 1", "Select 2", "Select 3", "Select 4", "Select 5", "Select 6", "Select 7", "Select 8", "Select 9", "Select 10", "Select 11", "Select 12", "Select 13", "Select 14", "Select 15"})
        Me.ComboCustomerSelect.Location = New System.Drawing.Point(105, 238)
        Me.ComboCustomerSelect.Name = "ComboCustomerSelect"
        Me.ComboCustomerSelect.Size = New System.Drawing.Size(177, 21)
        Me.ComboCustomerSelect.TabIndex = 11
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(18, 242)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(59, 13)
        Me.Label38.TabIndex = 11
        Me.Label38.Text = "Customers:"
        '
        'TextSecondary
        '
        Me.TextSecondary.Location = New System.Drawing.Point(105, 54)
        Me.TextSecondary.Name = "TextSecondary"
        Me.TextSecondary.Size = New System.Drawing.Size(128, 20)
        Me.TextSecondary.TabIndex = 2
        '
        'TextIseries
        '
        Me.TextIseries.Location = New System.Drawing.Point(105, 28)
        Me.TextIseries.Name = "TextIseries"
        Me.TextIseries.Size = New System.Drawing.Size(128, 20)
        Me.TextIseries.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckRequireShiftInfo)
        Me.GroupBox1.Controls.Add(Me.CheckPriceLevelsForSalesLoc)
        Me.GroupBox1.Controls.Add(Me.CheckUpAndDown)
        Me.GroupBox1.Controls.Add(Me.CheckPromptForDriver)
        Me.GroupBox1.Controls.Add(Me.CheckCheckForUpdates)
        Me.GroupBox1.Controls.Add(Me.CheckAutoSync)
        Me.GroupBox1.Controls.Add(Me.CheckTaxesByLocation)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Controls.Add(Me.TextHeaderSpaces)
        Me.GroupBox1.Controls.Add(Me.CheckCustomHeader)
        Me.GroupBox1.Controls.Add(Me.ButtonEnergySettings)
        Me.GroupBox1.Controls.Add(Me.ButtonAgronomySettings)
        Me.GroupBox1.Controls.Add(Me.ButtonSetPassword)
        Me.GroupBox1.Controls.Add(Me.Label56)
        Me.GroupBox1.Controls.Add(Me.TextLocSalesTax)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.TextSalesLoc)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.ButtonBillThru)
        Me.GroupBox1.Controls.Add(Me.TextInvLocRange)
        Me.GroupBox1.Controls.Add(Me.TextInvLoc)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 319)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(620, 181)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Other Options"
        '
        'CheckRequireShiftInfo
        '
        Me.CheckRequireShiftInfo.AutoSize = True
        Me.CheckRequireShiftInfo.Enabled = False
        Me.CheckRequireShiftInfo.Location = New System.Drawing.Point(17, 125)
        Me.CheckRequireShiftInfo.Name = "CheckRequireShiftInfo"
        Me.CheckRequireShiftInfo.Size = New System.Drawing.Size(149, 17)
        Me.CheckRequireShiftInfo.TabIndex = 17
        Me.CheckRequireShiftInfo.Text = "Require Driver Information"
        Me.CheckRequireShiftInfo.UseVisualStyleBackColor = True
        '
        'CheckPriceLevelsForSalesLoc
        '
        Me.CheckPriceLevelsForSalesLoc.AutoSize = True
        Me.CheckPriceLevelsForSalesLoc.Location = New System.Drawing.Point(147, 102)
        Me.CheckPriceLevelsForSalesLoc.Name = "CheckPriceLevelsForSalesLoc"
        Me.CheckPriceLevelsForSalesLoc.Size = New System.Drawing.Size(213, 17)
        Me.CheckPriceLevelsForSalesLoc.TabIndex = 6
        Me.CheckPriceLevelsForSalesLoc.Text = "Only show price levels for sales location"
        Me.CheckPriceLevelsForSalesLoc.UseVisualStyleBackColor = True
        '
        'CheckUpAndDown
        '
        Me.CheckUpAndDown.AutoSize = True
        Me.CheckUpAndDown.Location = New System.Drawing.Point(381, 119)
        Me.CheckUpAndDown.Name = "CheckUpAndDown"
        Me.CheckUpAndDown.Size = New System.Drawing.Size(152, 17)
        Me.CheckUpAndDown.TabIndex = 12
        Me.CheckUpAndDown.Text = "Download when uploading"
        Me.CheckUpAndDown.UseVisualStyleBackColor = True
        '
        'CheckPromptForDriver
        '
        Me.CheckPromptForDriver.AutoSize = True
        Me.CheckPromptForDriver.Location = New System.Drawing.Point(11, 102)
        Me.CheckPromptForDriver.Name = "CheckPromptForDriver"
        Me.CheckPromptForDriver.Size = New System.Drawing.Size(125, 17)
        Me.CheckPromptForDriver.TabIndex = 5
        Me.CheckPromptForDriver.Text = "Prompt for Driver info"
        Me.CheckPromptForDriver.UseVisualStyleBackColor = True
        '
        'CheckCheckForUpdates
        '
        Me.CheckCheckForUpdates.AutoSize = True
        Me.CheckCheckForUpdates.Location = New System.Drawing.Point(381, 97)
        Me.CheckCheckForUpdates.Name = "CheckCheckForUpdates"
        Me.CheckCheckForUpdates.Size = New System.Drawing.Size(177, 17)
        Me.CheckCheckForUpdates.TabIndex = 11
        Me.CheckCheckForUpdates.Text = "Automatically check for updates"
        Me.CheckCheckForUpdates.UseVisualStyleBackColor = True
        '
        'CheckAutoSync
        '
        Me.CheckAutoSync.AutoSize = True
        Me.CheckAutoSync.Location = New System.Drawing.Point(381, 74)
        Me.CheckAutoSync.Name = "CheckAutoSync"
        Me.CheckAutoSync.Size = New System.Drawing.Size(190, 17)
        Me.CheckAutoSync.TabIndex = 10
        Me.CheckAutoSync.Text = "Auto-load sync on program start-up"
        Me.CheckAutoSync.UseVisualStyleBackColor = True
        '
        'CheckTaxesByLocation
        '
        Me.CheckTaxesByLocation.AutoSize = True
        Me.CheckTaxesByLocation.Location = New System.Drawing.Point(174, 78)
        Me.CheckTaxesByLocation.Name = "CheckTaxesByLocation"
        Me.CheckTaxesByLocation.Size = New System.Drawing.Size(185, 17)
        Me.CheckTaxesByLocation.TabIndex = 4
        Me.CheckTaxesByLocation.Text = "Only show taxes for sales location"
        Me.CheckTaxesByLocation.UseVisualStyleBackColor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(378, 54)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(181, 13)
        Me.Label54.TabIndex = 9
        Me.Label54.Text = "Number of blank spaces before print:"
        '
        'TextHeaderSpaces
        '
        Me.TextHeaderSpaces.Enabled = False
        Me.TextHeaderSpaces.Location = New System.Drawing.Point(565, 50)
        Me.TextHeaderSpaces.Name = "TextHeaderSpaces"
        Me.TextHeaderSpaces.Size = New System.Drawing.Size(33, 20)
        Me.TextHeaderSpaces.TabIndex = 8
        '
        'CheckCustomHeader
        '
        Me.CheckCustomHeader.AutoSize = True
        Me.CheckCustomHeader.Location = New System.Drawing.Point(381, 27)
        Me.CheckCustomHeader.Name = "CheckCustomHeader"
        Me.CheckCustomHeader.Size = New System.Drawing.Size(224, 17)
        Me.CheckCustomHeader.TabIndex = 7
        Me.CheckCustomHeader.Text = "Using preprinted (custom) invoice headers"
        Me.CheckCustomHeader.UseVisualStyleBackColor = True
        '
        'ButtonEnergySettings
        '
        Me.ButtonEnergySettings.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonEnergySettings.Location = New System.Drawing.Point(147, 142)
        Me.ButtonEnergySettings.Name = "ButtonEnergySettings"
        Me.ButtonEnergySettings.Size = New System.Drawing.Size(130, 23)
        Me.ButtonEnergySettings.TabIndex = 14
        Me.ButtonEnergySettings.Text = "Energy Settings"
        Me.ButtonEnergySettings.UseVisualStyleBackColor = True
        '
        'ButtonAgronomySettings
        '
        Me.ButtonAgronomySettings.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonAgronomySettings.Location = New System.Drawing.Point(11, 142)
        Me.ButtonAgronomySettings.Name = "ButtonAgronomySettings"
        Me.ButtonAgronomySettings.Size = New System.Drawing.Size(130, 23)
        Me.ButtonAgronomySettings.TabIndex = 13
        Me.ButtonAgronomySettings.Text = "Agronomy Settings"
        Me.ButtonAgronomySettings.UseVisualStyleBackColor = True
        Me.ButtonAgronomySettings.Visible = False
        '
        'ButtonSetPassword
        '
        Me.ButtonSetPassword.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonSetPassword.Location = New System.Drawing.Point(475, 142)
        Me.ButtonSetPassword.Name = "ButtonSetPassword"
        Me.ButtonSetPassword.Size = New System.Drawing.Size(130, 23)
        Me.ButtonSetPassword.TabIndex = 16
        Me.ButtonSetPassword.Text = "PASSWORD"
        Me.ButtonSetPassword.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(8, 79)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(101, 13)
        Me.Label56.TabIndex = 5
        Me.Label56.Text = "Sales Tax Location:"
        '
        'TextLocSalesTax
        '
        Me.TextLocSalesTax.Location = New System.Drawing.Point(124, 76)
        Me.TextLocSalesTax.Name = "TextLocSalesTax"
        Me.TextLocSalesTax.Size = New System.Drawing.Size(44, 20)
        Me.TextLocSalesTax.TabIndex = 3
        Me.TextLocSalesTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(8, 53)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 13)
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "Sales Location:"
        '
        'TextSalesLoc
        '
        Me.TextSalesLoc.Location = New System.Drawing.Point(124, 50)
        Me.TextSalesLoc.Name = "TextSalesLoc"
        Me.TextSalesLoc.Size = New System.Drawing.Size(44, 20)
        Me.TextSalesLoc.TabIndex = 2
        Me.TextSalesLoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Item Location:"
        '
        'ButtonBillThru
        '
        Me.ButtonBillThru.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonBillThru.Location = New System.Drawing.Point(283, 142)
        Me.ButtonBillThru.Name = "ButtonBillThru"
        Me.ButtonBillThru.Size = New System.Drawing.Size(130, 23)
        Me.ButtonBillThru.TabIndex = 15
        Me.ButtonBillThru.Text = "Bill-Thru Headers"
        Me.ButtonBillThru.UseVisualStyleBackColor = True
        Me.ButtonBillThru.Visible = False
        '
        'TextInvLocRange
        '
        Me.TextInvLocRange.Location = New System.Drawing.Point(174, 24)
        Me.TextInvLocRange.Name = "TextInvLocRange"
        Me.TextInvLocRange.Size = New System.Drawing.Size(44, 20)
        Me.TextInvLocRange.TabIndex = 2
        Me.TextInvLocRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextInvLocRange.Visible = False
        '
        'TextInvLoc
        '
        Me.TextInvLoc.Location = New System.Drawing.Point(124, 24)
        Me.TextInvLoc.Name = "TextInvLoc"
        Me.TextInvLoc.Size = New System.Drawing.Size(44, 20)
        Me.TextInvLoc.TabIndex = 1
        Me.TextInvLoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ButtonBrowseLogo)
        Me.GroupBox7.Controls.Add(Me.TextLogoFile)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.TextState)
        Me.GroupBox7.Controls.Add(Me.TextPhone)
        Me.GroupBox7.Controls.Add(Label1)
        Me.GroupBox7.Controls.Add(Label7)
        Me.GroupBox7.Controls.Add(Me.TextCompanyName)
        Me.GroupBox7.Controls.Add(Label2)
        Me.GroupBox7.Controls.Add(Me.TextLocationName)
        Me.GroupBox7.Controls.Add(Me.TextAddress1)
        Me.GroupBox7.Controls.Add(Label4)
        Me.GroupBox7.Controls.Add(Me.TextAddress2)
        Me.GroupBox7.Controls.Add(Label3)
        Me.GroupBox7.Controls.Add(Me.TextCity)
        Me.GroupBox7.Controls.Add(Me.TextZip)
        Me.GroupBox7.Location = New System.Drawing.Point(11, 11)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox7.Size = New System.Drawing.Size(317, 302)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Company Information"
        '
        'ButtonBrowseLogo
        '
        Me.ButtonBrowseLogo.Location = New System.Drawing.Point(281, 231)
        Me.ButtonBrowseLogo.Name = "ButtonBrowseLogo"
        Me.ButtonBrowseLogo.Size = New System.Drawing.Size(25, 23)
        Me.ButtonBrowseLogo.TabIndex = 9
        Me.ButtonBrowseLogo.Text = "..."
        Me.ButtonBrowseLogo.UseVisualStyleBackColor = True
        '
        'TextLogoFile
        '
        Me.TextLogoFile.Location = New System.Drawing.Point(11, 233)
        Me.TextLogoFile.Name = "TextLogoFile"
        Me.TextLogoFile.Size = New System.Drawing.Size(264, 20)
        Me.TextLogoFile.TabIndex = 8
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(14, 217)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(128, 13)
        Me.Label22.TabIndex = 13
        Me.Label22.Text = "Logo Image File (optional)"
        '
        'TextState
        '
        Me.TextState.Location = New System.Drawing.Point(208, 137)
        Me.TextState.MaxLength = 5
        Me.TextState.Name = "TextState"
        Me.TextState.Size = New System.Drawing.Size(30, 20)
        Me.TextState.TabIndex = 5
        '
        'TextPhone
        '
        Me.TextPhone.Location = New System.Drawing.Point(102, 172)
        Me.TextPhone.Name = "TextPhone"
        Me.TextPhone.Size = New System.Drawing.Size(100, 20)
        Me.TextPhone.TabIndex = 7
        '
        'TextCompanyName
        '
        Me.TextCompanyName.Location = New System.Drawing.Point(102, 24)
        Me.TextCompanyName.Name = "TextCompanyName"
        Me.TextCompanyName.Size = New System.Drawing.Size(195, 20)
        Me.TextCompanyName.TabIndex = 0
        '
        'TextLocationName
        '
        Me.TextLocationName.Location = New System.Drawing.Point(102, 50)
        Me.TextLocationName.Name = "TextLocationName"
        Me.TextLocationName.Size = New System.Drawing.Size(195, 20)
        Me.TextLocationName.TabIndex = 1
        '
        'TextAddress1
        '
        Me.TextAddress1.Location = New System.Drawing.Point(102, 85)
        Me.TextAddress1.Name = "TextAddress1"
        Me.TextAddress1.Size = New System.Drawing.Size(195, 20)
        Me.TextAddress1.TabIndex = 2
        '
        'TextAddress2
        '
        Me.TextAddress2.Location = New System.Drawing.Point(102, 111)
        Me.TextAddress2.Name = "TextAddress2"
        Me.TextAddress2.Size = New System.Drawing.Size(195, 20)
        Me.TextAddress2.TabIndex = 3
        '
        'TextCity
        '
        Me.TextCity.Location = New System.Drawing.Point(102, 137)
        Me.TextCity.Name = "TextCity"
        Me.TextCity.Size = New System.Drawing.Size(100, 20)
        Me.TextCity.TabIndex = 4
        '
        'TextZip
        '
        Me.TextZip.Location = New System.Drawing.Point(245, 137)
        Me.TextZip.MaxLength = 5
        Me.TextZip.Name = "TextZip"
        Me.TextZip.Size = New System.Drawing.Size(52, 20)
        Me.TextZip.TabIndex = 6
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.XMLSettings)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(650, 537)
        Me.TabControl1.TabIndex = 0
        '
        'XMLSettings
        '
        Me.XMLSettings.Controls.Add(Me.GroupXML)
        Me.XMLSettings.Location = New System.Drawing.Point(4, 22)
        Me.XMLSettings.Name = "XMLSettings"
        Me.XMLSettings.Size = New System.Drawing.Size(642, 511)
        Me.XMLSettings.TabIndex = 1
        Me.XMLSettings.Text = "XML Settings"
        Me.XMLSettings.UseVisualStyleBackColor = True
        '
        'GroupXML
        '
        Me.GroupXML.Controls.Add(Me.Label11)
        Me.GroupXML.Controls.Add(Me.TextXMLSynch)
        Me.GroupXML.Controls.Add(Me.Label6)
        Me.GroupXML.Controls.Add(Me.CheckEnableXML)
        Me.GroupXML.Controls.Add(Me.TextXMLPath)
        Me.GroupXML.Controls.Add(Me.Label10)
        Me.GroupXML.Location = New System.Drawing.Point(14, 12)
        Me.GroupXML.Name = "GroupXML"
        Me.GroupXML.Size = New System.Drawing.Size(387, 142)
        Me.GroupXML.TabIndex = 0
        Me.GroupXML.TabStop = False
        Me.GroupXML.Text = "XML Setup"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(332, 95)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 13)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "Minutes"
        '
        'TextXMLSynch
        '
        Me.TextXMLSynch.Enabled = False
        Me.TextXMLSynch.Location = New System.Drawing.Point(257, 92)
        Me.TextXMLSynch.MaxLength = 3
        Me.TextXMLSynch.Name = "TextXMLSynch"
        Me.TextXMLSynch.Size = New System.Drawing.Size(59, 20)
        Me.TextXMLSynch.TabIndex = 39
        Me.TextXMLSynch.Text = "10"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 13)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Background File Update:"
        '
        'CheckEnableXML
        '
        Me.CheckEnableXML.AutoSize = True
        Me.CheckEnableXML.Location = New System.Drawing.Point(11, 24)
        Me.CheckEnableXML.Name = "CheckEnableXML"
        Me.CheckEnableXML.Size = New System.Drawing.Size(131, 17)
        Me.CheckEnableXML.TabIndex = 37
        Me.CheckEnableXML.Text = "Enable XML Transfers"
        Me.CheckEnableXML.UseVisualStyleBackColor = True
        '
        'TextXMLPath
        '
        Me.TextXMLPath.Enabled = False
        Me.TextXMLPath.Location = New System.Drawing.Point(95, 47)
        Me.TextXMLPath.Name = "TextXMLPath"
        Me.TextXMLPath.Size = New System.Drawing.Size(281, 20)
        Me.TextXMLPath.TabIndex = 23
        Me.TextXMLPath.Text = "http://server/uwebxml/UXMLREQ.PGM"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 54)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "XML Path:"
        '
        'ErrPro
        '
        Me.ErrPro.ContainerControl = Me
        '
        'GeneralSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(674, 590)
        Me.Controls.Add(Me.ButtonApply)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonImport)
        Me.Controls.Add(Me.ButtonExport)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "GeneralSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "General Settings"
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.XMLSettings.ResumeLayout(False)
        Me.GroupXML.ResumeLayout(False)
        Me.GroupXML.PerformLayout()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonImport As System.Windows.Forms.Button
    Friend WithEvents ButtonExport As System.Windows.Forms.Button
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ComboItemSelect As System.Windows.Forms.ComboBox
    Friend WithEvents TextLib As System.Windows.Forms.TextBox
    Friend WithEvents ComboCustomerSelect As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TextSecondary As System.Windows.Forms.TextBox
    Friend WithEvents TextIseries As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonBillThru As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonBrowseLogo As System.Windows.Forms.Button
    Friend WithEvents TextLogoFile As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextState As System.Windows.Forms.TextBox
    Friend WithEvents TextPhone As System.Windows.Forms.TextBox
    Friend WithEvents TextCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents TextLocationName As System.Windows.Forms.TextBox
    Friend WithEvents TextAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents TextAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents TextCity As System.Windows.Forms.TextBox
    Friend WithEvents TextZip As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents TextLocSalesTax As System.Windows.Forms.TextBox
    Friend WithEvents TextInvLocRange As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents TextSalesLoc As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextInvLoc As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSetPassword As System.Windows.Forms.Button
    Friend WithEvents ButtonEnergySettings As System.Windows.Forms.Button
    Friend WithEvents ButtonAgronomySettings As System.Windows.Forms.Button
    Friend WithEvents ErrPro As System.Windows.Forms.ErrorProvider
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents TextHeaderSpaces As System.Windows.Forms.TextBox
    Friend WithEvents CheckCustomHeader As System.Windows.Forms.CheckBox
    Friend WithEvents TextCustomerRestrictions As TextBox
    Friend WithEvents CheckUseCustomerRestrictions As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents CheckTaxesByLocation As CheckBox
    Friend WithEvents CheckAutoSync As CheckBox
    Friend WithEvents CheckCheckForUpdates As CheckBox
    Friend WithEvents CheckAldeRiaVersion7 As CheckBox
    Friend WithEvents TextContractRestrictions As TextBox
    Friend WithEvents CheckUseContractRestrictions As CheckBox
    Friend WithEvents CheckAldeRiaV8 As CheckBox
    Friend WithEvents CheckEnergyOnly As CheckBox
    Friend WithEvents TextEnergyItems As TextBox
    Friend WithEvents CheckPromptForDriver As CheckBox
    Friend WithEvents XMLSettings As TabPage
    Friend WithEvents GroupXML As GroupBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TextXMLSynch As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents CheckEnableXML As CheckBox
    Friend WithEvents TextXMLPath As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents CheckUpAndDown As CheckBox
    Friend WithEvents CheckPriceLevelsForSalesLoc As CheckBox
    Friend WithEvents CheckRequireShiftInfo As CheckBox
    Friend WithEvents Checkv81 As CheckBox
    Friend WithEvents TextPayTypeRestrictions As TextBox
    Friend WithEvents CheckPaytypes As CheckBox
    Friend WithEvents TextSplitDepts As TextBox
    Friend WithEvents CheckSplitDepts As CheckBox
End Class
