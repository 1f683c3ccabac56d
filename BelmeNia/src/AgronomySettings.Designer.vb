<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AgronomySettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AgronomySettings))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TextMaxPPM = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.CheckRanco = New System.Windows.Forms.CheckBox()
        Me.TextMaxRPM = New System.Windows.Forms.TextBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.ButtonInstall = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CheckSWOBarcodes = New System.Windows.Forms.CheckBox()
        Me.CheckDualPrinters = New System.Windows.Forms.CheckBox()
        Me.CheckNoPrintGA = New System.Windows.Forms.CheckBox()
        Me.TextShipCopy = New System.Windows.Forms.TextBox()
        Me.TextSprayCopy = New System.Windows.Forms.TextBox()
        Me.TextBlendCopy = New System.Windows.Forms.TextBox()
        Me.CheckShip = New System.Windows.Forms.CheckBox()
        Me.CheckSpray = New System.Windows.Forms.CheckBox()
        Me.CheckBlend = New System.Windows.Forms.CheckBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.ButtonBrowseFolder = New System.Windows.Forms.Button()
        Me.TextFileShare = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextEmergency = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CheckAllInvBlends = New System.Windows.Forms.CheckBox()
        Me.CheckLiquidNoRound = New System.Windows.Forms.CheckBox()
        Me.CheckUnblendFertilizers = New System.Windows.Forms.CheckBox()
        Me.CheckCustomSource = New System.Windows.Forms.CheckBox()
        Me.CheckLiquidAsLBS = New System.Windows.Forms.CheckBox()
        Me.CheckLowestCost = New System.Windows.Forms.CheckBox()
        Me.CheckNoPrintApplicator = New System.Windows.Forms.CheckBox()
        Me.CheckNoPrintFarmField = New System.Windows.Forms.CheckBox()
        Me.CheckAllowCost = New System.Windows.Forms.CheckBox()
        Me.CheckPrintFarmFieldID = New System.Windows.Forms.CheckBox()
        Me.CheckNoRUCPrompt = New System.Windows.Forms.CheckBox()
        Me.CheckDispatchManager = New System.Windows.Forms.CheckBox()
        Me.CheckShortSpray = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.CheckNoRound = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TextDefaultFormula = New System.Windows.Forms.TextBox()
        Me.TextBatchGal = New System.Windows.Forms.TextBox()
        Me.ComboFormulaSeq = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBatchType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBatchSize = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.ComboRound = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TextMaxOrder = New System.Windows.Forms.TextBox()
        Me.TextNextOrder = New System.Windows.Forms.TextBox()
        Me.TextMinOrder = New System.Windows.Forms.TextBox()
        Me.ComboChemRefType = New System.Windows.Forms.ComboBox()
        Me.TextChemEDept = New System.Windows.Forms.TextBox()
        Me.TextChemSDept = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.CheckFormulaSort = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.ComboBlended = New System.Windows.Forms.ComboBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextALPassword = New System.Windows.Forms.TextBox()
        Me.TextALUsername = New System.Windows.Forms.TextBox()
        Me.TextALBaseURL = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextAgLogicLoc = New System.Windows.Forms.TextBox()
        Me.CheckAgLogic = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonBrowseJungeFolder = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CheckUseJunge = New System.Windows.Forms.CheckBox()
        Me.TextJungeLoc = New System.Windows.Forms.TextBox()
        Me.TextJungeFolder = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckMurrayMonitorImport = New System.Windows.Forms.CheckBox()
        Me.ButtonBrowseMurrayFolderLiquid = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextMurrayFolderLiquid = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextMurrayLoc = New System.Windows.Forms.TextBox()
        Me.ButtonBrowseMurrayFolder = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CheckUseMurray = New System.Windows.Forms.CheckBox()
        Me.TextMurrayFolder = New System.Windows.Forms.TextBox()
        Me.GroupKahlerInterface = New System.Windows.Forms.GroupBox()
        Me.CheckKahlerMonitorImport = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ButtonBrowseKahlerFolder = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextKahlerLoc = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CheckUseKahler = New System.Windows.Forms.CheckBox()
        Me.TextKahlerIn = New System.Windows.Forms.TextBox()
        Me.TextKahlerOut = New System.Windows.Forms.TextBox()
        Me.TextKahlerFolder = New System.Windows.Forms.TextBox()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ErrPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog()
        Me.TextEmergencyContract = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupKahlerInterface.SuspendLayout()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(899, 471)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox18)
        Me.TabPage1.Controls.Add(Me.GroupBox17)
        Me.TabPage1.Controls.Add(Me.GroupBox15)
        Me.TabPage1.Controls.Add(Me.GroupBox9)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(8)
        Me.TabPage1.Size = New System.Drawing.Size(891, 445)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General Settings"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label53)
        Me.GroupBox18.Controls.Add(Me.TextMaxPPM)
        Me.GroupBox18.Controls.Add(Me.Label52)
        Me.GroupBox18.Controls.Add(Me.CheckRanco)
        Me.GroupBox18.Controls.Add(Me.TextMaxRPM)
        Me.GroupBox18.Location = New System.Drawing.Point(652, 11)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox18.Size = New System.Drawing.Size(225, 111)
        Me.GroupBox18.TabIndex = 3
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Ranco Blender Settings"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(11, 77)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(83, 13)
        Me.Label53.TabIndex = 3
        Me.Label53.Text = "Pounds/Minute:"
        '
        'TextMaxPPM
        '
        Me.TextMaxPPM.Enabled = False
        Me.TextMaxPPM.Location = New System.Drawing.Point(100, 74)
        Me.TextMaxPPM.Name = "TextMaxPPM"
        Me.TextMaxPPM.Size = New System.Drawing.Size(53, 20)
        Me.TextMaxPPM.TabIndex = 4
        Me.TextMaxPPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(11, 51)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(57, 13)
        Me.Label52.TabIndex = 1
        Me.Label52.Text = "Max RPM:"
        '
        'CheckRanco
        '
        Me.CheckRanco.AutoSize = True
        Me.CheckRanco.Location = New System.Drawing.Point(12, 20)
        Me.CheckRanco.Name = "CheckRanco"
        Me.CheckRanco.Size = New System.Drawing.Size(199, 17)
        Me.CheckRanco.TabIndex = 0
        Me.CheckRanco.Text = "Ranco Blender in use at this location"
        Me.CheckRanco.UseVisualStyleBackColor = True
        '
        'TextMaxRPM
        '
        Me.TextMaxRPM.Enabled = False
        Me.TextMaxRPM.Location = New System.Drawing.Point(100, 48)
        Me.TextMaxRPM.Name = "TextMaxRPM"
        Me.TextMaxRPM.Size = New System.Drawing.Size(53, 20)
        Me.TextMaxRPM.TabIndex = 2
        Me.TextMaxRPM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.ButtonInstall)
        Me.GroupBox17.Controls.Add(Me.Label19)
        Me.GroupBox17.Controls.Add(Me.CheckSWOBarcodes)
        Me.GroupBox17.Controls.Add(Me.CheckDualPrinters)
        Me.GroupBox17.Controls.Add(Me.CheckNoPrintGA)
        Me.GroupBox17.Controls.Add(Me.TextShipCopy)
        Me.GroupBox17.Controls.Add(Me.TextSprayCopy)
        Me.GroupBox17.Controls.Add(Me.TextBlendCopy)
        Me.GroupBox17.Controls.Add(Me.CheckShip)
        Me.GroupBox17.Controls.Add(Me.CheckSpray)
        Me.GroupBox17.Controls.Add(Me.CheckBlend)
        Me.GroupBox17.Location = New System.Drawing.Point(652, 127)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox17.Size = New System.Drawing.Size(225, 306)
        Me.GroupBox17.TabIndex = 2
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Printing Defaults"
        '
        'ButtonInstall
        '
        Me.ButtonInstall.Location = New System.Drawing.Point(139, 272)
        Me.ButtonInstall.Name = "ButtonInstall"
        Me.ButtonInstall.Size = New System.Drawing.Size(75, 23)
        Me.ButtonInstall.TabIndex = 10
        Me.ButtonInstall.Text = "&Install"
        Me.ButtonInstall.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(11, 231)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(203, 42)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "* If you have not already done so, click the install button to load the Barcode c" & _
    "omponent."
        '
        'CheckSWOBarcodes
        '
        Me.CheckSWOBarcodes.AutoSize = True
        Me.CheckSWOBarcodes.Location = New System.Drawing.Point(11, 211)
        Me.CheckSWOBarcodes.Name = "CheckSWOBarcodes"
        Me.CheckSWOBarcodes.Size = New System.Drawing.Size(202, 17)
        Me.CheckSWOBarcodes.TabIndex = 8
        Me.CheckSWOBarcodes.Text = "Print Bar Codes on Spray Workorders"
        Me.CheckSWOBarcodes.UseVisualStyleBackColor = True
        '
        'CheckDualPrinters
        '
        Me.CheckDualPrinters.AutoSize = True
        Me.CheckDualPrinters.Location = New System.Drawing.Point(11, 161)
        Me.CheckDualPrinters.Name = "CheckDualPrinters"
        Me.CheckDualPrinters.Size = New System.Drawing.Size(122, 17)
        Me.CheckDualPrinters.TabIndex = 7
        Me.CheckDualPrinters.Text = "Enable Dual Printers"
        Me.CheckDualPrinters.UseVisualStyleBackColor = True
        '
        'CheckNoPrintGA
        '
        Me.CheckNoPrintGA.AutoSize = True
        Me.CheckNoPrintGA.Location = New System.Drawing.Point(11, 114)
        Me.CheckNoPrintGA.Name = "CheckNoPrintGA"
        Me.CheckNoPrintGA.Size = New System.Drawing.Size(125, 17)
        Me.CheckNoPrintGA.TabIndex = 2
        Me.CheckNoPrintGA.Text = "Do Not Print Analysis"
        Me.CheckNoPrintGA.UseVisualStyleBackColor = True
        '
        'TextShipCopy
        '
        Me.TextShipCopy.Enabled = False
        Me.TextShipCopy.Location = New System.Drawing.Point(156, 76)
        Me.TextShipCopy.Name = "TextShipCopy"
        Me.TextShipCopy.Size = New System.Drawing.Size(39, 20)
        Me.TextShipCopy.TabIndex = 6
        Me.TextShipCopy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextSprayCopy
        '
        Me.TextSprayCopy.Enabled = False
        Me.TextSprayCopy.Location = New System.Drawing.Point(156, 50)
        Me.TextSprayCopy.Name = "TextSprayCopy"
        Me.TextSprayCopy.Size = New System.Drawing.Size(39, 20)
        Me.TextSprayCopy.TabIndex = 4
        Me.TextSprayCopy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBlendCopy
        '
        Me.TextBlendCopy.Enabled = False
        Me.TextBlendCopy.Location = New System.Drawing.Point(156, 23)
        Me.TextBlendCopy.Name = "TextBlendCopy"
        Me.TextBlendCopy.Size = New System.Drawing.Size(39, 20)
        Me.TextBlendCopy.TabIndex = 1
        Me.TextBlendCopy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckShip
        '
        Me.CheckShip.AutoSize = True
        Me.CheckShip.Location = New System.Drawing.Point(11, 78)
        Me.CheckShip.Name = "CheckShip"
        Me.CheckShip.Size = New System.Drawing.Size(119, 17)
        Me.CheckShip.TabIndex = 5
        Me.CheckShip.Text = "Shipping Document"
        Me.CheckShip.UseVisualStyleBackColor = True
        '
        'CheckSpray
        '
        Me.CheckSpray.AutoSize = True
        Me.CheckSpray.Location = New System.Drawing.Point(11, 52)
        Me.CheckSpray.Name = "CheckSpray"
        Me.CheckSpray.Size = New System.Drawing.Size(111, 17)
        Me.CheckSpray.TabIndex = 3
        Me.CheckSpray.Text = "Spray Work Order"
        Me.CheckSpray.UseVisualStyleBackColor = True
        '
        'CheckBlend
        '
        Me.CheckBlend.AutoSize = True
        Me.CheckBlend.Location = New System.Drawing.Point(11, 25)
        Me.CheckBlend.Name = "CheckBlend"
        Me.CheckBlend.Size = New System.Drawing.Size(139, 17)
        Me.CheckBlend.TabIndex = 0
        Me.CheckBlend.Text = "Fertilizer Blending Sheet"
        Me.CheckBlend.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.TextEmergencyContract)
        Me.GroupBox15.Controls.Add(Me.Label20)
        Me.GroupBox15.Controls.Add(Me.ButtonBrowseFolder)
        Me.GroupBox15.Controls.Add(Me.TextFileShare)
        Me.GroupBox15.Controls.Add(Me.Label3)
        Me.GroupBox15.Controls.Add(Me.TextEmergency)
        Me.GroupBox15.Controls.Add(Me.Label14)
        Me.GroupBox15.Controls.Add(Me.CheckAllInvBlends)
        Me.GroupBox15.Controls.Add(Me.CheckLiquidNoRound)
        Me.GroupBox15.Controls.Add(Me.CheckUnblendFertilizers)
        Me.GroupBox15.Controls.Add(Me.CheckCustomSource)
        Me.GroupBox15.Controls.Add(Me.CheckLiquidAsLBS)
        Me.GroupBox15.Controls.Add(Me.CheckLowestCost)
        Me.GroupBox15.Controls.Add(Me.CheckNoPrintApplicator)
        Me.GroupBox15.Controls.Add(Me.CheckNoPrintFarmField)
        Me.GroupBox15.Controls.Add(Me.CheckAllowCost)
        Me.GroupBox15.Controls.Add(Me.CheckPrintFarmFieldID)
        Me.GroupBox15.Controls.Add(Me.CheckNoRUCPrompt)
        Me.GroupBox15.Controls.Add(Me.CheckDispatchManager)
        Me.GroupBox15.Controls.Add(Me.CheckShortSpray)
        Me.GroupBox15.Location = New System.Drawing.Point(361, 11)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox15.Size = New System.Drawing.Size(285, 423)
        Me.GroupBox15.TabIndex = 1
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Miscellaneous"
        '
        'ButtonBrowseFolder
        '
        Me.ButtonBrowseFolder.Location = New System.Drawing.Point(249, 390)
        Me.ButtonBrowseFolder.Name = "ButtonBrowseFolder"
        Me.ButtonBrowseFolder.Size = New System.Drawing.Size(25, 23)
        Me.ButtonBrowseFolder.TabIndex = 17
        Me.ButtonBrowseFolder.Text = "..."
        Me.ButtonBrowseFolder.UseVisualStyleBackColor = True
        '
        'TextFileShare
        '
        Me.TextFileShare.Location = New System.Drawing.Point(11, 392)
        Me.TextFileShare.Name = "TextFileShare"
        Me.TextFileShare.Size = New System.Drawing.Size(232, 20)
        Me.TextFileShare.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 376)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(133, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Grower Document Storage"
        '
        'TextEmergency
        '
        Me.TextEmergency.Location = New System.Drawing.Point(11, 344)
        Me.TextEmergency.Name = "TextEmergency"
        Me.TextEmergency.Size = New System.Drawing.Size(133, 20)
        Me.TextEmergency.TabIndex = 14
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 328)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(134, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Emergency Phone Number"
        '
        'CheckAllInvBlends
        '
        Me.CheckAllInvBlends.AutoSize = True
        Me.CheckAllInvBlends.Location = New System.Drawing.Point(11, 300)
        Me.CheckAllInvBlends.Name = "CheckAllInvBlends"
        Me.CheckAllInvBlends.Size = New System.Drawing.Size(244, 17)
        Me.CheckAllInvBlends.TabIndex = 12
        Me.CheckAllInvBlends.Text = "Download inventory blends from ALL locations"
        Me.CheckAllInvBlends.UseVisualStyleBackColor = True
        '
        'CheckLiquidNoRound
        '
        Me.CheckLiquidNoRound.AutoSize = True
        Me.CheckLiquidNoRound.Location = New System.Drawing.Point(11, 277)
        Me.CheckLiquidNoRound.Name = "CheckLiquidNoRound"
        Me.CheckLiquidNoRound.Size = New System.Drawing.Size(203, 17)
        Me.CheckLiquidNoRound.TabIndex = 11
        Me.CheckLiquidNoRound.Text = "Do NOT round liquid fertilizer formulas"
        Me.CheckLiquidNoRound.UseVisualStyleBackColor = True
        '
        'CheckUnblendFertilizers
        '
        Me.CheckUnblendFertilizers.AutoSize = True
        Me.CheckUnblendFertilizers.Location = New System.Drawing.Point(11, 254)
        Me.CheckUnblendFertilizers.Name = "CheckUnblendFertilizers"
        Me.CheckUnblendFertilizers.Size = New System.Drawing.Size(187, 17)
        Me.CheckUnblendFertilizers.TabIndex = 10
        Me.CheckUnblendFertilizers.Text = "Allow fertilizers to be ""un-blended"""
        Me.CheckUnblendFertilizers.UseVisualStyleBackColor = True
        '
        'CheckCustomSource
        '
        Me.CheckCustomSource.AutoSize = True
        Me.CheckCustomSource.Location = New System.Drawing.Point(11, 231)
        Me.CheckCustomSource.Name = "CheckCustomSource"
        Me.CheckCustomSource.Size = New System.Drawing.Size(199, 17)
        Me.CheckCustomSource.TabIndex = 9
        Me.CheckCustomSource.Text = "Use custom source file (U6SURCE2)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CheckCustomSource.UseVisualStyleBackColor = True
        '
        'CheckLiquidAsLBS
        '
        Me.CheckLiquidAsLBS.AutoSize = True
        Me.CheckLiquidAsLBS.Location = New System.Drawing.Point(11, 208)
        Me.CheckLiquidAsLBS.Name = "CheckLiquidAsLBS"
        Me.CheckLiquidAsLBS.Size = New System.Drawing.Size(218, 17)
        Me.CheckLiquidAsLBS.TabIndex = 8
        Me.CheckLiquidAsLBS.Text = "Liquid fertilizers are entered as LBS/Acre"
        Me.CheckLiquidAsLBS.UseVisualStyleBackColor = True
        '
        'CheckLowestCost
        '
        Me.CheckLowestCost.AutoSize = True
        Me.CheckLowestCost.Location = New System.Drawing.Point(11, 185)
        Me.CheckLowestCost.Name = "CheckLowestCost"
        Me.CheckLowestCost.Size = New System.Drawing.Size(248, 17)
        Me.CheckLowestCost.TabIndex = 7
        Me.CheckLowestCost.Text = "Formulas are designed for ""least-cost"" blending"
        Me.CheckLowestCost.UseVisualStyleBackColor = True
        '
        'CheckNoPrintApplicator
        '
        Me.CheckNoPrintApplicator.AutoSize = True
        Me.CheckNoPrintApplicator.Location = New System.Drawing.Point(11, 116)
        Me.CheckNoPrintApplicator.Name = "CheckNoPrintApplicator"
        Me.CheckNoPrintApplicator.Size = New System.Drawing.Size(235, 17)
        Me.CheckNoPrintApplicator.TabIndex = 4
        Me.CheckNoPrintApplicator.Text = "Do NOT print applicator area on blend sheet"
        Me.CheckNoPrintApplicator.UseVisualStyleBackColor = True
        '
        'CheckNoPrintFarmField
        '
        Me.CheckNoPrintFarmField.AutoSize = True
        Me.CheckNoPrintFarmField.Location = New System.Drawing.Point(11, 93)
        Me.CheckNoPrintFarmField.Name = "CheckNoPrintFarmField"
        Me.CheckNoPrintFarmField.Size = New System.Drawing.Size(243, 17)
        Me.CheckNoPrintFarmField.TabIndex = 3
        Me.CheckNoPrintFarmField.Text = "Do NOT Print Farm, Field, Section, Town, etc."
        Me.CheckNoPrintFarmField.UseVisualStyleBackColor = True
        '
        'CheckAllowCost
        '
        Me.CheckAllowCost.AutoSize = True
        Me.CheckAllowCost.Location = New System.Drawing.Point(11, 162)
        Me.CheckAllowCost.Name = "CheckAllowCost"
        Me.CheckAllowCost.Size = New System.Drawing.Size(134, 17)
        Me.CheckAllowCost.TabIndex = 6
        Me.CheckAllowCost.Text = "Allow user to view cost"
        Me.CheckAllowCost.UseVisualStyleBackColor = True
        '
        'CheckPrintFarmFieldID
        '
        Me.CheckPrintFarmFieldID.AutoSize = True
        Me.CheckPrintFarmFieldID.Location = New System.Drawing.Point(11, 70)
        Me.CheckPrintFarmFieldID.Name = "CheckPrintFarmFieldID"
        Me.CheckPrintFarmFieldID.Size = New System.Drawing.Size(198, 17)
        Me.CheckPrintFarmFieldID.TabIndex = 2
        Me.CheckPrintFarmFieldID.Text = "Print Farm / Field IDs on work orders"
        Me.CheckPrintFarmFieldID.UseVisualStyleBackColor = True
        '
        'CheckNoRUCPrompt
        '
        Me.CheckNoRUCPrompt.AutoSize = True
        Me.CheckNoRUCPrompt.Location = New System.Drawing.Point(11, 47)
        Me.CheckNoRUCPrompt.Name = "CheckNoRUCPrompt"
        Me.CheckNoRUCPrompt.Size = New System.Drawing.Size(242, 17)
        Me.CheckNoRUCPrompt.TabIndex = 1
        Me.CheckNoRUCPrompt.Text = "Do NOT require license on restricted products"
        Me.CheckNoRUCPrompt.UseVisualStyleBackColor = True
        '
        'CheckDispatchManager
        '
        Me.CheckDispatchManager.AutoSize = True
        Me.CheckDispatchManager.Location = New System.Drawing.Point(11, 139)
        Me.CheckDispatchManager.Name = "CheckDispatchManager"
        Me.CheckDispatchManager.Size = New System.Drawing.Size(250, 17)
        Me.CheckDispatchManager.TabIndex = 5
        Me.CheckDispatchManager.Text = "Dispatch Manager (allow PC to dispatch orders)"
        Me.CheckDispatchManager.UseVisualStyleBackColor = True
        '
        'CheckShortSpray
        '
        Me.CheckShortSpray.AutoSize = True
        Me.CheckShortSpray.Location = New System.Drawing.Point(11, 24)
        Me.CheckShortSpray.Name = "CheckShortSpray"
        Me.CheckShortSpray.Size = New System.Drawing.Size(175, 17)
        Me.CheckShortSpray.TabIndex = 0
        Me.CheckShortSpray.Text = "Use spray work order short form"
        Me.CheckShortSpray.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.CheckNoRound)
        Me.GroupBox9.Controls.Add(Me.Label9)
        Me.GroupBox9.Controls.Add(Me.Label44)
        Me.GroupBox9.Controls.Add(Me.TextDefaultFormula)
        Me.GroupBox9.Controls.Add(Me.TextBatchGal)
        Me.GroupBox9.Controls.Add(Me.ComboFormulaSeq)
        Me.GroupBox9.Controls.Add(Me.Label47)
        Me.GroupBox9.Controls.Add(Me.Label8)
        Me.GroupBox9.Controls.Add(Me.ComboBatchType)
        Me.GroupBox9.Controls.Add(Me.Label2)
        Me.GroupBox9.Controls.Add(Me.TextBatchSize)
        Me.GroupBox9.Controls.Add(Me.Label46)
        Me.GroupBox9.Controls.Add(Me.Label48)
        Me.GroupBox9.Controls.Add(Me.Label50)
        Me.GroupBox9.Controls.Add(Me.ComboRound)
        Me.GroupBox9.Controls.Add(Me.Label49)
        Me.GroupBox9.Controls.Add(Me.Label51)
        Me.GroupBox9.Controls.Add(Me.TextMaxOrder)
        Me.GroupBox9.Controls.Add(Me.TextNextOrder)
        Me.GroupBox9.Controls.Add(Me.TextMinOrder)
        Me.GroupBox9.Controls.Add(Me.ComboChemRefType)
        Me.GroupBox9.Controls.Add(Me.TextChemEDept)
        Me.GroupBox9.Controls.Add(Me.TextChemSDept)
        Me.GroupBox9.Controls.Add(Me.Label43)
        Me.GroupBox9.Controls.Add(Me.CheckFormulaSort)
        Me.GroupBox9.Controls.Add(Me.Label42)
        Me.GroupBox9.Controls.Add(Me.Label45)
        Me.GroupBox9.Controls.Add(Me.ComboBlended)
        Me.GroupBox9.Location = New System.Drawing.Point(11, 11)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox9.Size = New System.Drawing.Size(344, 423)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Constants"
        '
        'CheckNoRound
        '
        Me.CheckNoRound.AutoSize = True
        Me.CheckNoRound.Location = New System.Drawing.Point(142, 334)
        Me.CheckNoRound.Name = "CheckNoRound"
        Me.CheckNoRound.Size = New System.Drawing.Size(96, 17)
        Me.CheckNoRound.TabIndex = 21
        Me.CheckNoRound.Text = "Do NOT round"
        Me.CheckNoRound.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 185)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(124, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Default Formula Number:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(197, 363)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(12, 13)
        Me.Label44.TabIndex = 24
        Me.Label44.Text = "/"
        '
        'TextDefaultFormula
        '
        Me.TextDefaultFormula.Location = New System.Drawing.Point(142, 182)
        Me.TextDefaultFormula.MaxLength = 2
        Me.TextDefaultFormula.Name = "TextDefaultFormula"
        Me.TextDefaultFormula.Size = New System.Drawing.Size(53, 20)
        Me.TextDefaultFormula.TabIndex = 12
        Me.TextDefaultFormula.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBatchGal
        '
        Me.TextBatchGal.Location = New System.Drawing.Point(211, 360)
        Me.TextBatchGal.Name = "TextBatchGal"
        Me.TextBatchGal.Size = New System.Drawing.Size(53, 20)
        Me.TextBatchGal.TabIndex = 25
        Me.TextBatchGal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboFormulaSeq
        '
        Me.ComboFormulaSeq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFormulaSeq.FormattingEnabled = True
        Me.ComboFormulaSeq.Items.AddRange(New Object() {"Use Fertilizer Type Seq", "Use Formula Calc Seq"})
        Me.ComboFormulaSeq.Location = New System.Drawing.Point(142, 51)
        Me.ComboFormulaSeq.Name = "ComboFormulaSeq"
        Me.ComboFormulaSeq.Size = New System.Drawing.Size(187, 21)
        Me.ComboFormulaSeq.TabIndex = 3
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(14, 394)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(65, 13)
        Me.Label47.TabIndex = 26
        Me.Label47.Text = "Batch Type:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(118, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Formula Mix Sequence:"
        '
        'ComboBatchType
        '
        Me.ComboBatchType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBatchType.FormattingEnabled = True
        Me.ComboBatchType.Items.AddRange(New Object() {"Equal", "Partial"})
        Me.ComboBatchType.Location = New System.Drawing.Point(142, 391)
        Me.ComboBatchType.Name = "ComboBatchType"
        Me.ComboBatchType.Size = New System.Drawing.Size(187, 21)
        Me.ComboBatchType.TabIndex = 27
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Selection Range:"
        '
        'TextBatchSize
        '
        Me.TextBatchSize.Location = New System.Drawing.Point(142, 360)
        Me.TextBatchSize.Name = "TextBatchSize"
        Me.TextBatchSize.Size = New System.Drawing.Size(53, 20)
        Me.TextBatchSize.TabIndex = 23
        Me.TextBatchSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(11, 276)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(93, 13)
        Me.Label46.TabIndex = 17
        Me.Label46.Text = "Maximum Order #:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(14, 363)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(112, 13)
        Me.Label48.TabIndex = 22
        Me.Label48.Text = "Capacity (LBS / GAL):"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(11, 250)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(90, 13)
        Me.Label50.TabIndex = 15
        Me.Label50.Text = "Minimum Order #:"
        '
        'ComboRound
        '
        Me.ComboRound.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRound.FormattingEnabled = True
        Me.ComboRound.Items.AddRange(New Object() {"1 Pound", "5 Pound", "10 Pound"})
        Me.ComboRound.Location = New System.Drawing.Point(142, 308)
        Me.ComboRound.Name = "ComboRound"
        Me.ComboRound.Size = New System.Drawing.Size(187, 21)
        Me.ComboRound.TabIndex = 20
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(14, 312)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(106, 13)
        Me.Label49.TabIndex = 19
        Me.Label49.Text = "Rounding Increment:"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(11, 224)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(71, 13)
        Me.Label51.TabIndex = 13
        Me.Label51.Text = "Next Order #:"
        '
        'TextMaxOrder
        '
        Me.TextMaxOrder.Location = New System.Drawing.Point(142, 273)
        Me.TextMaxOrder.Name = "TextMaxOrder"
        Me.TextMaxOrder.Size = New System.Drawing.Size(81, 20)
        Me.TextMaxOrder.TabIndex = 18
        Me.TextMaxOrder.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextNextOrder
        '
        Me.TextNextOrder.Location = New System.Drawing.Point(142, 221)
        Me.TextNextOrder.Name = "TextNextOrder"
        Me.TextNextOrder.Size = New System.Drawing.Size(81, 20)
        Me.TextNextOrder.TabIndex = 14
        Me.TextNextOrder.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextMinOrder
        '
        Me.TextMinOrder.Location = New System.Drawing.Point(142, 247)
        Me.TextMinOrder.Name = "TextMinOrder"
        Me.TextMinOrder.Size = New System.Drawing.Size(81, 20)
        Me.TextMinOrder.TabIndex = 16
        Me.TextMinOrder.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboChemRefType
        '
        Me.ComboChemRefType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboChemRefType.FormattingEnabled = True
        Me.ComboChemRefType.Items.AddRange(New Object() {"Department", "Fine Line Code"})
        Me.ComboChemRefType.Location = New System.Drawing.Point(142, 120)
        Me.ComboChemRefType.Name = "ComboChemRefType"
        Me.ComboChemRefType.Size = New System.Drawing.Size(187, 21)
        Me.ComboChemRefType.TabIndex = 6
        '
        'TextChemEDept
        '
        Me.TextChemEDept.Location = New System.Drawing.Point(214, 147)
        Me.TextChemEDept.MaxLength = 5
        Me.TextChemEDept.Name = "TextChemEDept"
        Me.TextChemEDept.Size = New System.Drawing.Size(53, 20)
        Me.TextChemEDept.TabIndex = 10
        '
        'TextChemSDept
        '
        Me.TextChemSDept.Location = New System.Drawing.Point(142, 147)
        Me.TextChemSDept.MaxLength = 5
        Me.TextChemSDept.Name = "TextChemSDept"
        Me.TextChemSDept.Size = New System.Drawing.Size(53, 20)
        Me.TextChemSDept.TabIndex = 8
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(197, 150)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(16, 13)
        Me.Label43.TabIndex = 9
        Me.Label43.Text = "to"
        '
        'CheckFormulaSort
        '
        Me.CheckFormulaSort.AutoSize = True
        Me.CheckFormulaSort.Location = New System.Drawing.Point(11, 88)
        Me.CheckFormulaSort.Name = "CheckFormulaSort"
        Me.CheckFormulaSort.Size = New System.Drawing.Size(260, 17)
        Me.CheckFormulaSort.TabIndex = 4
        Me.CheckFormulaSort.Text = "Sort formula alphabetically (uncheck to sort by ID)"
        Me.CheckFormulaSort.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(11, 123)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(113, 13)
        Me.Label42.TabIndex = 5
        Me.Label42.Text = "Chemical Sel. Method:"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(11, 27)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(112, 13)
        Me.Label45.TabIndex = 0
        Me.Label45.Text = "Default Form. Method:"
        '
        'ComboBlended
        '
        Me.ComboBlended.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBlended.FormattingEnabled = True
        Me.ComboBlended.Items.AddRange(New Object() {"Blend by Units / Acre", "Blend by Pounds or Gallons / Acre", "Blend by Guaranteed Analysis"})
        Me.ComboBlended.Location = New System.Drawing.Point(142, 24)
        Me.ComboBlended.Name = "ComboBlended"
        Me.ComboBlended.Size = New System.Drawing.Size(187, 21)
        Me.ComboBlended.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.GroupKahlerInterface)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(8)
        Me.TabPage2.Size = New System.Drawing.Size(891, 445)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Interfaces"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.TextALPassword)
        Me.GroupBox3.Controls.Add(Me.TextALUsername)
        Me.GroupBox3.Controls.Add(Me.TextALBaseURL)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.TextAgLogicLoc)
        Me.GroupBox3.Controls.Add(Me.CheckAgLogic)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 238)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(284, 196)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "AgLogic Interface (Test Release)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(132, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Password"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(11, 102)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 13)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Username"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(11, 57)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(56, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Base URL"
        '
        'TextALPassword
        '
        Me.TextALPassword.Location = New System.Drawing.Point(132, 118)
        Me.TextALPassword.Name = "TextALPassword"
        Me.TextALPassword.Size = New System.Drawing.Size(110, 20)
        Me.TextALPassword.TabIndex = 13
        '
        'TextALUsername
        '
        Me.TextALUsername.Location = New System.Drawing.Point(11, 118)
        Me.TextALUsername.Name = "TextALUsername"
        Me.TextALUsername.Size = New System.Drawing.Size(115, 20)
        Me.TextALUsername.TabIndex = 11
        '
        'TextALBaseURL
        '
        Me.TextALBaseURL.Location = New System.Drawing.Point(11, 73)
        Me.TextALBaseURL.Name = "TextALBaseURL"
        Me.TextALBaseURL.Size = New System.Drawing.Size(262, 20)
        Me.TextALBaseURL.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 161)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "AgLogic Loc:"
        '
        'TextAgLogicLoc
        '
        Me.TextAgLogicLoc.Location = New System.Drawing.Point(95, 158)
        Me.TextAgLogicLoc.Name = "TextAgLogicLoc"
        Me.TextAgLogicLoc.Size = New System.Drawing.Size(31, 20)
        Me.TextAgLogicLoc.TabIndex = 2
        Me.TextAgLogicLoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckAgLogic
        '
        Me.CheckAgLogic.AutoSize = True
        Me.CheckAgLogic.Location = New System.Drawing.Point(20, 28)
        Me.CheckAgLogic.Name = "CheckAgLogic"
        Me.CheckAgLogic.Size = New System.Drawing.Size(132, 17)
        Me.CheckAgLogic.TabIndex = 0
        Me.CheckAgLogic.Text = "Use AgLogic Interface"
        Me.CheckAgLogic.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.ButtonBrowseJungeFolder)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.CheckUseJunge)
        Me.GroupBox2.Controls.Add(Me.TextJungeLoc)
        Me.GroupBox2.Controls.Add(Me.TextJungeFolder)
        Me.GroupBox2.Location = New System.Drawing.Point(596, 11)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox2.Size = New System.Drawing.Size(284, 221)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Junge Interface"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 161)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Junge Loc:"
        '
        'ButtonBrowseJungeFolder
        '
        Me.ButtonBrowseJungeFolder.Location = New System.Drawing.Point(248, 77)
        Me.ButtonBrowseJungeFolder.Name = "ButtonBrowseJungeFolder"
        Me.ButtonBrowseJungeFolder.Size = New System.Drawing.Size(25, 23)
        Me.ButtonBrowseJungeFolder.TabIndex = 3
        Me.ButtonBrowseJungeFolder.Text = "..."
        Me.ButtonBrowseJungeFolder.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Interface folder"
        '
        'CheckUseJunge
        '
        Me.CheckUseJunge.AutoSize = True
        Me.CheckUseJunge.Location = New System.Drawing.Point(20, 29)
        Me.CheckUseJunge.Name = "CheckUseJunge"
        Me.CheckUseJunge.Size = New System.Drawing.Size(122, 17)
        Me.CheckUseJunge.TabIndex = 0
        Me.CheckUseJunge.Text = "Use Junge Interface"
        Me.CheckUseJunge.UseVisualStyleBackColor = True
        '
        'TextJungeLoc
        '
        Me.TextJungeLoc.Location = New System.Drawing.Point(95, 158)
        Me.TextJungeLoc.Name = "TextJungeLoc"
        Me.TextJungeLoc.Size = New System.Drawing.Size(31, 20)
        Me.TextJungeLoc.TabIndex = 5
        Me.TextJungeLoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextJungeFolder
        '
        Me.TextJungeFolder.Location = New System.Drawing.Point(11, 79)
        Me.TextJungeFolder.Name = "TextJungeFolder"
        Me.TextJungeFolder.Size = New System.Drawing.Size(231, 20)
        Me.TextJungeFolder.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckMurrayMonitorImport)
        Me.GroupBox1.Controls.Add(Me.ButtonBrowseMurrayFolderLiquid)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TextMurrayFolderLiquid)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.TextMurrayLoc)
        Me.GroupBox1.Controls.Add(Me.ButtonBrowseMurrayFolder)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.CheckUseMurray)
        Me.GroupBox1.Controls.Add(Me.TextMurrayFolder)
        Me.GroupBox1.Location = New System.Drawing.Point(301, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox1.Size = New System.Drawing.Size(289, 221)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Murray Interface"
        '
        'CheckMurrayMonitorImport
        '
        Me.CheckMurrayMonitorImport.AutoSize = True
        Me.CheckMurrayMonitorImport.Location = New System.Drawing.Point(20, 194)
        Me.CheckMurrayMonitorImport.Name = "CheckMurrayMonitorImport"
        Me.CheckMurrayMonitorImport.Size = New System.Drawing.Size(131, 17)
        Me.CheckMurrayMonitorImport.TabIndex = 9
        Me.CheckMurrayMonitorImport.Text = "Monitor for import data"
        Me.CheckMurrayMonitorImport.UseVisualStyleBackColor = True
        '
        'ButtonBrowseMurrayFolderLiquid
        '
        Me.ButtonBrowseMurrayFolderLiquid.Location = New System.Drawing.Point(248, 122)
        Me.ButtonBrowseMurrayFolderLiquid.Name = "ButtonBrowseMurrayFolderLiquid"
        Me.ButtonBrowseMurrayFolderLiquid.Size = New System.Drawing.Size(25, 23)
        Me.ButtonBrowseMurrayFolderLiquid.TabIndex = 6
        Me.ButtonBrowseMurrayFolderLiquid.Text = "..."
        Me.ButtonBrowseMurrayFolderLiquid.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Liquid Interface Folder"
        '
        'TextMurrayFolderLiquid
        '
        Me.TextMurrayFolderLiquid.Location = New System.Drawing.Point(11, 124)
        Me.TextMurrayFolderLiquid.Name = "TextMurrayFolderLiquid"
        Me.TextMurrayFolderLiquid.Size = New System.Drawing.Size(231, 20)
        Me.TextMurrayFolderLiquid.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 161)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(63, 13)
        Me.Label15.TabIndex = 7
        Me.Label15.Text = "Murray Loc:"
        '
        'TextMurrayLoc
        '
        Me.TextMurrayLoc.Location = New System.Drawing.Point(95, 158)
        Me.TextMurrayLoc.Name = "TextMurrayLoc"
        Me.TextMurrayLoc.Size = New System.Drawing.Size(31, 20)
        Me.TextMurrayLoc.TabIndex = 8
        Me.TextMurrayLoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ButtonBrowseMurrayFolder
        '
        Me.ButtonBrowseMurrayFolder.Location = New System.Drawing.Point(248, 77)
        Me.ButtonBrowseMurrayFolder.Name = "ButtonBrowseMurrayFolder"
        Me.ButtonBrowseMurrayFolder.Size = New System.Drawing.Size(25, 23)
        Me.ButtonBrowseMurrayFolder.TabIndex = 3
        Me.ButtonBrowseMurrayFolder.Text = "..."
        Me.ButtonBrowseMurrayFolder.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(11, 63)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Dry Interface Folder"
        '
        'CheckUseMurray
        '
        Me.CheckUseMurray.AutoSize = True
        Me.CheckUseMurray.Location = New System.Drawing.Point(20, 29)
        Me.CheckUseMurray.Name = "CheckUseMurray"
        Me.CheckUseMurray.Size = New System.Drawing.Size(125, 17)
        Me.CheckUseMurray.TabIndex = 0
        Me.CheckUseMurray.Text = "Use Murray Interface"
        Me.CheckUseMurray.UseVisualStyleBackColor = True
        '
        'TextMurrayFolder
        '
        Me.TextMurrayFolder.Location = New System.Drawing.Point(11, 79)
        Me.TextMurrayFolder.Name = "TextMurrayFolder"
        Me.TextMurrayFolder.Size = New System.Drawing.Size(231, 20)
        Me.TextMurrayFolder.TabIndex = 2
        '
        'GroupKahlerInterface
        '
        Me.GroupKahlerInterface.Controls.Add(Me.CheckKahlerMonitorImport)
        Me.GroupKahlerInterface.Controls.Add(Me.Label13)
        Me.GroupKahlerInterface.Controls.Add(Me.ButtonBrowseKahlerFolder)
        Me.GroupKahlerInterface.Controls.Add(Me.Label12)
        Me.GroupKahlerInterface.Controls.Add(Me.Label11)
        Me.GroupKahlerInterface.Controls.Add(Me.TextKahlerLoc)
        Me.GroupKahlerInterface.Controls.Add(Me.Label10)
        Me.GroupKahlerInterface.Controls.Add(Me.CheckUseKahler)
        Me.GroupKahlerInterface.Controls.Add(Me.TextKahlerIn)
        Me.GroupKahlerInterface.Controls.Add(Me.TextKahlerOut)
        Me.GroupKahlerInterface.Controls.Add(Me.TextKahlerFolder)
        Me.GroupKahlerInterface.Location = New System.Drawing.Point(11, 11)
        Me.GroupKahlerInterface.Name = "GroupKahlerInterface"
        Me.GroupKahlerInterface.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupKahlerInterface.Size = New System.Drawing.Size(284, 221)
        Me.GroupKahlerInterface.TabIndex = 0
        Me.GroupKahlerInterface.TabStop = False
        Me.GroupKahlerInterface.Text = "Kahler Interface"
        '
        'CheckKahlerMonitorImport
        '
        Me.CheckKahlerMonitorImport.AutoSize = True
        Me.CheckKahlerMonitorImport.Location = New System.Drawing.Point(20, 194)
        Me.CheckKahlerMonitorImport.Name = "CheckKahlerMonitorImport"
        Me.CheckKahlerMonitorImport.Size = New System.Drawing.Size(131, 17)
        Me.CheckKahlerMonitorImport.TabIndex = 10
        Me.CheckKahlerMonitorImport.Text = "Monitor for import data"
        Me.CheckKahlerMonitorImport.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(11, 161)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Kahler Loc:"
        '
        'ButtonBrowseKahlerFolder
        '
        Me.ButtonBrowseKahlerFolder.Location = New System.Drawing.Point(248, 77)
        Me.ButtonBrowseKahlerFolder.Name = "ButtonBrowseKahlerFolder"
        Me.ButtonBrowseKahlerFolder.Size = New System.Drawing.Size(25, 23)
        Me.ButtonBrowseKahlerFolder.TabIndex = 3
        Me.ButtonBrowseKahlerFolder.Text = "..."
        Me.ButtonBrowseKahlerFolder.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(132, 108)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(81, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Import Filename"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 108)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Export Filename"
        '
        'TextKahlerLoc
        '
        Me.TextKahlerLoc.Location = New System.Drawing.Point(95, 158)
        Me.TextKahlerLoc.Name = "TextKahlerLoc"
        Me.TextKahlerLoc.Size = New System.Drawing.Size(31, 20)
        Me.TextKahlerLoc.TabIndex = 9
        Me.TextKahlerLoc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 63)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Interface folder"
        '
        'CheckUseKahler
        '
        Me.CheckUseKahler.AutoSize = True
        Me.CheckUseKahler.Location = New System.Drawing.Point(20, 29)
        Me.CheckUseKahler.Name = "CheckUseKahler"
        Me.CheckUseKahler.Size = New System.Drawing.Size(123, 17)
        Me.CheckUseKahler.TabIndex = 0
        Me.CheckUseKahler.Text = "Use Kahler Interface"
        Me.CheckUseKahler.UseVisualStyleBackColor = True
        '
        'TextKahlerIn
        '
        Me.TextKahlerIn.Location = New System.Drawing.Point(132, 124)
        Me.TextKahlerIn.Name = "TextKahlerIn"
        Me.TextKahlerIn.Size = New System.Drawing.Size(110, 20)
        Me.TextKahlerIn.TabIndex = 7
        '
        'TextKahlerOut
        '
        Me.TextKahlerOut.Location = New System.Drawing.Point(11, 124)
        Me.TextKahlerOut.Name = "TextKahlerOut"
        Me.TextKahlerOut.Size = New System.Drawing.Size(115, 20)
        Me.TextKahlerOut.TabIndex = 5
        '
        'TextKahlerFolder
        '
        Me.TextKahlerFolder.Location = New System.Drawing.Point(11, 79)
        Me.TextKahlerFolder.Name = "TextKahlerFolder"
        Me.TextKahlerFolder.Size = New System.Drawing.Size(231, 20)
        Me.TextKahlerFolder.TabIndex = 2
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(836, 493)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(755, 493)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ErrPro
        '
        Me.ErrPro.ContainerControl = Me
        '
        'TextEmergencyContract
        '
        Me.TextEmergencyContract.Location = New System.Drawing.Point(150, 344)
        Me.TextEmergencyContract.Name = "TextEmergencyContract"
        Me.TextEmergencyContract.Size = New System.Drawing.Size(93, 20)
        Me.TextEmergencyContract.TabIndex = 19
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(150, 328)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(57, 13)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "Contract #"
        '
        'AgronomySettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(923, 528)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AgronomySettings"
        Me.Text = "Agronomy Settings"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupKahlerInterface.ResumeLayout(False)
        Me.GroupKahlerInterface.PerformLayout()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckFormulaSort As System.Windows.Forms.CheckBox
    Friend WithEvents ComboChemRefType As System.Windows.Forms.ComboBox
    Friend WithEvents TextChemEDept As System.Windows.Forms.TextBox
    Friend WithEvents TextChemSDept As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents ComboBlended As System.Windows.Forms.ComboBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents TextMaxOrder As System.Windows.Forms.TextBox
    Friend WithEvents TextNextOrder As System.Windows.Forms.TextBox
    Friend WithEvents TextMinOrder As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckNoRUCPrompt As System.Windows.Forms.CheckBox
    Friend WithEvents CheckDispatchManager As System.Windows.Forms.CheckBox
    Friend WithEvents CheckShortSpray As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents TextShipCopy As System.Windows.Forms.TextBox
    Friend WithEvents TextSprayCopy As System.Windows.Forms.TextBox
    Friend WithEvents TextBlendCopy As System.Windows.Forms.TextBox
    Friend WithEvents CheckShip As System.Windows.Forms.CheckBox
    Friend WithEvents CheckSpray As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBlend As System.Windows.Forms.CheckBox
    Friend WithEvents CheckPrintFarmFieldID As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents TextMaxPPM As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents CheckRanco As System.Windows.Forms.CheckBox
    Friend WithEvents TextMaxRPM As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ErrPro As System.Windows.Forms.ErrorProvider
    Friend WithEvents ComboFormulaSeq As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CheckNoRound As System.Windows.Forms.CheckBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents TextBatchGal As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents ComboBatchType As System.Windows.Forms.ComboBox
    Friend WithEvents TextBatchSize As System.Windows.Forms.TextBox
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents ComboRound As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents CheckAllowCost As System.Windows.Forms.CheckBox
    Friend WithEvents CheckNoPrintFarmField As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextDefaultFormula As System.Windows.Forms.TextBox
    Friend WithEvents CheckNoPrintGA As System.Windows.Forms.CheckBox
    Friend WithEvents CheckNoPrintApplicator As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLowestCost As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLiquidAsLBS As System.Windows.Forms.CheckBox
    Friend WithEvents CheckCustomSource As System.Windows.Forms.CheckBox
    Friend WithEvents CheckUnblendFertilizers As System.Windows.Forms.CheckBox
    Friend WithEvents CheckAllInvBlends As System.Windows.Forms.CheckBox
    Friend WithEvents CheckLiquidNoRound As System.Windows.Forms.CheckBox
    Friend WithEvents GroupKahlerInterface As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonBrowseKahlerFolder As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CheckUseKahler As System.Windows.Forms.CheckBox
    Friend WithEvents TextKahlerIn As System.Windows.Forms.TextBox
    Friend WithEvents TextKahlerOut As System.Windows.Forms.TextBox
    Friend WithEvents TextKahlerFolder As System.Windows.Forms.TextBox
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextKahlerLoc As System.Windows.Forms.TextBox
    Friend WithEvents TextEmergency As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonBrowseMurrayFolder As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CheckUseMurray As System.Windows.Forms.CheckBox
    Friend WithEvents TextMurrayFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextMurrayLoc As System.Windows.Forms.TextBox
    Friend WithEvents ButtonBrowseFolder As System.Windows.Forms.Button
    Friend WithEvents TextFileShare As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ButtonBrowseMurrayFolderLiquid As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextMurrayFolderLiquid As System.Windows.Forms.TextBox
    Friend WithEvents CheckDualPrinters As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonBrowseJungeFolder As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CheckUseJunge As System.Windows.Forms.CheckBox
    Friend WithEvents TextJungeLoc As System.Windows.Forms.TextBox
    Friend WithEvents TextJungeFolder As System.Windows.Forms.TextBox
    Friend WithEvents CheckMurrayMonitorImport As System.Windows.Forms.CheckBox
    Friend WithEvents CheckKahlerMonitorImport As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckAgLogic As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextAgLogicLoc As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextALPassword As System.Windows.Forms.TextBox
    Friend WithEvents TextALUsername As System.Windows.Forms.TextBox
    Friend WithEvents TextALBaseURL As System.Windows.Forms.TextBox
    Friend WithEvents CheckSWOBarcodes As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ButtonInstall As System.Windows.Forms.Button
    Friend WithEvents TextEmergencyContract As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
End Class
