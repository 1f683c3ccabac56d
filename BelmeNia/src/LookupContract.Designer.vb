<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LookupContract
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LookupContract))
        Me.Data = New System.Data.DataSet()
        Me.DataTable1 = New System.Data.DataTable()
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
        Me.GroupBoxGeneral = New System.Windows.Forms.GroupBox()
        Me.TextTankContract = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextAmt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextQty = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelItem = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelName = New System.Windows.Forms.Label()
        Me.LabelAccount = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBoxContract = New System.Windows.Forms.GroupBox()
        Me.DataGridContracts = New System.Windows.Forms.DataGridView()
        Me.cm_account = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_acctType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_contract = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_created = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_initial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_upr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_balance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_amtbalance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_active = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_expires = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_cap = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cm_prditem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_prdpay = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_mdtmcd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_multiLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cm_seq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonNone = New System.Windows.Forms.Button()
        Me.ButtonSelect = New System.Windows.Forms.Button()
        Me.CheckDeposit = New System.Windows.Forms.CheckBox()
        Me.ButtonShowAll = New System.Windows.Forms.Button()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxGeneral.SuspendLayout()
        Me.GroupBoxContract.SuspendLayout()
        CType(Me.DataGridContracts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Data
        '
        Me.Data.DataSetName = "Data"
        Me.Data.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9, Me.DataColumn10, Me.DataColumn11, Me.DataColumn12, Me.DataColumn13, Me.DataColumn14, Me.DataColumn15, Me.DataColumn16, Me.DataColumn17, Me.DataColumn18, Me.DataColumn19})
        Me.DataTable1.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"cm_account", "cm_contract"}, True)})
        Me.DataTable1.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2}
        Me.DataTable1.TableName = "contract_master"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.ColumnName = "cm_account"
        Me.DataColumn1.DataType = GetType(Long)
        '
        'DataColumn2
        '
        Me.DataColumn2.AllowDBNull = False
        Me.DataColumn2.ColumnName = "cm_contract"
        Me.DataColumn2.DataType = GetType(Integer)
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "cm_type"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "cm_created"
        Me.DataColumn4.DataType = GetType(Date)
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "cm_expires"
        Me.DataColumn5.DataType = GetType(Date)
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "cm_item"
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "cm_initial"
        Me.DataColumn7.DataType = GetType(Double)
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "cm_upr"
        Me.DataColumn8.DataType = GetType(Double)
        '
        'DataColumn9
        '
        Me.DataColumn9.ColumnName = "cm_balance"
        Me.DataColumn9.DataType = GetType(Double)
        '
        'DataColumn10
        '
        Me.DataColumn10.ColumnName = "cm_active"
        Me.DataColumn10.DataType = GetType(Date)
        '
        'DataColumn11
        '
        Me.DataColumn11.Caption = "cm_cap"
        Me.DataColumn11.ColumnName = "cm_cap"
        Me.DataColumn11.DataType = GetType(Integer)
        '
        'DataColumn12
        '
        Me.DataColumn12.ColumnName = "cm_amtbalance"
        Me.DataColumn12.DataType = GetType(Double)
        Me.DataColumn12.DefaultValue = CType(0.0R, Double)
        '
        'DataColumn13
        '
        Me.DataColumn13.Caption = "Money Down Item"
        Me.DataColumn13.ColumnName = "cm_mditem"
        '
        'DataColumn14
        '
        Me.DataColumn14.Caption = "Money Down"
        Me.DataColumn14.ColumnName = "cm_mdpay"
        '
        'DataColumn15
        '
        Me.DataColumn15.Caption = "Money Down Term Code"
        Me.DataColumn15.ColumnName = "cm_mdtmcd"
        '
        'DataColumn16
        '
        Me.DataColumn16.ColumnName = "cm_acctType"
        Me.DataColumn16.DefaultValue = ""
        '
        'DataColumn17
        '
        Me.DataColumn17.Caption = "cm_desc"
        Me.DataColumn17.ColumnName = "cm_desc"
        Me.DataColumn17.DefaultValue = ""
        '
        'DataColumn18
        '
        Me.DataColumn18.ColumnName = "cm_multiLine"
        Me.DataColumn18.DefaultValue = ""
        '
        'DataColumn19
        '
        Me.DataColumn19.ColumnName = "cm_seq"
        Me.DataColumn19.DataType = GetType(Integer)
        Me.DataColumn19.DefaultValue = 0
        '
        'GroupBoxGeneral
        '
        Me.GroupBoxGeneral.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxGeneral.Controls.Add(Me.TextTankContract)
        Me.GroupBoxGeneral.Controls.Add(Me.Label6)
        Me.GroupBoxGeneral.Controls.Add(Me.TextAmt)
        Me.GroupBoxGeneral.Controls.Add(Me.Label4)
        Me.GroupBoxGeneral.Controls.Add(Me.TextQty)
        Me.GroupBoxGeneral.Controls.Add(Me.Label3)
        Me.GroupBoxGeneral.Controls.Add(Me.LabelItem)
        Me.GroupBoxGeneral.Controls.Add(Me.Label5)
        Me.GroupBoxGeneral.Controls.Add(Me.LabelName)
        Me.GroupBoxGeneral.Controls.Add(Me.LabelAccount)
        Me.GroupBoxGeneral.Controls.Add(Me.Label2)
        Me.GroupBoxGeneral.Controls.Add(Me.Label1)
        Me.GroupBoxGeneral.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxGeneral.Name = "GroupBoxGeneral"
        Me.GroupBoxGeneral.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBoxGeneral.Size = New System.Drawing.Size(828, 92)
        Me.GroupBoxGeneral.TabIndex = 3
        Me.GroupBoxGeneral.TabStop = False
        Me.GroupBoxGeneral.Text = "General Info"
        '
        'TextTankContract
        '
        Me.TextTankContract.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextTankContract.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextTankContract.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTankContract.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextTankContract.ForeColor = System.Drawing.Color.Black
        Me.TextTankContract.Location = New System.Drawing.Point(466, 52)
        Me.TextTankContract.Name = "TextTankContract"
        Me.TextTankContract.Size = New System.Drawing.Size(110, 29)
        Me.TextTankContract.TabIndex = 14
        Me.TextTankContract.TabStop = False
        Me.TextTankContract.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(501, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Tank Contract"
        '
        'TextAmt
        '
        Me.TextAmt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextAmt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextAmt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAmt.ForeColor = System.Drawing.Color.Black
        Me.TextAmt.Location = New System.Drawing.Point(707, 52)
        Me.TextAmt.Name = "TextAmt"
        Me.TextAmt.Size = New System.Drawing.Size(110, 29)
        Me.TextAmt.TabIndex = 12
        Me.TextAmt.TabStop = False
        Me.TextAmt.Text = "0.0"
        Me.TextAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(725, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Amount Required"
        '
        'TextQty
        '
        Me.TextQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextQty.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextQty.ForeColor = System.Drawing.Color.Black
        Me.TextQty.Location = New System.Drawing.Point(591, 52)
        Me.TextQty.Name = "TextQty"
        Me.TextQty.Size = New System.Drawing.Size(110, 29)
        Me.TextQty.TabIndex = 10
        Me.TextQty.TabStop = False
        Me.TextQty.Text = "0.0"
        Me.TextQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(609, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Quantity Required"
        '
        'LabelItem
        '
        Me.LabelItem.AutoSize = True
        Me.LabelItem.Location = New System.Drawing.Point(92, 62)
        Me.LabelItem.Name = "LabelItem"
        Me.LabelItem.Size = New System.Drawing.Size(53, 13)
        Me.LabelItem.TabIndex = 5
        Me.LabelItem.Text = "LabelItem"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Selected Item:"
        '
        'LabelName
        '
        Me.LabelName.AutoSize = True
        Me.LabelName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelName.Location = New System.Drawing.Point(92, 37)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(70, 13)
        Me.LabelName.TabIndex = 3
        Me.LabelName.Text = "LabelName"
        '
        'LabelAccount
        '
        Me.LabelAccount.AutoSize = True
        Me.LabelAccount.Location = New System.Drawing.Point(92, 21)
        Me.LabelAccount.Name = "LabelAccount"
        Me.LabelAccount.Size = New System.Drawing.Size(73, 13)
        Me.LabelAccount.TabIndex = 2
        Me.LabelAccount.Text = "LabelAccount"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Name:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Account:"
        '
        'GroupBoxContract
        '
        Me.GroupBoxContract.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxContract.Controls.Add(Me.DataGridContracts)
        Me.GroupBoxContract.Location = New System.Drawing.Point(12, 110)
        Me.GroupBoxContract.Name = "GroupBoxContract"
        Me.GroupBoxContract.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBoxContract.Size = New System.Drawing.Size(828, 355)
        Me.GroupBoxContract.TabIndex = 4
        Me.GroupBoxContract.TabStop = False
        Me.GroupBoxContract.Text = "Contract Details"
        '
        'DataGridContracts
        '
        Me.DataGridContracts.AllowUserToAddRows = False
        Me.DataGridContracts.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridContracts.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridContracts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridContracts.AutoGenerateColumns = False
        Me.DataGridContracts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridContracts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cm_account, Me.cm_acctType, Me.cm_contract, Me.cm_item, Me.desc, Me.cm_type, Me.cm_created, Me.cm_initial, Me.cm_upr, Me.cm_balance, Me.cm_amtbalance, Me.cm_active, Me.cm_expires, Me.cm_cap, Me.cm_prditem, Me.cm_prdpay, Me.cm_mdtmcd, Me.cm_multiLine, Me.cm_seq})
        Me.DataGridContracts.DataMember = "contract_master"
        Me.DataGridContracts.DataSource = Me.Data
        Me.DataGridContracts.Location = New System.Drawing.Point(11, 24)
        Me.DataGridContracts.MultiSelect = False
        Me.DataGridContracts.Name = "DataGridContracts"
        Me.DataGridContracts.ReadOnly = True
        Me.DataGridContracts.RowHeadersVisible = False
        Me.DataGridContracts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridContracts.Size = New System.Drawing.Size(806, 320)
        Me.DataGridContracts.StandardTab = True
        Me.DataGridContracts.TabIndex = 0
        '
        'cm_account
        '
        Me.cm_account.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.cm_account.DataPropertyName = "cm_account"
        Me.cm_account.HeaderText = "Account"
        Me.cm_account.Name = "cm_account"
        Me.cm_account.ReadOnly = True
        Me.cm_account.Width = 5
        '
        'cm_acctType
        '
        Me.cm_acctType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.cm_acctType.DataPropertyName = "cm_acctType"
        Me.cm_acctType.HeaderText = ""
        Me.cm_acctType.Name = "cm_acctType"
        Me.cm_acctType.ReadOnly = True
        Me.cm_acctType.Width = 5
        '
        'cm_contract
        '
        Me.cm_contract.DataPropertyName = "cm_contract"
        Me.cm_contract.HeaderText = "Contract"
        Me.cm_contract.Name = "cm_contract"
        Me.cm_contract.ReadOnly = True
        Me.cm_contract.Width = 60
        '
        'cm_item
        '
        Me.cm_item.DataPropertyName = "cm_item"
        Me.cm_item.HeaderText = "cm_item"
        Me.cm_item.Name = "cm_item"
        Me.cm_item.ReadOnly = True
        Me.cm_item.Visible = False
        '
        'desc
        '
        Me.desc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.desc.DataPropertyName = "cm_desc"
        Me.desc.HeaderText = "Desc"
        Me.desc.Name = "desc"
        Me.desc.ReadOnly = True
        '
        'cm_type
        '
        Me.cm_type.DataPropertyName = "cm_type"
        Me.cm_type.HeaderText = "Type"
        Me.cm_type.Name = "cm_type"
        Me.cm_type.ReadOnly = True
        Me.cm_type.Width = 60
        '
        'cm_created
        '
        Me.cm_created.DataPropertyName = "cm_created"
        Me.cm_created.HeaderText = "cm_created"
        Me.cm_created.Name = "cm_created"
        Me.cm_created.ReadOnly = True
        Me.cm_created.Visible = False
        '
        'cm_initial
        '
        Me.cm_initial.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cm_initial.DataPropertyName = "cm_initial"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N4"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.cm_initial.DefaultCellStyle = DataGridViewCellStyle2
        Me.cm_initial.FillWeight = 75.0!
        Me.cm_initial.HeaderText = "Initial QTY"
        Me.cm_initial.Name = "cm_initial"
        Me.cm_initial.ReadOnly = True
        '
        'cm_upr
        '
        Me.cm_upr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cm_upr.DataPropertyName = "cm_upr"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "C4"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.cm_upr.DefaultCellStyle = DataGridViewCellStyle3
        Me.cm_upr.FillWeight = 75.0!
        Me.cm_upr.HeaderText = "Price"
        Me.cm_upr.Name = "cm_upr"
        Me.cm_upr.ReadOnly = True
        '
        'cm_balance
        '
        Me.cm_balance.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cm_balance.DataPropertyName = "cm_balance"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N4"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.cm_balance.DefaultCellStyle = DataGridViewCellStyle4
        Me.cm_balance.FillWeight = 80.0!
        Me.cm_balance.HeaderText = "Balance QTY"
        Me.cm_balance.Name = "cm_balance"
        Me.cm_balance.ReadOnly = True
        '
        'cm_amtbalance
        '
        Me.cm_amtbalance.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cm_amtbalance.DataPropertyName = "cm_amtbalance"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "C2"
        Me.cm_amtbalance.DefaultCellStyle = DataGridViewCellStyle5
        Me.cm_amtbalance.FillWeight = 80.0!
        Me.cm_amtbalance.HeaderText = "Balance"
        Me.cm_amtbalance.Name = "cm_amtbalance"
        Me.cm_amtbalance.ReadOnly = True
        '
        'cm_active
        '
        Me.cm_active.DataPropertyName = "cm_active"
        DataGridViewCellStyle6.Format = "MM/dd/yy"
        Me.cm_active.DefaultCellStyle = DataGridViewCellStyle6
        Me.cm_active.HeaderText = "Active"
        Me.cm_active.Name = "cm_active"
        Me.cm_active.ReadOnly = True
        Me.cm_active.Width = 80
        '
        'cm_expires
        '
        Me.cm_expires.DataPropertyName = "cm_expires"
        DataGridViewCellStyle7.Format = "MM/dd/yy"
        Me.cm_expires.DefaultCellStyle = DataGridViewCellStyle7
        Me.cm_expires.HeaderText = "Expires"
        Me.cm_expires.Name = "cm_expires"
        Me.cm_expires.ReadOnly = True
        Me.cm_expires.Width = 80
        '
        'cm_cap
        '
        Me.cm_cap.DataPropertyName = "cm_cap"
        Me.cm_cap.FalseValue = "False"
        Me.cm_cap.HeaderText = "Cap"
        Me.cm_cap.Name = "cm_cap"
        Me.cm_cap.ReadOnly = True
        Me.cm_cap.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.cm_cap.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.cm_cap.TrueValue = "True"
        Me.cm_cap.Width = 40
        '
        'cm_prditem
        '
        Me.cm_prditem.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cm_prditem.DataPropertyName = "cm_mditem"
        Me.cm_prditem.HeaderText = "Item"
        Me.cm_prditem.Name = "cm_prditem"
        Me.cm_prditem.ReadOnly = True
        '
        'cm_prdpay
        '
        Me.cm_prdpay.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cm_prdpay.DataPropertyName = "cm_mdpay"
        Me.cm_prdpay.HeaderText = "Payment"
        Me.cm_prdpay.Name = "cm_prdpay"
        Me.cm_prdpay.ReadOnly = True
        '
        'cm_mdtmcd
        '
        Me.cm_mdtmcd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cm_mdtmcd.DataPropertyName = "cm_mdtmcd"
        Me.cm_mdtmcd.HeaderText = "Term Code"
        Me.cm_mdtmcd.Name = "cm_mdtmcd"
        Me.cm_mdtmcd.ReadOnly = True
        '
        'cm_multiLine
        '
        Me.cm_multiLine.DataPropertyName = "cm_multiLine"
        Me.cm_multiLine.HeaderText = "cm_multiLine"
        Me.cm_multiLine.Name = "cm_multiLine"
        Me.cm_multiLine.ReadOnly = True
        Me.cm_multiLine.Visible = False
        '
        'cm_seq
        '
        Me.cm_seq.DataPropertyName = "cm_seq"
        Me.cm_seq.HeaderText = "cm_seq"
        Me.cm_seq.Name = "cm_seq"
        Me.cm_seq.ReadOnly = True
        Me.cm_seq.Visible = False
        '
        'ButtonNone
        '
        Me.ButtonNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNone.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonNone.Location = New System.Drawing.Point(765, 471)
        Me.ButtonNone.Name = "ButtonNone"
        Me.ButtonNone.Size = New System.Drawing.Size(75, 23)
        Me.ButtonNone.TabIndex = 6
        Me.ButtonNone.Text = "&None"
        Me.ButtonNone.UseVisualStyleBackColor = True
        '
        'ButtonSelect
        '
        Me.ButtonSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelect.Location = New System.Drawing.Point(684, 471)
        Me.ButtonSelect.Name = "ButtonSelect"
        Me.ButtonSelect.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSelect.TabIndex = 5
        Me.ButtonSelect.Text = "&Select"
        Me.ButtonSelect.UseVisualStyleBackColor = True
        '
        'CheckDeposit
        '
        Me.CheckDeposit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckDeposit.AutoSize = True
        Me.CheckDeposit.Location = New System.Drawing.Point(23, 475)
        Me.CheckDeposit.Name = "CheckDeposit"
        Me.CheckDeposit.Size = New System.Drawing.Size(181, 17)
        Me.CheckDeposit.TabIndex = 28
        Me.CheckDeposit.Text = "Apply a deposit refund to this line"
        Me.CheckDeposit.UseVisualStyleBackColor = True
        '
        'ButtonShowAll
        '
        Me.ButtonShowAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonShowAll.Location = New System.Drawing.Point(562, 471)
        Me.ButtonShowAll.Name = "ButtonShowAll"
        Me.ButtonShowAll.Size = New System.Drawing.Size(75, 23)
        Me.ButtonShowAll.TabIndex = 29
        Me.ButtonShowAll.Text = "Show &All"
        Me.ButtonShowAll.UseVisualStyleBackColor = True
        '
        'LookupContract
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(852, 506)
        Me.Controls.Add(Me.ButtonShowAll)
        Me.Controls.Add(Me.CheckDeposit)
        Me.Controls.Add(Me.ButtonNone)
        Me.Controls.Add(Me.ButtonSelect)
        Me.Controls.Add(Me.GroupBoxContract)
        Me.Controls.Add(Me.GroupBoxGeneral)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(480, 350)
        Me.Name = "LookupContract"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contract Chooser"
        CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxGeneral.ResumeLayout(False)
        Me.GroupBoxGeneral.PerformLayout()
        Me.GroupBoxContract.ResumeLayout(False)
        CType(Me.DataGridContracts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Data As System.Data.DataSet
    Friend WithEvents DataTable1 As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents DataColumn6 As System.Data.DataColumn
    Friend WithEvents DataColumn7 As System.Data.DataColumn
    Friend WithEvents DataColumn8 As System.Data.DataColumn
    Friend WithEvents DataColumn9 As System.Data.DataColumn
    Friend WithEvents GroupBoxGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents LabelItem As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelName As System.Windows.Forms.Label
    Friend WithEvents LabelAccount As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxContract As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridContracts As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonNone As System.Windows.Forms.Button
    Friend WithEvents ButtonSelect As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextQty As System.Windows.Forms.TextBox
    Friend WithEvents DataColumn10 As System.Data.DataColumn
    Friend WithEvents DataColumn11 As System.Data.DataColumn
    Friend WithEvents CheckDeposit As System.Windows.Forms.CheckBox
    Friend WithEvents TextAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataColumn12 As System.Data.DataColumn
    Friend WithEvents TextTankContract As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DataColumn13 As System.Data.DataColumn
    Friend WithEvents DataColumn14 As System.Data.DataColumn
    Friend WithEvents DataColumn15 As System.Data.DataColumn
    Friend WithEvents DataColumn16 As System.Data.DataColumn
    Friend WithEvents DataColumn17 As System.Data.DataColumn
    Friend WithEvents DataColumn18 As System.Data.DataColumn
    Friend WithEvents DataColumn19 As System.Data.DataColumn
    Friend WithEvents cm_account As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_acctType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_contract As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_type As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_created As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_initial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_upr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_balance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_amtbalance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_active As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_expires As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_cap As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents cm_prditem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_prdpay As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_mdtmcd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_multiLine As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cm_seq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonShowAll As Button
End Class
