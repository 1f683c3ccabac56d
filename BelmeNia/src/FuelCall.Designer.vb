Partial Class FuelCall
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboAccount = New System.Windows.Forms.ComboBox()
        Me.ButtonLookupAccount = New System.Windows.Forms.Button()
        Me.ButtonInfo = New System.Windows.Forms.Button()
        Me.ButtonBillToLookup = New System.Windows.Forms.Button()
        Me.LabelName = New System.Windows.Forms.Label()
        Me.LabelCOD = New System.Windows.Forms.Label()
        Me.LabelContact = New System.Windows.Forms.Label()
        Me.TextCallContact = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextHomePhone = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextCellPhone = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.LabelAccountBalance = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.LabelPrepayBalance = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TextTaxCode = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LabelBudgetTank = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.LabelCustomerType = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LabelARMemo = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBillTo = New System.Windows.Forms.TextBox()
        Me.CheckEmailCust = New System.Windows.Forms.CheckBox()
        Me.TextEmailCust = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckNoTank = New System.Windows.Forms.CheckBox()
        Me.ComboTank = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextFuelType = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextFuelUse = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextDelType = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextCapacity = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextRemaining = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextPL = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextAddress1 = New System.Windows.Forms.TextBox()
        Me.TextAddress2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextCity = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextState = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextLat = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextLong = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextDriver = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextRoute = New System.Windows.Forms.TextBox()
        Me.LabelLastFillDate = New System.Windows.Forms.Label()
        Me.TextLastFillDate = New System.Windows.Forms.TextBox()
        Me.LabelNextDD = New System.Windows.Forms.Label()
        Me.TextNextDD = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextComments1 = New System.Windows.Forms.TextBox()
        Me.TextComments2 = New System.Windows.Forms.TextBox()
        Me.TextComments3 = New System.Windows.Forms.TextBox()
        Me.TextComments4 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TextTankMemo = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DateTimeCall = New System.Windows.Forms.DateTimePicker()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DateTimeReqFill = New System.Windows.Forms.DateTimePicker()
        Me.CheckBoxSchedule = New System.Windows.Forms.CheckBox()
        Me.DateTimeScheduled = New System.Windows.Forms.DateTimePicker()
        Me.CheckFillTank = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextGallons = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextOpenedBy = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextItem1 = New System.Windows.Forms.TextBox()
        Me.ButtonLookupItem1 = New System.Windows.Forms.Button()
        Me.TextItem2 = New System.Windows.Forms.TextBox()
        Me.ButtonLookupItem2 = New System.Windows.Forms.Button()
        Me.TextItem3 = New System.Windows.Forms.TextBox()
        Me.ButtonLookupItem3 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextOpenComment1 = New System.Windows.Forms.TextBox()
        Me.TextOpenComment2 = New System.Windows.Forms.TextBox()
        Me.TextOpenComment3 = New System.Windows.Forms.TextBox()
        Me.TextOpenComment4 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TextBigComment = New System.Windows.Forms.TextBox()
        Me.CheckDriverNotified = New System.Windows.Forms.CheckBox()
        Me.CheckEmailDriver = New System.Windows.Forms.CheckBox()
        Me.TextEmailDriver = New System.Windows.Forms.TextBox()
        Me.CheckLeak = New System.Windows.Forms.CheckBox()
        Me.CheckRunOut = New System.Windows.Forms.CheckBox()
        Me.CheckEmergency = New System.Windows.Forms.CheckBox()
        Me.ButtonEmergency = New System.Windows.Forms.Button()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Account_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Data = New BelmeNia.data()
        Me.Account_masterTableAdapter = New BelmeNia.dataTableAdapters.account_masterTableAdapter()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Account_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboAccount)
        Me.GroupBox1.Controls.Add(Me.ButtonLookupAccount)
        Me.GroupBox1.Controls.Add(Me.ButtonInfo)
        Me.GroupBox1.Controls.Add(Me.ButtonBillToLookup)
        Me.GroupBox1.Controls.Add(Me.LabelName)
        Me.GroupBox1.Controls.Add(Me.LabelCOD)
        Me.GroupBox1.Controls.Add(Me.LabelContact)
        Me.GroupBox1.Controls.Add(Me.TextCallContact)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.TextHomePhone)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.TextCellPhone)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.LabelAccountBalance)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.LabelPrepayBalance)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.TextTaxCode)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.LabelBudgetTank)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.LabelCustomerType)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.LabelARMemo)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.TextBillTo)
        Me.GroupBox1.Controls.Add(Me.CheckEmailCust)
        Me.GroupBox1.Controls.Add(Me.TextEmailCust)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(736, 142)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.Text = "Customer"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Account"
        '
        'ComboAccount
        '
        Me.ComboAccount.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboAccount.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboAccount.DataSource = Me.Account_masterBindingSource
        Me.ComboAccount.DisplayMember = "am_display"
        Me.ComboAccount.FormattingEnabled = True
        Me.ComboAccount.ValueMember = "am_account"
        Me.ComboAccount.Location = New System.Drawing.Point(80, 19)
        Me.ComboAccount.Name = "ComboAccount"
        Me.ComboAccount.Size = New System.Drawing.Size(250, 21)
        Me.ComboAccount.TabIndex = 3
        '
        'ButtonLookupAccount
        '
        Me.ButtonLookupAccount.UseVisualStyleBackColor = True
        Me.ButtonLookupAccount.Location = New System.Drawing.Point(334, 18)
        Me.ButtonLookupAccount.Name = "ButtonLookupAccount"
        Me.ButtonLookupAccount.Size = New System.Drawing.Size(28, 23)
        Me.ButtonLookupAccount.TabIndex = 4
        Me.ButtonLookupAccount.Text = "..."
        '
        'ButtonInfo
        '
        Me.ButtonInfo.UseVisualStyleBackColor = True
        Me.ButtonInfo.Location = New System.Drawing.Point(366, 18)
        Me.ButtonInfo.Name = "ButtonInfo"
        Me.ButtonInfo.Size = New System.Drawing.Size(60, 23)
        Me.ButtonInfo.TabIndex = 5
        Me.ButtonInfo.Text = "&Info..."
        '
        'ButtonBillToLookup
        '
        Me.ButtonBillToLookup.UseVisualStyleBackColor = True
        Me.ButtonBillToLookup.Location = New System.Drawing.Point(430, 18)
        Me.ButtonBillToLookup.Name = "ButtonBillToLookup"
        Me.ButtonBillToLookup.Size = New System.Drawing.Size(90, 23)
        Me.ButtonBillToLookup.TabIndex = 6
        Me.ButtonBillToLookup.Text = "&Tank Lookup..."
        '
        'LabelName
        '
        Me.LabelName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LabelName.Location = New System.Drawing.Point(80, 45)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(250, 13)
        Me.LabelName.TabIndex = 7
        '
        'LabelCOD
        '
        Me.LabelCOD.Location = New System.Drawing.Point(334, 45)
        Me.LabelCOD.Name = "LabelCOD"
        Me.LabelCOD.Size = New System.Drawing.Size(90, 13)
        Me.LabelCOD.TabIndex = 8
        '
        'LabelContact
        '
        Me.LabelContact.AutoSize = True
        Me.LabelContact.Location = New System.Drawing.Point(10, 68)
        Me.LabelContact.Name = "LabelContact"
        Me.LabelContact.Size = New System.Drawing.Size(44, 13)
        Me.LabelContact.TabIndex = 9
        Me.LabelContact.Text = "Contact"
        '
        'TextCallContact
        '
        Me.TextCallContact.MaxLength = 50
        Me.TextCallContact.Location = New System.Drawing.Point(80, 65)
        Me.TextCallContact.Name = "TextCallContact"
        Me.TextCallContact.Size = New System.Drawing.Size(160, 20)
        Me.TextCallContact.TabIndex = 10
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(250, 68)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 13)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "Home Phone"
        '
        'TextHomePhone
        '
        Me.TextHomePhone.Location = New System.Drawing.Point(318, 65)
        Me.TextHomePhone.Name = "TextHomePhone"
        Me.TextHomePhone.Size = New System.Drawing.Size(100, 20)
        Me.TextHomePhone.TabIndex = 12
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(428, 68)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(58, 13)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "Cell Phone"
        '
        'TextCellPhone
        '
        Me.TextCellPhone.Location = New System.Drawing.Point(490, 65)
        Me.TextCellPhone.Name = "TextCellPhone"
        Me.TextCellPhone.Size = New System.Drawing.Size(100, 20)
        Me.TextCellPhone.TabIndex = 14
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 94)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 13)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "Balance"
        '
        'LabelAccountBalance
        '
        Me.LabelAccountBalance.Location = New System.Drawing.Point(80, 94)
        Me.LabelAccountBalance.Name = "LabelAccountBalance"
        Me.LabelAccountBalance.Size = New System.Drawing.Size(80, 13)
        Me.LabelAccountBalance.TabIndex = 16
        Me.LabelAccountBalance.Text = "0.00"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(165, 94)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(40, 13)
        Me.Label28.TabIndex = 17
        Me.Label28.Text = "Prepay"
        '
        'LabelPrepayBalance
        '
        Me.LabelPrepayBalance.Location = New System.Drawing.Point(210, 94)
        Me.LabelPrepayBalance.Name = "LabelPrepayBalance"
        Me.LabelPrepayBalance.Size = New System.Drawing.Size(80, 13)
        Me.LabelPrepayBalance.TabIndex = 18
        Me.LabelPrepayBalance.Text = "0.00"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(295, 94)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(53, 13)
        Me.Label30.TabIndex = 19
        Me.Label30.Text = "Tax Code"
        '
        'TextTaxCode
        '
        Me.TextTaxCode.ReadOnly = True
        Me.TextTaxCode.Location = New System.Drawing.Point(352, 91)
        Me.TextTaxCode.Name = "TextTaxCode"
        Me.TextTaxCode.Size = New System.Drawing.Size(50, 20)
        Me.TextTaxCode.TabIndex = 20
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(410, 94)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 13)
        Me.Label25.TabIndex = 21
        Me.Label25.Text = "Budget"
        '
        'LabelBudgetTank
        '
        Me.LabelBudgetTank.ForeColor = System.Drawing.Color.Blue
        Me.LabelBudgetTank.Location = New System.Drawing.Point(455, 94)
        Me.LabelBudgetTank.Name = "LabelBudgetTank"
        Me.LabelBudgetTank.Size = New System.Drawing.Size(60, 13)
        Me.LabelBudgetTank.TabIndex = 22
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(520, 94)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(59, 13)
        Me.Label26.TabIndex = 23
        Me.Label26.Text = "Tank Type"
        '
        'LabelCustomerType
        '
        Me.LabelCustomerType.Location = New System.Drawing.Point(582, 94)
        Me.LabelCustomerType.Name = "LabelCustomerType"
        Me.LabelCustomerType.Size = New System.Drawing.Size(140, 13)
        Me.LabelCustomerType.TabIndex = 24
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 118)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(47, 13)
        Me.Label22.TabIndex = 25
        Me.Label22.Text = "A/R Memo"
        '
        'LabelARMemo
        '
        Me.LabelARMemo.ForeColor = System.Drawing.Color.Red
        Me.LabelARMemo.Location = New System.Drawing.Point(80, 118)
        Me.LabelARMemo.Name = "LabelARMemo"
        Me.LabelARMemo.Size = New System.Drawing.Size(400, 13)
        Me.LabelARMemo.TabIndex = 26
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(530, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(38, 13)
        Me.Label27.TabIndex = 27
        Me.Label27.Text = "Bill To"
        '
        'TextBillTo
        '
        Me.TextBillTo.ReadOnly = True
        Me.TextBillTo.Location = New System.Drawing.Point(572, 19)
        Me.TextBillTo.Name = "TextBillTo"
        Me.TextBillTo.Size = New System.Drawing.Size(155, 20)
        Me.TextBillTo.TabIndex = 28
        '
        'CheckEmailCust
        '
        Me.CheckEmailCust.AutoSize = True
        Me.CheckEmailCust.Location = New System.Drawing.Point(600, 44)
        Me.CheckEmailCust.Name = "CheckEmailCust"
        Me.CheckEmailCust.Size = New System.Drawing.Size(100, 17)
        Me.CheckEmailCust.TabIndex = 29
        Me.CheckEmailCust.Text = "E-mail customer"
        Me.CheckEmailCust.UseVisualStyleBackColor = True
        '
        'TextEmailCust
        '
        Me.TextEmailCust.Enabled = False
        Me.TextEmailCust.Location = New System.Drawing.Point(600, 65)
        Me.TextEmailCust.Name = "TextEmailCust"
        Me.TextEmailCust.Size = New System.Drawing.Size(127, 20)
        Me.TextEmailCust.TabIndex = 30
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckNoTank)
        Me.GroupBox2.Controls.Add(Me.ComboTank)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TextFuelType)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TextFuelUse)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.TextDelType)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.TextCapacity)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TextRemaining)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.TextPL)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.TextAddress1)
        Me.GroupBox2.Controls.Add(Me.TextAddress2)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TextCity)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.TextState)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.TextLat)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.TextLong)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.TextDriver)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.TextRoute)
        Me.GroupBox2.Controls.Add(Me.LabelLastFillDate)
        Me.GroupBox2.Controls.Add(Me.TextLastFillDate)
        Me.GroupBox2.Controls.Add(Me.LabelNextDD)
        Me.GroupBox2.Controls.Add(Me.TextNextDD)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.TextComments1)
        Me.GroupBox2.Controls.Add(Me.TextComments2)
        Me.GroupBox2.Controls.Add(Me.TextComments3)
        Me.GroupBox2.Controls.Add(Me.TextComments4)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.TextTankMemo)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 152)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(736, 200)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.Text = "Tank"
        '
        'CheckNoTank
        '
        Me.CheckNoTank.AutoSize = True
        Me.CheckNoTank.Location = New System.Drawing.Point(10, 21)
        Me.CheckNoTank.Name = "CheckNoTank"
        Me.CheckNoTank.Size = New System.Drawing.Size(65, 17)
        Me.CheckNoTank.TabIndex = 32
        Me.CheckNoTank.Text = "No tank"
        Me.CheckNoTank.UseVisualStyleBackColor = True
        '
        'ComboTank
        '
        Me.ComboTank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTank.FormattingEnabled = True
        Me.ComboTank.Location = New System.Drawing.Point(80, 19)
        Me.ComboTank.Name = "ComboTank"
        Me.ComboTank.Size = New System.Drawing.Size(250, 21)
        Me.ComboTank.TabIndex = 33
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 49)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Fuel Type"
        '
        'TextFuelType
        '
        Me.TextFuelType.ReadOnly = True
        Me.TextFuelType.Location = New System.Drawing.Point(80, 46)
        Me.TextFuelType.Name = "TextFuelType"
        Me.TextFuelType.Size = New System.Drawing.Size(100, 20)
        Me.TextFuelType.TabIndex = 35
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Fuel Use"
        '
        'TextFuelUse
        '
        Me.TextFuelUse.ReadOnly = True
        Me.TextFuelUse.Location = New System.Drawing.Point(80, 72)
        Me.TextFuelUse.Name = "TextFuelUse"
        Me.TextFuelUse.Size = New System.Drawing.Size(100, 20)
        Me.TextFuelUse.TabIndex = 37
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 38
        Me.Label5.Text = "Delivery"
        '
        'TextDelType
        '
        Me.TextDelType.ReadOnly = True
        Me.TextDelType.Location = New System.Drawing.Point(80, 98)
        Me.TextDelType.Name = "TextDelType"
        Me.TextDelType.Size = New System.Drawing.Size(100, 20)
        Me.TextDelType.TabIndex = 39
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "Capacity"
        '
        'TextCapacity
        '
        Me.TextCapacity.ReadOnly = True
        Me.TextCapacity.Location = New System.Drawing.Point(80, 124)
        Me.TextCapacity.Name = "TextCapacity"
        Me.TextCapacity.Size = New System.Drawing.Size(100, 20)
        Me.TextCapacity.TabIndex = 41
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 153)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "% Remaining"
        '
        'TextRemaining
        '
        Me.TextRemaining.Location = New System.Drawing.Point(80, 150)
        Me.TextRemaining.Name = "TextRemaining"
        Me.TextRemaining.Size = New System.Drawing.Size(100, 20)
        Me.TextRemaining.TabIndex = 43
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(10, 178)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(60, 13)
        Me.Label29.TabIndex = 44
        Me.Label29.Text = "Price Level"
        '
        'TextPL
        '
        Me.TextPL.Location = New System.Drawing.Point(80, 178)
        Me.TextPL.Name = "TextPL"
        Me.TextPL.Size = New System.Drawing.Size(100, 13)
        Me.TextPL.TabIndex = 45
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(195, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 13)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "Address"
        '
        'TextAddress1
        '
        Me.TextAddress1.MaxLength = 25
        Me.TextAddress1.Location = New System.Drawing.Point(250, 46)
        Me.TextAddress1.Name = "TextAddress1"
        Me.TextAddress1.Size = New System.Drawing.Size(200, 20)
        Me.TextAddress1.TabIndex = 47
        '
        'TextAddress2
        '
        Me.TextAddress2.MaxLength = 25
        Me.TextAddress2.Location = New System.Drawing.Point(250, 72)
        Me.TextAddress2.Name = "TextAddress2"
        Me.TextAddress2.Size = New System.Drawing.Size(200, 20)
        Me.TextAddress2.TabIndex = 48
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(195, 101)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 13)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = "City"
        '
        'TextCity
        '
        Me.TextCity.MaxLength = 25
        Me.TextCity.Location = New System.Drawing.Point(250, 98)
        Me.TextCity.Name = "TextCity"
        Me.TextCity.Size = New System.Drawing.Size(130, 20)
        Me.TextCity.TabIndex = 50
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(385, 101)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 51
        Me.Label10.Text = "State"
        '
        'TextState
        '
        Me.TextState.MaxLength = 2
        Me.TextState.Location = New System.Drawing.Point(420, 98)
        Me.TextState.Name = "TextState"
        Me.TextState.Size = New System.Drawing.Size(30, 20)
        Me.TextState.TabIndex = 52
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(195, 127)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(22, 13)
        Me.Label20.TabIndex = 53
        Me.Label20.Text = "Lat"
        '
        'TextLat
        '
        Me.TextLat.Location = New System.Drawing.Point(250, 124)
        Me.TextLat.Name = "TextLat"
        Me.TextLat.Size = New System.Drawing.Size(80, 20)
        Me.TextLat.TabIndex = 54
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(336, 127)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(31, 13)
        Me.Label21.TabIndex = 55
        Me.Label21.Text = "Long"
        '
        'TextLong
        '
        Me.TextLong.Location = New System.Drawing.Point(370, 124)
        Me.TextLong.Name = "TextLong"
        Me.TextLong.Size = New System.Drawing.Size(80, 20)
        Me.TextLong.TabIndex = 56
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(195, 153)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 13)
        Me.Label17.TabIndex = 57
        Me.Label17.Text = "Driver"
        '
        'TextDriver
        '
        Me.TextDriver.Location = New System.Drawing.Point(250, 150)
        Me.TextDriver.Name = "TextDriver"
        Me.TextDriver.Size = New System.Drawing.Size(60, 20)
        Me.TextDriver.TabIndex = 58
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(336, 153)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(36, 13)
        Me.Label18.TabIndex = 59
        Me.Label18.Text = "Route"
        '
        'TextRoute
        '
        Me.TextRoute.MaxLength = 3
        Me.TextRoute.Location = New System.Drawing.Point(375, 150)
        Me.TextRoute.Name = "TextRoute"
        Me.TextRoute.Size = New System.Drawing.Size(75, 20)
        Me.TextRoute.TabIndex = 60
        '
        'LabelLastFillDate
        '
        Me.LabelLastFillDate.AutoSize = True
        Me.LabelLastFillDate.Location = New System.Drawing.Point(195, 178)
        Me.LabelLastFillDate.Name = "LabelLastFillDate"
        Me.LabelLastFillDate.Size = New System.Drawing.Size(45, 13)
        Me.LabelLastFillDate.TabIndex = 61
        Me.LabelLastFillDate.Text = "Last Fill"
        '
        'TextLastFillDate
        '
        Me.TextLastFillDate.ReadOnly = True
        Me.TextLastFillDate.Location = New System.Drawing.Point(250, 175)
        Me.TextLastFillDate.Name = "TextLastFillDate"
        Me.TextLastFillDate.Size = New System.Drawing.Size(80, 20)
        Me.TextLastFillDate.TabIndex = 62
        '
        'LabelNextDD
        '
        Me.LabelNextDD.AutoSize = True
        Me.LabelNextDD.Location = New System.Drawing.Point(336, 178)
        Me.LabelNextDD.Name = "LabelNextDD"
        Me.LabelNextDD.Size = New System.Drawing.Size(48, 13)
        Me.LabelNextDD.TabIndex = 63
        Me.LabelNextDD.Text = "Next DD"
        '
        'TextNextDD
        '
        Me.TextNextDD.ReadOnly = True
        Me.TextNextDD.Location = New System.Drawing.Point(390, 175)
        Me.TextNextDD.Name = "TextNextDD"
        Me.TextNextDD.Size = New System.Drawing.Size(60, 20)
        Me.TextNextDD.TabIndex = 64
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(465, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 13)
        Me.Label11.TabIndex = 65
        Me.Label11.Text = "Tank Comments"
        '
        'TextComments1
        '
        Me.TextComments1.MaxLength = 40
        Me.TextComments1.Location = New System.Drawing.Point(465, 40)
        Me.TextComments1.Name = "TextComments1"
        Me.TextComments1.Size = New System.Drawing.Size(262, 20)
        Me.TextComments1.TabIndex = 66
        '
        'TextComments2
        '
        Me.TextComments2.MaxLength = 40
        Me.TextComments2.Location = New System.Drawing.Point(465, 62)
        Me.TextComments2.Name = "TextComments2"
        Me.TextComments2.Size = New System.Drawing.Size(262, 20)
        Me.TextComments2.TabIndex = 67
        '
        'TextComments3
        '
        Me.TextComments3.MaxLength = 40
        Me.TextComments3.Location = New System.Drawing.Point(465, 84)
        Me.TextComments3.Name = "TextComments3"
        Me.TextComments3.Size = New System.Drawing.Size(262, 20)
        Me.TextComments3.TabIndex = 68
        '
        'TextComments4
        '
        Me.TextComments4.MaxLength = 40
        Me.TextComments4.Location = New System.Drawing.Point(465, 106)
        Me.TextComments4.Name = "TextComments4"
        Me.TextComments4.Size = New System.Drawing.Size(262, 20)
        Me.TextComments4.TabIndex = 69
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(465, 131)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(62, 13)
        Me.Label31.TabIndex = 70
        Me.Label31.Text = "Instructions"
        '
        'TextTankMemo
        '
        Me.TextTankMemo.Multiline = True
        Me.TextTankMemo.ReadOnly = True
        Me.TextTankMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextTankMemo.Location = New System.Drawing.Point(530, 130)
        Me.TextTankMemo.Name = "TextTankMemo"
        Me.TextTankMemo.Size = New System.Drawing.Size(197, 62)
        Me.TextTankMemo.TabIndex = 71
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.DateTimeCall)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.DateTimeReqFill)
        Me.GroupBox3.Controls.Add(Me.CheckBoxSchedule)
        Me.GroupBox3.Controls.Add(Me.DateTimeScheduled)
        Me.GroupBox3.Controls.Add(Me.CheckFillTank)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.TextGallons)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.TextOpenedBy)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.TextItem1)
        Me.GroupBox3.Controls.Add(Me.ButtonLookupItem1)
        Me.GroupBox3.Controls.Add(Me.TextItem2)
        Me.GroupBox3.Controls.Add(Me.ButtonLookupItem2)
        Me.GroupBox3.Controls.Add(Me.TextItem3)
        Me.GroupBox3.Controls.Add(Me.ButtonLookupItem3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.TextOpenComment1)
        Me.GroupBox3.Controls.Add(Me.TextOpenComment2)
        Me.GroupBox3.Controls.Add(Me.TextOpenComment3)
        Me.GroupBox3.Controls.Add(Me.TextOpenComment4)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.TextBigComment)
        Me.GroupBox3.Controls.Add(Me.CheckDriverNotified)
        Me.GroupBox3.Controls.Add(Me.CheckEmailDriver)
        Me.GroupBox3.Controls.Add(Me.TextEmailDriver)
        Me.GroupBox3.Controls.Add(Me.CheckLeak)
        Me.GroupBox3.Controls.Add(Me.CheckRunOut)
        Me.GroupBox3.Controls.Add(Me.CheckEmergency)
        Me.GroupBox3.Controls.Add(Me.ButtonEmergency)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 356)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(736, 230)
        Me.GroupBox3.TabIndex = 72
        Me.GroupBox3.Text = "Call"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 13)
        Me.Label16.TabIndex = 73
        Me.Label16.Text = "Call Date"
        '
        'DateTimeCall
        '
        Me.DateTimeCall.CustomFormat = "MM/dd/yyyy hh:mm tt"
        Me.DateTimeCall.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimeCall.Location = New System.Drawing.Point(80, 19)
        Me.DateTimeCall.Name = "DateTimeCall"
        Me.DateTimeCall.Size = New System.Drawing.Size(150, 20)
        Me.DateTimeCall.TabIndex = 74
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 49)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(62, 13)
        Me.Label15.TabIndex = 75
        Me.Label15.Text = "Requested"
        '
        'DateTimeReqFill
        '
        Me.DateTimeReqFill.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimeReqFill.Location = New System.Drawing.Point(80, 45)
        Me.DateTimeReqFill.Name = "DateTimeReqFill"
        Me.DateTimeReqFill.Size = New System.Drawing.Size(150, 20)
        Me.DateTimeReqFill.TabIndex = 76
        '
        'CheckBoxSchedule
        '
        Me.CheckBoxSchedule.AutoSize = True
        Me.CheckBoxSchedule.Location = New System.Drawing.Point(10, 73)
        Me.CheckBoxSchedule.Name = "CheckBoxSchedule"
        Me.CheckBoxSchedule.Size = New System.Drawing.Size(71, 17)
        Me.CheckBoxSchedule.TabIndex = 77
        Me.CheckBoxSchedule.Text = "Schedule"
        Me.CheckBoxSchedule.UseVisualStyleBackColor = True
        '
        'DateTimeScheduled
        '
        Me.DateTimeScheduled.Enabled = False
        Me.DateTimeScheduled.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimeScheduled.Location = New System.Drawing.Point(80, 71)
        Me.DateTimeScheduled.Name = "DateTimeScheduled"
        Me.DateTimeScheduled.Size = New System.Drawing.Size(150, 20)
        Me.DateTimeScheduled.TabIndex = 78
        '
        'CheckFillTank
        '
        Me.CheckFillTank.AutoSize = True
        Me.CheckFillTank.Location = New System.Drawing.Point(10, 99)
        Me.CheckFillTank.Name = "CheckFillTank"
        Me.CheckFillTank.Size = New System.Drawing.Size(62, 17)
        Me.CheckFillTank.TabIndex = 79
        Me.CheckFillTank.Text = "Fill tank"
        Me.CheckFillTank.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(80, 100)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 13)
        Me.Label13.TabIndex = 80
        Me.Label13.Text = "Gallons"
        '
        'TextGallons
        '
        Me.TextGallons.Location = New System.Drawing.Point(130, 97)
        Me.TextGallons.Name = "TextGallons"
        Me.TextGallons.Size = New System.Drawing.Size(100, 20)
        Me.TextGallons.TabIndex = 81
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 127)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 13)
        Me.Label12.TabIndex = 82
        Me.Label12.Text = "Opened By"
        '
        'TextOpenedBy
        '
        Me.TextOpenedBy.MaxLength = 25
        Me.TextOpenedBy.Location = New System.Drawing.Point(80, 124)
        Me.TextOpenedBy.Name = "TextOpenedBy"
        Me.TextOpenedBy.Size = New System.Drawing.Size(150, 20)
        Me.TextOpenedBy.TabIndex = 83
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 153)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 84
        Me.Label14.Text = "Items"
        '
        'TextItem1
        '
        Me.TextItem1.MaxLength = 13
        Me.TextItem1.Location = New System.Drawing.Point(80, 150)
        Me.TextItem1.Name = "TextItem1"
        Me.TextItem1.Size = New System.Drawing.Size(120, 20)
        Me.TextItem1.TabIndex = 85
        '
        'ButtonLookupItem1
        '
        Me.ButtonLookupItem1.UseVisualStyleBackColor = True
        Me.ButtonLookupItem1.Location = New System.Drawing.Point(202, 149)
        Me.ButtonLookupItem1.Name = "ButtonLookupItem1"
        Me.ButtonLookupItem1.Size = New System.Drawing.Size(28, 22)
        Me.ButtonLookupItem1.TabIndex = 86
        Me.ButtonLookupItem1.Text = "..."
        '
        'TextItem2
        '
        Me.TextItem2.MaxLength = 13
        Me.TextItem2.Location = New System.Drawing.Point(80, 174)
        Me.TextItem2.Name = "TextItem2"
        Me.TextItem2.Size = New System.Drawing.Size(120, 20)
        Me.TextItem2.TabIndex = 87
        '
        'ButtonLookupItem2
        '
        Me.ButtonLookupItem2.UseVisualStyleBackColor = True
        Me.ButtonLookupItem2.Location = New System.Drawing.Point(202, 173)
        Me.ButtonLookupItem2.Name = "ButtonLookupItem2"
        Me.ButtonLookupItem2.Size = New System.Drawing.Size(28, 22)
        Me.ButtonLookupItem2.TabIndex = 88
        Me.ButtonLookupItem2.Text = "..."
        '
        'TextItem3
        '
        Me.TextItem3.MaxLength = 13
        Me.TextItem3.Location = New System.Drawing.Point(80, 198)
        Me.TextItem3.Name = "TextItem3"
        Me.TextItem3.Size = New System.Drawing.Size(120, 20)
        Me.TextItem3.TabIndex = 89
        '
        'ButtonLookupItem3
        '
        Me.ButtonLookupItem3.UseVisualStyleBackColor = True
        Me.ButtonLookupItem3.Location = New System.Drawing.Point(202, 197)
        Me.ButtonLookupItem3.Name = "ButtonLookupItem3"
        Me.ButtonLookupItem3.Size = New System.Drawing.Size(28, 22)
        Me.ButtonLookupItem3.TabIndex = 90
        Me.ButtonLookupItem3.Text = "..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(245, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "Call Comments"
        '
        'TextOpenComment1
        '
        Me.TextOpenComment1.MaxLength = 50
        Me.TextOpenComment1.Location = New System.Drawing.Point(245, 40)
        Me.TextOpenComment1.Name = "TextOpenComment1"
        Me.TextOpenComment1.Size = New System.Drawing.Size(240, 20)
        Me.TextOpenComment1.TabIndex = 92
        '
        'TextOpenComment2
        '
        Me.TextOpenComment2.MaxLength = 50
        Me.TextOpenComment2.Location = New System.Drawing.Point(245, 62)
        Me.TextOpenComment2.Name = "TextOpenComment2"
        Me.TextOpenComment2.Size = New System.Drawing.Size(240, 20)
        Me.TextOpenComment2.TabIndex = 93
        '
        'TextOpenComment3
        '
        Me.TextOpenComment3.MaxLength = 50
        Me.TextOpenComment3.Location = New System.Drawing.Point(245, 84)
        Me.TextOpenComment3.Name = "TextOpenComment3"
        Me.TextOpenComment3.Size = New System.Drawing.Size(240, 20)
        Me.TextOpenComment3.TabIndex = 94
        '
        'TextOpenComment4
        '
        Me.TextOpenComment4.MaxLength = 50
        Me.TextOpenComment4.Location = New System.Drawing.Point(245, 106)
        Me.TextOpenComment4.Name = "TextOpenComment4"
        Me.TextOpenComment4.Size = New System.Drawing.Size(240, 20)
        Me.TextOpenComment4.TabIndex = 95
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(245, 131)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(51, 13)
        Me.Label32.TabIndex = 96
        Me.Label32.Text = "Comment"
        '
        'TextBigComment
        '
        Me.TextBigComment.MaxLength = 512
        Me.TextBigComment.Multiline = True
        Me.TextBigComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBigComment.Location = New System.Drawing.Point(245, 148)
        Me.TextBigComment.Name = "TextBigComment"
        Me.TextBigComment.Size = New System.Drawing.Size(240, 70)
        Me.TextBigComment.TabIndex = 97
        '
        'CheckDriverNotified
        '
        Me.CheckDriverNotified.AutoSize = True
        Me.CheckDriverNotified.Location = New System.Drawing.Point(500, 22)
        Me.CheckDriverNotified.Name = "CheckDriverNotified"
        Me.CheckDriverNotified.Size = New System.Drawing.Size(98, 17)
        Me.CheckDriverNotified.TabIndex = 98
        Me.CheckDriverNotified.Text = "Driver notified"
        Me.CheckDriverNotified.UseVisualStyleBackColor = True
        '
        'CheckEmailDriver
        '
        Me.CheckEmailDriver.AutoSize = True
        Me.CheckEmailDriver.Enabled = False
        Me.CheckEmailDriver.Location = New System.Drawing.Point(500, 46)
        Me.CheckEmailDriver.Name = "CheckEmailDriver"
        Me.CheckEmailDriver.Size = New System.Drawing.Size(87, 17)
        Me.CheckEmailDriver.TabIndex = 99
        Me.CheckEmailDriver.Text = "E-mail driver"
        Me.CheckEmailDriver.UseVisualStyleBackColor = True
        '
        'TextEmailDriver
        '
        Me.TextEmailDriver.Enabled = False
        Me.TextEmailDriver.Location = New System.Drawing.Point(500, 66)
        Me.TextEmailDriver.Name = "TextEmailDriver"
        Me.TextEmailDriver.Size = New System.Drawing.Size(227, 20)
        Me.TextEmailDriver.TabIndex = 100
        '
        'CheckLeak
        '
        Me.CheckLeak.AutoSize = True
        Me.CheckLeak.Location = New System.Drawing.Point(500, 94)
        Me.CheckLeak.Name = "CheckLeak"
        Me.CheckLeak.Size = New System.Drawing.Size(79, 17)
        Me.CheckLeak.TabIndex = 101
        Me.CheckLeak.Text = "Leak check"
        Me.CheckLeak.UseVisualStyleBackColor = True
        '
        'CheckRunOut
        '
        Me.CheckRunOut.AutoSize = True
        Me.CheckRunOut.Location = New System.Drawing.Point(600, 94)
        Me.CheckRunOut.Name = "CheckRunOut"
        Me.CheckRunOut.Size = New System.Drawing.Size(64, 17)
        Me.CheckRunOut.TabIndex = 102
        Me.CheckRunOut.Text = "Run out"
        Me.CheckRunOut.UseVisualStyleBackColor = True
        '
        'CheckEmergency
        '
        Me.CheckEmergency.AutoSize = True
        Me.CheckEmergency.Location = New System.Drawing.Point(500, 118)
        Me.CheckEmergency.Name = "CheckEmergency"
        Me.CheckEmergency.Size = New System.Drawing.Size(77, 17)
        Me.CheckEmergency.TabIndex = 103
        Me.CheckEmergency.Text = "Emergency"
        Me.CheckEmergency.UseVisualStyleBackColor = True
        '
        'ButtonEmergency
        '
        Me.ButtonEmergency.UseVisualStyleBackColor = True
        Me.ButtonEmergency.Location = New System.Drawing.Point(600, 114)
        Me.ButtonEmergency.Name = "ButtonEmergency"
        Me.ButtonEmergency.Size = New System.Drawing.Size(127, 23)
        Me.ButtonEmergency.TabIndex = 104
        Me.ButtonEmergency.Text = "Emergency &Instructions"
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrint.UseVisualStyleBackColor = True
        Me.ButtonPrint.Location = New System.Drawing.Point(12, 595)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(110, 23)
        Me.ButtonPrint.TabIndex = 105
        Me.ButtonPrint.Text = "&Print Test Form"
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.UseVisualStyleBackColor = True
        Me.ButtonSave.Location = New System.Drawing.Point(592, 595)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 106
        Me.ButtonSave.Text = "&Save"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.UseVisualStyleBackColor = True
        Me.ButtonCancel.Location = New System.Drawing.Point(673, 595)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 107
        Me.ButtonCancel.Text = "&Cancel"
        '
        'Account_masterBindingSource
        '
        Me.Account_masterBindingSource.DataMember = "account_master"
        Me.Account_masterBindingSource.DataSource = Me.Data
        '
        'Data
        '
        Me.Data.DataSetName = "data"
        Me.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Account_masterTableAdapter
        '
        Me.Account_masterTableAdapter.ClearBeforeFill = True
        '
        'FuelCall
        '
        Me.AcceptButton = Me.ButtonSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(760, 630)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ButtonPrint)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FuelCall"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fuel Call"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.Account_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
