Partial Class iSeriesSynch
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(iSeriesSynch))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ButtonImportVertrax = New System.Windows.Forms.Button
        Me.ButtonEOD = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.TextSettings = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextApplStat = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextCallStat = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextTickStat = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextTankStat = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ButtonViewHistory = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.DateTimeUpload = New System.Windows.Forms.DateTimePicker
        Me.RadioUploadDate = New System.Windows.Forms.RadioButton
        Me.RadioUploadSince = New System.Windows.Forms.RadioButton
        Me.RadioUploadAll = New System.Windows.Forms.RadioButton
        Me.ButtonUpload = New System.Windows.Forms.Button
        Me.GroupStatusUp = New System.Windows.Forms.GroupBox
        Me.LabelStatusUp = New System.Windows.Forms.Label
        Me.ProgressUp = New System.Windows.Forms.ProgressBar
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.ButtonTest = New System.Windows.Forms.Button
        Me.CheckFuelCalls = New System.Windows.Forms.CheckBox
        Me.CheckGeneral = New System.Windows.Forms.CheckBox
        Me.CheckContracts = New System.Windows.Forms.CheckBox
        Me.CheckCustomers = New System.Windows.Forms.CheckBox
        Me.CheckItems = New System.Windows.Forms.CheckBox
        Me.CheckEnergy = New System.Windows.Forms.CheckBox
        Me.CheckAll = New System.Windows.Forms.CheckBox
        Me.ButtonDownloadData = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.GroupStatusDown = New System.Windows.Forms.GroupBox
        Me.LabelStatusData = New System.Windows.Forms.Label
        Me.ProgressData = New System.Windows.Forms.ProgressBar
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.CheckGetSettings = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CheckAllDrivers = New System.Windows.Forms.CheckBox
        Me.CheckClearDeliveries = New System.Windows.Forms.CheckBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.DateTimeDelivery = New System.Windows.Forms.DateTimePicker
        Me.RadioDeliverySince = New System.Windows.Forms.RadioButton
        Me.RadioDeliveryAll = New System.Windows.Forms.RadioButton
        Me.TextDriver = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ButtonDownloadDeliveries = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LabelDeliveries = New System.Windows.Forms.Label
        Me.ProgressDeliveries = New System.Windows.Forms.ProgressBar
        Me.ButtonDone = New System.Windows.Forms.Button
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ComboiSeries = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TextEOD = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupStatusUp.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupStatusDown.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(508, 440)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ButtonImportVertrax)
        Me.TabPage1.Controls.Add(Me.ButtonEOD)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.ButtonViewHistory)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.DateTimeUpload)
        Me.TabPage1.Controls.Add(Me.RadioUploadDate)
        Me.TabPage1.Controls.Add(Me.RadioUploadSince)
        Me.TabPage1.Controls.Add(Me.RadioUploadAll)
        Me.TabPage1.Controls.Add(Me.ButtonUpload)
        Me.TabPage1.Controls.Add(Me.GroupStatusUp)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(8)
        Me.TabPage1.Size = New System.Drawing.Size(500, 414)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Upload to iSeries"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ButtonImportVertrax
        '
        Me.ButtonImportVertrax.Location = New System.Drawing.Point(148, 192)
        Me.ButtonImportVertrax.Name = "ButtonImportVertrax"
        Me.ButtonImportVertrax.Size = New System.Drawing.Size(132, 23)
        Me.ButtonImportVertrax.TabIndex = 14
        Me.ButtonImportVertrax.Text = "Import Vertrax"
        Me.ButtonImportVertrax.UseVisualStyleBackColor = True
        '
        'ButtonEOD
        '
        Me.ButtonEOD.Location = New System.Drawing.Point(148, 268)
        Me.ButtonEOD.Name = "ButtonEOD"
        Me.ButtonEOD.Size = New System.Drawing.Size(132, 23)
        Me.ButtonEOD.TabIndex = 13
        Me.ButtonEOD.Text = "Run EOD Reports"
        Me.ButtonEOD.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextEOD)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.TextSettings)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.TextApplStat)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.TextCallStat)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.TextTickStat)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.TextTankStat)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Location = New System.Drawing.Point(333, 65)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox4.Size = New System.Drawing.Size(156, 186)
        Me.GroupBox4.TabIndex = 12
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Upload Stats"
        '
        'TextSettings
        '
        Me.TextSettings.Location = New System.Drawing.Point(87, 129)
        Me.TextSettings.Name = "TextSettings"
        Me.TextSettings.ReadOnly = True
        Me.TextSettings.Size = New System.Drawing.Size(58, 20)
        Me.TextSettings.TabIndex = 9
        Me.TextSettings.Text = "0"
        Me.TextSettings.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 132)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Settings:"
        '
        'TextApplStat
        '
        Me.TextApplStat.Location = New System.Drawing.Point(87, 102)
        Me.TextApplStat.Name = "TextApplStat"
        Me.TextApplStat.ReadOnly = True
        Me.TextApplStat.Size = New System.Drawing.Size(58, 20)
        Me.TextApplStat.TabIndex = 7
        Me.TextApplStat.Text = "0"
        Me.TextApplStat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 105)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Appliances:"
        '
        'TextCallStat
        '
        Me.TextCallStat.Location = New System.Drawing.Point(87, 76)
        Me.TextCallStat.Name = "TextCallStat"
        Me.TextCallStat.ReadOnly = True
        Me.TextCallStat.Size = New System.Drawing.Size(58, 20)
        Me.TextCallStat.TabIndex = 5
        Me.TextCallStat.Text = "0"
        Me.TextCallStat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 79)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Calls:"
        '
        'TextTickStat
        '
        Me.TextTickStat.Location = New System.Drawing.Point(87, 50)
        Me.TextTickStat.Name = "TextTickStat"
        Me.TextTickStat.ReadOnly = True
        Me.TextTickStat.Size = New System.Drawing.Size(58, 20)
        Me.TextTickStat.TabIndex = 3
        Me.TextTickStat.Text = "0"
        Me.TextTickStat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Tickets:"
        '
        'TextTankStat
        '
        Me.TextTankStat.Location = New System.Drawing.Point(87, 24)
        Me.TextTankStat.Name = "TextTankStat"
        Me.TextTankStat.ReadOnly = True
        Me.TextTankStat.Size = New System.Drawing.Size(58, 20)
        Me.TextTankStat.TabIndex = 1
        Me.TextTankStat.Text = "0"
        Me.TextTankStat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Tanks:"
        '
        'ButtonViewHistory
        '
        Me.ButtonViewHistory.Location = New System.Drawing.Point(333, 268)
        Me.ButtonViewHistory.Name = "ButtonViewHistory"
        Me.ButtonViewHistory.Size = New System.Drawing.Size(156, 23)
        Me.ButtonViewHistory.TabIndex = 11
        Me.ButtonViewHistory.Text = "View Upload History"
        Me.ButtonViewHistory.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(441, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'DateTimeUpload
        '
        Me.DateTimeUpload.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimeUpload.Location = New System.Drawing.Point(22, 97)
        Me.DateTimeUpload.Name = "DateTimeUpload"
        Me.DateTimeUpload.Size = New System.Drawing.Size(89, 20)
        Me.DateTimeUpload.TabIndex = 3
        '
        'RadioUploadDate
        '
        Me.RadioUploadDate.AutoSize = True
        Me.RadioUploadDate.Location = New System.Drawing.Point(22, 51)
        Me.RadioUploadDate.Name = "RadioUploadDate"
        Me.RadioUploadDate.Size = New System.Drawing.Size(185, 17)
        Me.RadioUploadDate.TabIndex = 1
        Me.RadioUploadDate.TabStop = True
        Me.RadioUploadDate.Text = "Only Unsent Tickets Created on..."
        Me.RadioUploadDate.UseVisualStyleBackColor = True
        '
        'RadioUploadSince
        '
        Me.RadioUploadSince.AutoSize = True
        Me.RadioUploadSince.Location = New System.Drawing.Point(22, 74)
        Me.RadioUploadSince.Name = "RadioUploadSince"
        Me.RadioUploadSince.Size = New System.Drawing.Size(150, 17)
        Me.RadioUploadSince.TabIndex = 2
        Me.RadioUploadSince.TabStop = True
        Me.RadioUploadSince.Text = "All Unsent Tickets Since..."
        Me.RadioUploadSince.UseVisualStyleBackColor = True
        '
        'RadioUploadAll
        '
        Me.RadioUploadAll.AutoSize = True
        Me.RadioUploadAll.Checked = True
        Me.RadioUploadAll.Location = New System.Drawing.Point(22, 20)
        Me.RadioUploadAll.Name = "RadioUploadAll"
        Me.RadioUploadAll.Size = New System.Drawing.Size(111, 17)
        Me.RadioUploadAll.TabIndex = 0
        Me.RadioUploadAll.TabStop = True
        Me.RadioUploadAll.Text = "All Unsent Tickets"
        Me.RadioUploadAll.UseVisualStyleBackColor = True
        '
        'ButtonUpload
        '
        Me.ButtonUpload.Location = New System.Drawing.Point(22, 268)
        Me.ButtonUpload.Name = "ButtonUpload"
        Me.ButtonUpload.Size = New System.Drawing.Size(75, 23)
        Me.ButtonUpload.TabIndex = 4
        Me.ButtonUpload.Text = "&Upload"
        Me.ButtonUpload.UseVisualStyleBackColor = True
        '
        'GroupStatusUp
        '
        Me.GroupStatusUp.Controls.Add(Me.LabelStatusUp)
        Me.GroupStatusUp.Controls.Add(Me.ProgressUp)
        Me.GroupStatusUp.Location = New System.Drawing.Point(11, 306)
        Me.GroupStatusUp.Name = "GroupStatusUp"
        Me.GroupStatusUp.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupStatusUp.Size = New System.Drawing.Size(478, 83)
        Me.GroupStatusUp.TabIndex = 5
        Me.GroupStatusUp.TabStop = False
        Me.GroupStatusUp.Text = "Status"
        '
        'LabelStatusUp
        '
        Me.LabelStatusUp.AutoSize = True
        Me.LabelStatusUp.Location = New System.Drawing.Point(8, 27)
        Me.LabelStatusUp.Name = "LabelStatusUp"
        Me.LabelStatusUp.Size = New System.Drawing.Size(39, 13)
        Me.LabelStatusUp.TabIndex = 0
        Me.LabelStatusUp.Text = "Label1"
        '
        'ProgressUp
        '
        Me.ProgressUp.Location = New System.Drawing.Point(11, 43)
        Me.ProgressUp.Name = "ProgressUp"
        Me.ProgressUp.Size = New System.Drawing.Size(456, 23)
        Me.ProgressUp.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ButtonTest)
        Me.TabPage2.Controls.Add(Me.CheckFuelCalls)
        Me.TabPage2.Controls.Add(Me.CheckGeneral)
        Me.TabPage2.Controls.Add(Me.CheckContracts)
        Me.TabPage2.Controls.Add(Me.CheckCustomers)
        Me.TabPage2.Controls.Add(Me.CheckItems)
        Me.TabPage2.Controls.Add(Me.CheckEnergy)
        Me.TabPage2.Controls.Add(Me.CheckAll)
        Me.TabPage2.Controls.Add(Me.ButtonDownloadData)
        Me.TabPage2.Controls.Add(Me.PictureBox2)
        Me.TabPage2.Controls.Add(Me.GroupStatusDown)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(8)
        Me.TabPage2.Size = New System.Drawing.Size(500, 414)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Download to PC"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ButtonTest
        '
        Me.ButtonTest.Location = New System.Drawing.Point(205, 281)
        Me.ButtonTest.Name = "ButtonTest"
        Me.ButtonTest.Size = New System.Drawing.Size(75, 23)
        Me.ButtonTest.TabIndex = 16
        Me.ButtonTest.Text = "&Test"
        Me.ButtonTest.UseVisualStyleBackColor = True
        Me.ButtonTest.Visible = False
        '
        'CheckFuelCalls
        '
        Me.CheckFuelCalls.AutoSize = True
        Me.CheckFuelCalls.Location = New System.Drawing.Point(22, 147)
        Me.CheckFuelCalls.Name = "CheckFuelCalls"
        Me.CheckFuelCalls.Size = New System.Drawing.Size(144, 17)
        Me.CheckFuelCalls.TabIndex = 12
        Me.CheckFuelCalls.Text = "Energy (Driver Fuel Calls)"
        Me.CheckFuelCalls.UseVisualStyleBackColor = True
        '
        'CheckGeneral
        '
        Me.CheckGeneral.AutoSize = True
        Me.CheckGeneral.Location = New System.Drawing.Point(22, 89)
        Me.CheckGeneral.Name = "CheckGeneral"
        Me.CheckGeneral.Size = New System.Drawing.Size(229, 17)
        Me.CheckGeneral.TabIndex = 3
        Me.CheckGeneral.Text = "General AR (Discounts, Tax Codes, Terms)"
        Me.CheckGeneral.UseVisualStyleBackColor = True
        '
        'CheckContracts
        '
        Me.CheckContracts.AutoSize = True
        Me.CheckContracts.Location = New System.Drawing.Point(22, 43)
        Me.CheckContracts.Name = "CheckContracts"
        Me.CheckContracts.Size = New System.Drawing.Size(211, 17)
        Me.CheckContracts.TabIndex = 1
        Me.CheckContracts.Text = "Contracts (Prepay && Booking Balances)"
        Me.CheckContracts.UseVisualStyleBackColor = True
        '
        'CheckCustomers
        '
        Me.CheckCustomers.AutoSize = True
        Me.CheckCustomers.Location = New System.Drawing.Point(22, 20)
        Me.CheckCustomers.Name = "CheckCustomers"
        Me.CheckCustomers.Size = New System.Drawing.Size(148, 17)
        Me.CheckCustomers.TabIndex = 0
        Me.CheckCustomers.Text = "Customers, Aging, && Splits"
        Me.CheckCustomers.UseVisualStyleBackColor = True
        '
        'CheckItems
        '
        Me.CheckItems.AutoSize = True
        Me.CheckItems.Location = New System.Drawing.Point(22, 66)
        Me.CheckItems.Name = "CheckItems"
        Me.CheckItems.Size = New System.Drawing.Size(95, 17)
        Me.CheckItems.TabIndex = 2
        Me.CheckItems.Text = "Items && Pricing"
        Me.CheckItems.UseVisualStyleBackColor = True
        '
        'CheckEnergy
        '
        Me.CheckEnergy.AutoSize = True
        Me.CheckEnergy.Location = New System.Drawing.Point(22, 124)
        Me.CheckEnergy.Name = "CheckEnergy"
        Me.CheckEnergy.Size = New System.Drawing.Size(159, 17)
        Me.CheckEnergy.TabIndex = 4
        Me.CheckEnergy.Text = "Energy (Customer Tank File)"
        Me.CheckEnergy.UseVisualStyleBackColor = True
        '
        'CheckAll
        '
        Me.CheckAll.AutoSize = True
        Me.CheckAll.Location = New System.Drawing.Point(22, 245)
        Me.CheckAll.Name = "CheckAll"
        Me.CheckAll.Size = New System.Drawing.Size(137, 17)
        Me.CheckAll.TabIndex = 8
        Me.CheckAll.Text = "Synchronize Everything"
        Me.CheckAll.UseVisualStyleBackColor = True
        '
        'ButtonDownloadData
        '
        Me.ButtonDownloadData.Location = New System.Drawing.Point(22, 281)
        Me.ButtonDownloadData.Name = "ButtonDownloadData"
        Me.ButtonDownloadData.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDownloadData.TabIndex = 10
        Me.ButtonDownloadData.Text = "&Download"
        Me.ButtonDownloadData.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(441, 11)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.TabStop = False
        '
        'GroupStatusDown
        '
        Me.GroupStatusDown.Controls.Add(Me.LabelStatusData)
        Me.GroupStatusDown.Controls.Add(Me.ProgressData)
        Me.GroupStatusDown.Location = New System.Drawing.Point(11, 319)
        Me.GroupStatusDown.Name = "GroupStatusDown"
        Me.GroupStatusDown.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupStatusDown.Size = New System.Drawing.Size(478, 83)
        Me.GroupStatusDown.TabIndex = 11
        Me.GroupStatusDown.TabStop = False
        Me.GroupStatusDown.Text = "Status"
        '
        'LabelStatusData
        '
        Me.LabelStatusData.AutoSize = True
        Me.LabelStatusData.Location = New System.Drawing.Point(8, 27)
        Me.LabelStatusData.Name = "LabelStatusData"
        Me.LabelStatusData.Size = New System.Drawing.Size(39, 13)
        Me.LabelStatusData.TabIndex = 0
        Me.LabelStatusData.Text = "Label1"
        '
        'ProgressData
        '
        Me.ProgressData.Location = New System.Drawing.Point(11, 43)
        Me.ProgressData.Name = "ProgressData"
        Me.ProgressData.Size = New System.Drawing.Size(456, 23)
        Me.ProgressData.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.CheckGetSettings)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.CheckAllDrivers)
        Me.TabPage3.Controls.Add(Me.CheckClearDeliveries)
        Me.TabPage3.Controls.Add(Me.PictureBox3)
        Me.TabPage3.Controls.Add(Me.DateTimeDelivery)
        Me.TabPage3.Controls.Add(Me.RadioDeliverySince)
        Me.TabPage3.Controls.Add(Me.RadioDeliveryAll)
        Me.TabPage3.Controls.Add(Me.TextDriver)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.ButtonDownloadDeliveries)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(8)
        Me.TabPage3.Size = New System.Drawing.Size(500, 414)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Get Delivery History"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'CheckGetSettings
        '
        Me.CheckGetSettings.AutoSize = True
        Me.CheckGetSettings.Location = New System.Drawing.Point(22, 147)
        Me.CheckGetSettings.Name = "CheckGetSettings"
        Me.CheckGetSettings.Size = New System.Drawing.Size(134, 17)
        Me.CheckGetSettings.TabIndex = 19
        Me.CheckGetSettings.Text = "Download Settings File"
        Me.CheckGetSettings.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Maroon
        Me.Label2.Location = New System.Drawing.Point(19, 230)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(415, 26)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Clearing data could result in lost tickets!  If any unmerged tickets are found, yo" & _
            "u will be " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "notified and given an option to cancel before they are deleted.  "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(117, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "or"
        '
        'CheckAllDrivers
        '
        Me.CheckAllDrivers.AutoSize = True
        Me.CheckAllDrivers.Location = New System.Drawing.Point(139, 22)
        Me.CheckAllDrivers.Name = "CheckAllDrivers"
        Me.CheckAllDrivers.Size = New System.Drawing.Size(73, 17)
        Me.CheckAllDrivers.TabIndex = 3
        Me.CheckAllDrivers.Text = "All Drivers"
        Me.CheckAllDrivers.UseVisualStyleBackColor = True
        '
        'CheckClearDeliveries
        '
        Me.CheckClearDeliveries.AutoSize = True
        Me.CheckClearDeliveries.Location = New System.Drawing.Point(22, 210)
        Me.CheckClearDeliveries.Name = "CheckClearDeliveries"
        Me.CheckClearDeliveries.Size = New System.Drawing.Size(287, 17)
        Me.CheckClearDeliveries.TabIndex = 7
        Me.CheckClearDeliveries.Text = "Clear Existing Data (useful for removing unwanted data)"
        Me.CheckClearDeliveries.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(441, 11)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox3.TabIndex = 17
        Me.PictureBox3.TabStop = False
        '
        'DateTimeDelivery
        '
        Me.DateTimeDelivery.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimeDelivery.Location = New System.Drawing.Point(22, 97)
        Me.DateTimeDelivery.Name = "DateTimeDelivery"
        Me.DateTimeDelivery.Size = New System.Drawing.Size(89, 20)
        Me.DateTimeDelivery.TabIndex = 6
        '
        'RadioDeliverySince
        '
        Me.RadioDeliverySince.AutoSize = True
        Me.RadioDeliverySince.Location = New System.Drawing.Point(22, 74)
        Me.RadioDeliverySince.Name = "RadioDeliverySince"
        Me.RadioDeliverySince.Size = New System.Drawing.Size(124, 17)
        Me.RadioDeliverySince.TabIndex = 5
        Me.RadioDeliverySince.TabStop = True
        Me.RadioDeliverySince.Text = "All Deliveries Since..."
        Me.RadioDeliverySince.UseVisualStyleBackColor = True
        '
        'RadioDeliveryAll
        '
        Me.RadioDeliveryAll.AutoSize = True
        Me.RadioDeliveryAll.Checked = True
        Me.RadioDeliveryAll.Location = New System.Drawing.Point(22, 51)
        Me.RadioDeliveryAll.Name = "RadioDeliveryAll"
        Me.RadioDeliveryAll.Size = New System.Drawing.Size(85, 17)
        Me.RadioDeliveryAll.TabIndex = 4
        Me.RadioDeliveryAll.TabStop = True
        Me.RadioDeliveryAll.Text = "All Deliveries"
        Me.RadioDeliveryAll.UseVisualStyleBackColor = True
        '
        'TextDriver
        '
        Me.TextDriver.Location = New System.Drawing.Point(63, 20)
        Me.TextDriver.Name = "TextDriver"
        Me.TextDriver.Size = New System.Drawing.Size(48, 20)
        Me.TextDriver.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Driver:"
        '
        'ButtonDownloadDeliveries
        '
        Me.ButtonDownloadDeliveries.Location = New System.Drawing.Point(22, 268)
        Me.ButtonDownloadDeliveries.Name = "ButtonDownloadDeliveries"
        Me.ButtonDownloadDeliveries.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDownloadDeliveries.TabIndex = 8
        Me.ButtonDownloadDeliveries.Text = "&Download"
        Me.ButtonDownloadDeliveries.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelDeliveries)
        Me.GroupBox1.Controls.Add(Me.ProgressDeliveries)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 306)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox1.Size = New System.Drawing.Size(478, 83)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Status"
        '
        'LabelDeliveries
        '
        Me.LabelDeliveries.AutoSize = True
        Me.LabelDeliveries.Location = New System.Drawing.Point(8, 27)
        Me.LabelDeliveries.Name = "LabelDeliveries"
        Me.LabelDeliveries.Size = New System.Drawing.Size(39, 13)
        Me.LabelDeliveries.TabIndex = 0
        Me.LabelDeliveries.Text = "Label1"
        '
        'ProgressDeliveries
        '
        Me.ProgressDeliveries.Location = New System.Drawing.Point(11, 43)
        Me.ProgressDeliveries.Name = "ProgressDeliveries"
        Me.ProgressDeliveries.Size = New System.Drawing.Size(456, 23)
        Me.ProgressDeliveries.TabIndex = 1
        '
        'ButtonDone
        '
        Me.ButtonDone.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonDone.Location = New System.Drawing.Point(441, 458)
        Me.ButtonDone.Name = "ButtonDone"
        Me.ButtonDone.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDone.TabIndex = 3
        Me.ButtonDone.Text = "D&one"
        Me.ButtonDone.UseVisualStyleBackColor = True
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        '
        'ComboiSeries
        '
        Me.ComboiSeries.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboiSeries.FormattingEnabled = True
        Me.ComboiSeries.Location = New System.Drawing.Point(95, 458)
        Me.ComboiSeries.Name = "ComboiSeries"
        Me.ComboiSeries.Size = New System.Drawing.Size(201, 21)
        Me.ComboiSeries.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 461)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Synchronize to:"
        '
        'TextEOD
        '
        Me.TextEOD.Location = New System.Drawing.Point(87, 155)
        Me.TextEOD.Name = "TextEOD"
        Me.TextEOD.ReadOnly = True
        Me.TextEOD.Size = New System.Drawing.Size(58, 20)
        Me.TextEOD.TabIndex = 11
        Me.TextEOD.Text = "0"
        Me.TextEOD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 158)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "EOD Reports:"
        '
        'iSeriesSynch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonDone
        Me.ClientSize = New System.Drawing.Size(527, 503)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboiSeries)
        Me.Controls.Add(Me.ButtonDone)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "iSeriesSynch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Database Synchronization"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupStatusUp.ResumeLayout(False)
        Me.GroupStatusUp.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupStatusDown.ResumeLayout(False)
        Me.GroupStatusDown.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
