Partial Class BlendingDispatch
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BlendingDispatch))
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
        Me.ComboCreated = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.LabelUpdated = New System.Windows.Forms.Label()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.DataGridBlends = New System.Windows.Forms.DataGridView()
        Me.bd_account = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_origin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_order = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_farm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_field = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_county = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_township = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_section = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_grid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_acre = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_crop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_form = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_lbs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_n = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_p = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_K = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_scheduled = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_loc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_seq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_changed = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.bd_status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_operator = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.blends = New System.Data.DataSet()
        Me.blend_dispatch = New System.Data.DataTable()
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
        Me.DataColumn25 = New System.Data.DataColumn()
        Me.DataColumn35 = New System.Data.DataColumn()
        Me.DataColumn36 = New System.Data.DataColumn()
        Me.DataColumn37 = New System.Data.DataColumn()
        Me.DataColumn38 = New System.Data.DataColumn()
        Me.DataColumn39 = New System.Data.DataColumn()
        Me.DataColumn40 = New System.Data.DataColumn()
        Me.DataColumn41 = New System.Data.DataColumn()
        Me.DataColumn43 = New System.Data.DataColumn()
        Me.DataColumn44 = New System.Data.DataColumn()
        Me.operators = New System.Data.DataTable()
        Me.DataColumn26 = New System.Data.DataColumn()
        Me.DataColumn27 = New System.Data.DataColumn()
        Me.machines = New System.Data.DataTable()
        Me.DataColumn28 = New System.Data.DataColumn()
        Me.DataColumn29 = New System.Data.DataColumn()
        Me.blend_detail = New System.Data.DataTable()
        Me.DataColumn30 = New System.Data.DataColumn()
        Me.DataColumn31 = New System.Data.DataColumn()
        Me.DataColumn32 = New System.Data.DataColumn()
        Me.DataColumn33 = New System.Data.DataColumn()
        Me.DataColumn34 = New System.Data.DataColumn()
        Me.DataColumn42 = New System.Data.DataColumn()
        Me.bd_machine = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.bd_tender = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_batches = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_comment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_cod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_codlevel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_balance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_limit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MarkAsMappedAckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ScheduleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchedulePrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnscheduleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MarkAsBlendedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewFieldImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FieldThumbnailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FullSizeMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonPrintBlends = New System.Windows.Forms.Button()
        Me.ComboStatus = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridDetail = New System.Windows.Forms.DataGridView()
        Me.BdseqDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BddescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BdqtyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bd_amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BduomDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimerKahler = New System.Windows.Forms.Timer(Me.components)
        Me.data = New BelmeNia.data()
        Me.Field_imagesTableAdapter = New BelmeNia.dataTableAdapters.field_imagesTableAdapter()
        Me.TimerMurray = New System.Windows.Forms.Timer(Me.components)
        Me.Cod_codesTableAdapter = New BelmeNia.dataTableAdapters.cod_codesTableAdapter()
        Me.GroupAccountInfo = New System.Windows.Forms.GroupBox()
        Me.TextMessage = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextTotalPrice = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextAccountBalance = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextCreditLimit = New System.Windows.Forms.TextBox()
        Me.ComboBlendType = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Farm_masterTableAdapter = New BelmeNia.dataTableAdapters.farm_masterTableAdapter()
        Me.Field_masterTableAdapter = New BelmeNia.dataTableAdapters.field_masterTableAdapter()
        CType(Me.DataGridBlends, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.blends, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.blend_dispatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.operators, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.machines, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.blend_detail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu.SuspendLayout()
        CType(Me.DataGridDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupAccountInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboCreated
        '
        Me.ComboCreated.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCreated.FormattingEnabled = True
        Me.ComboCreated.Items.AddRange(New Object() {"today", "in the last 7 days", "in the last 30 days", "in the last 3 months", "in the last 6 months", "in the last year", "anytime"})
        Me.ComboCreated.Location = New System.Drawing.Point(12, 25)
        Me.ComboCreated.Name = "ComboCreated"
        Me.ComboCreated.Size = New System.Drawing.Size(120, 21)
        Me.ComboCreated.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Filter Date"
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonRefresh.Image = CType(resources.GetObject("ButtonRefresh.Image"), System.Drawing.Image)
        Me.ButtonRefresh.Location = New System.Drawing.Point(12, 565)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(27, 23)
        Me.ButtonRefresh.TabIndex = 11
        Me.ButtonRefresh.Tag = "Refresh..."
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'LabelUpdated
        '
        Me.LabelUpdated.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelUpdated.AutoSize = True
        Me.LabelUpdated.Location = New System.Drawing.Point(45, 570)
        Me.LabelUpdated.Name = "LabelUpdated"
        Me.LabelUpdated.Size = New System.Drawing.Size(84, 13)
        Me.LabelUpdated.TabIndex = 12
        Me.LabelUpdated.Text = "Getting blends..."
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Enabled = False
        Me.ButtonSave.Location = New System.Drawing.Point(683, 565)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(133, 23)
        Me.ButtonSave.TabIndex = 15
        Me.ButtonSave.Text = "&Save Changes"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'DataGridBlends
        '
        Me.DataGridBlends.AllowUserToAddRows = False
        Me.DataGridBlends.AllowUserToDeleteRows = False
        Me.DataGridBlends.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridBlends.AutoGenerateColumns = False
        Me.DataGridBlends.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBlends.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.bd_account, Me.bd_origin, Me.bd_name, Me.bd_order, Me.bd_date, Me.bd_farm, Me.bd_field, Me.bd_county, Me.bd_township, Me.bd_section, Me.bd_grid, Me.bd_acre, Me.bd_crop, Me.bd_form, Me.bd_lbs, Me.bd_desc, Me.bd_n, Me.bd_p, Me.bd_K, Me.bd_scheduled, Me.bd_loc, Me.bd_seq, Me.bd_changed, Me.bd_status, Me.bd_operator, Me.bd_machine, Me.bd_tender, Me.bd_batches, Me.bd_comment, Me.bd_cod, Me.bd_codlevel, Me.bd_balance, Me.bd_limit})
        Me.DataGridBlends.ContextMenuStrip = Me.ContextMenu
        Me.DataGridBlends.DataMember = "blend_dispatch"
        Me.DataGridBlends.DataSource = Me.blends
        Me.DataGridBlends.Location = New System.Drawing.Point(12, 52)
        Me.DataGridBlends.Name = "DataGridBlends"
        Me.DataGridBlends.RowHeadersVisible = False
        Me.DataGridBlends.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridBlends.Size = New System.Drawing.Size(804, 260)
        Me.DataGridBlends.TabIndex = 16
        '
        'bd_account
        '
        Me.bd_account.DataPropertyName = "bd_account"
        Me.bd_account.HeaderText = "bd_account"
        Me.bd_account.Name = "bd_account"
        Me.bd_account.Visible = False
        '
        'bd_origin
        '
        Me.bd_origin.DataPropertyName = "bd_origin"
        Me.bd_origin.HeaderText = "Loc"
        Me.bd_origin.Name = "bd_origin"
        Me.bd_origin.Width = 40
        '
        'bd_name
        '
        Me.bd_name.DataPropertyName = "bd_name"
        Me.bd_name.HeaderText = "Account"
        Me.bd_name.Name = "bd_name"
        Me.bd_name.ReadOnly = True
        Me.bd_name.Width = 125
        '
        'bd_order
        '
        Me.bd_order.DataPropertyName = "bd_order"
        Me.bd_order.HeaderText = "Order #"
        Me.bd_order.Name = "bd_order"
        Me.bd_order.ReadOnly = True
        Me.bd_order.Width = 50
        '
        'bd_date
        '
        Me.bd_date.DataPropertyName = "bd_date"
        Me.bd_date.HeaderText = "Date"
        Me.bd_date.Name = "bd_date"
        Me.bd_date.ReadOnly = True
        Me.bd_date.Width = 70
        '
        'bd_farm
        '
        Me.bd_farm.DataPropertyName = "bd_farm"
        Me.bd_farm.HeaderText = "Farm"
        Me.bd_farm.Name = "bd_farm"
        Me.bd_farm.ReadOnly = True
        Me.bd_farm.Width = 60
        '
        'bd_field
        '
        Me.bd_field.DataPropertyName = "bd_field"
        Me.bd_field.HeaderText = "Field"
        Me.bd_field.Name = "bd_field"
        Me.bd_field.ReadOnly = True
        Me.bd_field.Width = 60
        '
        'bd_county
        '
        Me.bd_county.DataPropertyName = "bd_county"
        Me.bd_county.HeaderText = "County"
        Me.bd_county.Name = "bd_county"
        Me.bd_county.Width = 80
        '
        'bd_township
        '
        Me.bd_township.DataPropertyName = "bd_township"
        Me.bd_township.HeaderText = "Township"
        Me.bd_township.Name = "bd_township"
        Me.bd_township.Width = 80
        '
        'bd_section
        '
        Me.bd_section.DataPropertyName = "bd_section"
        Me.bd_section.HeaderText = "Section"
        Me.bd_section.Name = "bd_section"
        Me.bd_section.ReadOnly = True
        Me.bd_section.Width = 60
        '
        'bd_grid
        '
        Me.bd_grid.DataPropertyName = "bd_grid"
        Me.bd_grid.HeaderText = "Grid"
        Me.bd_grid.Name = "bd_grid"
        Me.bd_grid.Width = 50
        '
        'bd_acre
        '
        Me.bd_acre.DataPropertyName = "bd_acre"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N0"
        Me.bd_acre.DefaultCellStyle = DataGridViewCellStyle1
        Me.bd_acre.HeaderText = "Acres"
        Me.bd_acre.Name = "bd_acre"
        Me.bd_acre.ReadOnly = True
        Me.bd_acre.Width = 40
        '
        'bd_crop
        '
        Me.bd_crop.DataPropertyName = "bd_crop"
        Me.bd_crop.HeaderText = "Crop"
        Me.bd_crop.Name = "bd_crop"
        Me.bd_crop.Width = 50
        '
        'bd_form
        '
        Me.bd_form.DataPropertyName = "bd_form"
        Me.bd_form.HeaderText = "bd_form"
        Me.bd_form.Name = "bd_form"
        Me.bd_form.Visible = False
        '
        'bd_lbs
        '
        Me.bd_lbs.DataPropertyName = "bd_lbs"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        Me.bd_lbs.DefaultCellStyle = DataGridViewCellStyle2
        Me.bd_lbs.HeaderText = "Total LBS"
        Me.bd_lbs.Name = "bd_lbs"
        Me.bd_lbs.ReadOnly = True
        Me.bd_lbs.Width = 80
        '
        'bd_desc
        '
        Me.bd_desc.DataPropertyName = "bd_desc"
        Me.bd_desc.FillWeight = 75.0!
        Me.bd_desc.HeaderText = "Formula"
        Me.bd_desc.Name = "bd_desc"
        Me.bd_desc.ReadOnly = True
        Me.bd_desc.Width = 80
        '
        'bd_n
        '
        Me.bd_n.DataPropertyName = "bd_n"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        Me.bd_n.DefaultCellStyle = DataGridViewCellStyle3
        Me.bd_n.HeaderText = "N"
        Me.bd_n.Name = "bd_n"
        Me.bd_n.ReadOnly = True
        Me.bd_n.Width = 30
        '
        'bd_p
        '
        Me.bd_p.DataPropertyName = "bd_p"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        Me.bd_p.DefaultCellStyle = DataGridViewCellStyle4
        Me.bd_p.HeaderText = "P"
        Me.bd_p.Name = "bd_p"
        Me.bd_p.ReadOnly = True
        Me.bd_p.Width = 30
        '
        'bd_K
        '
        Me.bd_K.DataPropertyName = "bd_k"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        Me.bd_K.DefaultCellStyle = DataGridViewCellStyle5
        Me.bd_K.HeaderText = "K"
        Me.bd_K.Name = "bd_K"
        Me.bd_K.ReadOnly = True
        Me.bd_K.Width = 30
        '
        'bd_scheduled
        '
        Me.bd_scheduled.DataPropertyName = "bd_scheduled"
        DataGridViewCellStyle6.Format = "d"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.bd_scheduled.DefaultCellStyle = DataGridViewCellStyle6
        Me.bd_scheduled.HeaderText = "Scheduled"
        Me.bd_scheduled.Name = "bd_scheduled"
        Me.bd_scheduled.ReadOnly = True
        Me.bd_scheduled.Width = 65
        '
        'bd_loc
        '
        Me.bd_loc.DataPropertyName = "bd_loc"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.bd_loc.DefaultCellStyle = DataGridViewCellStyle7
        Me.bd_loc.HeaderText = "Loc"
        Me.bd_loc.Name = "bd_loc"
        Me.bd_loc.ReadOnly = True
        Me.bd_loc.Width = 40
        '
        'bd_seq
        '
        Me.bd_seq.DataPropertyName = "bd_seq"
        Me.bd_seq.HeaderText = "Seq"
        Me.bd_seq.Name = "bd_seq"
        Me.bd_seq.Width = 50
        '
        'bd_changed
        '
        Me.bd_changed.DataPropertyName = "bd_changed"
        Me.bd_changed.FalseValue = "False"
        Me.bd_changed.HeaderText = "bd_changed"
        Me.bd_changed.Name = "bd_changed"
        Me.bd_changed.TrueValue = "True"
        Me.bd_changed.Visible = False
        '
        'bd_status
        '
        Me.bd_status.DataPropertyName = "bd_status"
        Me.bd_status.HeaderText = "bd_status"
        Me.bd_status.Name = "bd_status"
        Me.bd_status.Visible = False
        '
        'bd_operator
        '
        Me.bd_operator.DataPropertyName = "bd_operator"
        Me.bd_operator.DataSource = Me.blends
        Me.bd_operator.DisplayMember = "operators.om_desc"
        Me.bd_operator.HeaderText = "Operator"
        Me.bd_operator.Name = "bd_operator"
        Me.bd_operator.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.bd_operator.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.bd_operator.ValueMember = "operators.om_operator"
        '
        'blends
        '
        Me.blends.DataSetName = "NewDataSet"
        Me.blends.Tables.AddRange(New System.Data.DataTable() {Me.blend_dispatch, Me.operators, Me.machines, Me.blend_detail})
        '
        'blend_dispatch
        '
        Me.blend_dispatch.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9, Me.DataColumn10, Me.DataColumn11, Me.DataColumn12, Me.DataColumn13, Me.DataColumn14, Me.DataColumn15, Me.DataColumn16, Me.DataColumn17, Me.DataColumn18, Me.DataColumn19, Me.DataColumn20, Me.DataColumn21, Me.DataColumn22, Me.DataColumn23, Me.DataColumn24, Me.DataColumn25, Me.DataColumn35, Me.DataColumn36, Me.DataColumn37, Me.DataColumn38, Me.DataColumn39, Me.DataColumn40, Me.DataColumn41, Me.DataColumn43, Me.DataColumn44})
        Me.blend_dispatch.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"bd_account", "bd_order"}, True)})
        Me.blend_dispatch.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2}
        Me.blend_dispatch.TableName = "blend_dispatch"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.ColumnName = "bd_account"
        Me.DataColumn1.DataType = GetType(Long)
        Me.DataColumn1.DefaultValue = CType(0, Long)
        '
        'DataColumn2
        '
        Me.DataColumn2.AllowDBNull = False
        Me.DataColumn2.ColumnName = "bd_order"
        Me.DataColumn2.DataType = GetType(Long)
        Me.DataColumn2.DefaultValue = CType(0, Long)
        '
        'DataColumn3
        '
        Me.DataColumn3.Caption = "bd_name"
        Me.DataColumn3.ColumnName = "bd_name"
        Me.DataColumn3.DefaultValue = ""
        '
        'DataColumn4
        '
        Me.DataColumn4.Caption = "bd_farm"
        Me.DataColumn4.ColumnName = "bd_farm"
        Me.DataColumn4.DefaultValue = ""
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "bd_field"
        Me.DataColumn5.DefaultValue = ""
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "bd_acre"
        Me.DataColumn6.DataType = GetType(Double)
        Me.DataColumn6.DefaultValue = 0
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "bd_n"
        Me.DataColumn7.DataType = GetType(Double)
        Me.DataColumn7.DefaultValue = 0
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "bd_p"
        Me.DataColumn8.DataType = GetType(Double)
        Me.DataColumn8.DefaultValue = 0
        '
        'DataColumn9
        '
        Me.DataColumn9.ColumnName = "bd_k"
        Me.DataColumn9.DataType = GetType(Double)
        Me.DataColumn9.DefaultValue = 0
        '
        'DataColumn10
        '
        Me.DataColumn10.ColumnName = "bd_form"
        Me.DataColumn10.DataType = GetType(Integer)
        Me.DataColumn10.DefaultValue = CType(0, Integer)
        '
        'DataColumn11
        '
        Me.DataColumn11.ColumnName = "bd_desc"
        Me.DataColumn11.DefaultValue = ""
        '
        'DataColumn12
        '
        Me.DataColumn12.ColumnName = "bd_lbs"
        Me.DataColumn12.DataType = GetType(Double)
        Me.DataColumn12.DefaultValue = 0
        '
        'DataColumn13
        '
        Me.DataColumn13.ColumnName = "bd_scheduled"
        Me.DataColumn13.DataType = GetType(Date)
        '
        'DataColumn14
        '
        Me.DataColumn14.ColumnName = "bd_loc"
        Me.DataColumn14.DataType = GetType(Long)
        Me.DataColumn14.DefaultValue = CType(0, Long)
        '
        'DataColumn15
        '
        Me.DataColumn15.ColumnName = "bd_seq"
        Me.DataColumn15.DataType = GetType(Short)
        Me.DataColumn15.DefaultValue = CType(0, Short)
        '
        'DataColumn16
        '
        Me.DataColumn16.ColumnName = "bd_date"
        Me.DataColumn16.DataType = GetType(Date)
        '
        'DataColumn17
        '
        Me.DataColumn17.ColumnName = "bd_changed"
        Me.DataColumn17.DataType = GetType(Boolean)
        Me.DataColumn17.DefaultValue = False
        '
        'DataColumn18
        '
        Me.DataColumn18.ColumnName = "bd_status"
        Me.DataColumn18.DataType = GetType(Integer)
        Me.DataColumn18.DefaultValue = CType(0, Integer)
        '
        'DataColumn19
        '
        Me.DataColumn19.ColumnName = "bd_origin"
        Me.DataColumn19.DataType = GetType(Long)
        Me.DataColumn19.DefaultValue = CType(0, Long)
        '
        'DataColumn20
        '
        Me.DataColumn20.ColumnName = "bd_county"
        Me.DataColumn20.DefaultValue = ""
        '
        'DataColumn21
        '
        Me.DataColumn21.ColumnName = "bd_township"
        Me.DataColumn21.DefaultValue = ""
        '
        'DataColumn22
        '
        Me.DataColumn22.ColumnName = "bd_section"
        Me.DataColumn22.DefaultValue = ""
        '
        'DataColumn23
        '
        Me.DataColumn23.ColumnName = "bd_operator"
        Me.DataColumn23.DataType = GetType(Integer)
        Me.DataColumn23.DefaultValue = CType(0, Integer)
        '
        'DataColumn24
        '
        Me.DataColumn24.ColumnName = "bd_machine"
        Me.DataColumn24.DefaultValue = ""
        '
        'DataColumn25
        '
        Me.DataColumn25.ColumnName = "bd_tender"
        Me.DataColumn25.DefaultValue = ""
        '
        'DataColumn35
        '
        Me.DataColumn35.ColumnName = "bd_crop"
        Me.DataColumn35.DefaultValue = ""
        '
        'DataColumn36
        '
        Me.DataColumn36.ColumnName = "bd_batches"
        Me.DataColumn36.DataType = GetType(Double)
        Me.DataColumn36.DefaultValue = 0
        '
        'DataColumn37
        '
        Me.DataColumn37.ColumnName = "bd_comment"
        Me.DataColumn37.DefaultValue = ""
        '
        'DataColumn38
        '
        Me.DataColumn38.ColumnName = "bd_cod"
        Me.DataColumn38.DefaultValue = ""
        '
        'DataColumn39
        '
        Me.DataColumn39.ColumnName = "bd_balance"
        Me.DataColumn39.DataType = GetType(Double)
        Me.DataColumn39.DefaultValue = 0
        '
        'DataColumn40
        '
        Me.DataColumn40.ColumnName = "bd_limit"
        Me.DataColumn40.DataType = GetType(Double)
        Me.DataColumn40.DefaultValue = 0
        '
        'DataColumn41
        '
        Me.DataColumn41.ColumnName = "bd_codlevel"
        Me.DataColumn41.DataType = GetType(Integer)
        Me.DataColumn41.DefaultValue = CType(0, Integer)
        '
        'DataColumn43
        '
        Me.DataColumn43.ColumnName = "bd_liquid"
        Me.DataColumn43.DataType = GetType(Integer)
        Me.DataColumn43.DefaultValue = CType(0, Integer)
        '
        'DataColumn44
        '
        Me.DataColumn44.ColumnName = "bd_grid"
        Me.DataColumn44.DefaultValue = ""
        '
        'operators
        '
        Me.operators.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn26, Me.DataColumn27})
        Me.operators.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"om_operator"}, True)})
        Me.operators.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn26}
        Me.operators.TableName = "operators"
        '
        'DataColumn26
        '
        Me.DataColumn26.AllowDBNull = False
        Me.DataColumn26.ColumnName = "om_operator"
        Me.DataColumn26.DataType = GetType(Integer)
        Me.DataColumn26.DefaultValue = CType(0, Integer)
        '
        'DataColumn27
        '
        Me.DataColumn27.ColumnName = "om_desc"
        Me.DataColumn27.DefaultValue = ""
        '
        'machines
        '
        Me.machines.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn28, Me.DataColumn29})
        Me.machines.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"ma_machine"}, True)})
        Me.machines.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn28}
        Me.machines.TableName = "machines"
        '
        'DataColumn28
        '
        Me.DataColumn28.AllowDBNull = False
        Me.DataColumn28.ColumnName = "ma_machine"
        Me.DataColumn28.DefaultValue = ""
        '
        'DataColumn29
        '
        Me.DataColumn29.ColumnName = "ma_desc"
        Me.DataColumn29.DefaultValue = ""
        '
        'blend_detail
        '
        Me.blend_detail.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn30, Me.DataColumn31, Me.DataColumn32, Me.DataColumn33, Me.DataColumn34, Me.DataColumn42})
        Me.blend_detail.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"bd_seq"}, True)})
        Me.blend_detail.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn30}
        Me.blend_detail.TableName = "blend_detail"
        '
        'DataColumn30
        '
        Me.DataColumn30.AllowDBNull = False
        Me.DataColumn30.ColumnName = "bd_seq"
        Me.DataColumn30.DataType = GetType(Short)
        '
        'DataColumn31
        '
        Me.DataColumn31.ColumnName = "bd_item"
        Me.DataColumn31.DefaultValue = ""
        '
        'DataColumn32
        '
        Me.DataColumn32.ColumnName = "bd_desc"
        Me.DataColumn32.DefaultValue = ""
        '
        'DataColumn33
        '
        Me.DataColumn33.ColumnName = "bd_qty"
        Me.DataColumn33.DataType = GetType(Double)
        Me.DataColumn33.DefaultValue = 0
        '
        'DataColumn34
        '
        Me.DataColumn34.ColumnName = "bd_uom"
        Me.DataColumn34.DefaultValue = ""
        '
        'DataColumn42
        '
        Me.DataColumn42.ColumnName = "bd_amt"
        Me.DataColumn42.DataType = GetType(Double)
        Me.DataColumn42.DefaultValue = 0
        '
        'bd_machine
        '
        Me.bd_machine.DataPropertyName = "bd_machine"
        Me.bd_machine.DataSource = Me.blends
        Me.bd_machine.DisplayMember = "machines.ma_desc"
        Me.bd_machine.HeaderText = "Machine"
        Me.bd_machine.Name = "bd_machine"
        Me.bd_machine.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.bd_machine.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.bd_machine.ValueMember = "machines.ma_machine"
        '
        'bd_tender
        '
        Me.bd_tender.DataPropertyName = "bd_tender"
        Me.bd_tender.HeaderText = "Tender"
        Me.bd_tender.Name = "bd_tender"
        '
        'bd_batches
        '
        Me.bd_batches.DataPropertyName = "bd_batches"
        Me.bd_batches.HeaderText = "No."
        Me.bd_batches.Name = "bd_batches"
        Me.bd_batches.Width = 40
        '
        'bd_comment
        '
        Me.bd_comment.DataPropertyName = "bd_comment"
        Me.bd_comment.HeaderText = "Blend Comments"
        Me.bd_comment.Name = "bd_comment"
        Me.bd_comment.Width = 200
        '
        'bd_cod
        '
        Me.bd_cod.DataPropertyName = "bd_cod"
        Me.bd_cod.HeaderText = "COD"
        Me.bd_cod.Name = "bd_cod"
        Me.bd_cod.Width = 40
        '
        'bd_codlevel
        '
        Me.bd_codlevel.DataPropertyName = "bd_codlevel"
        Me.bd_codlevel.HeaderText = "Level"
        Me.bd_codlevel.Name = "bd_codlevel"
        Me.bd_codlevel.Width = 40
        '
        'bd_balance
        '
        Me.bd_balance.DataPropertyName = "bd_balance"
        DataGridViewCellStyle8.Format = "C2"
        Me.bd_balance.DefaultCellStyle = DataGridViewCellStyle8
        Me.bd_balance.HeaderText = "Balance"
        Me.bd_balance.Name = "bd_balance"
        Me.bd_balance.Width = 60
        '
        'bd_limit
        '
        Me.bd_limit.DataPropertyName = "bd_limit"
        DataGridViewCellStyle9.Format = "C2"
        Me.bd_limit.DefaultCellStyle = DataGridViewCellStyle9
        Me.bd_limit.HeaderText = "Limit"
        Me.bd_limit.Name = "bd_limit"
        Me.bd_limit.Width = 60
        '
        'ContextMenu
        '
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MarkAsMappedAckToolStripMenuItem, Me.ToolStripMenuItem3, Me.ScheduleToolStripMenuItem, Me.SchedulePrintToolStripMenuItem, Me.UnscheduleToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.ToolStripMenuItem2, Me.MarkAsBlendedToolStripMenuItem, Me.ToolStripMenuItem4, Me.ViewFieldImageToolStripMenuItem})
        Me.ContextMenu.Name = "ContextMenu"
        Me.ContextMenu.Size = New System.Drawing.Size(191, 176)
        '
        'MarkAsMappedAckToolStripMenuItem
        '
        Me.MarkAsMappedAckToolStripMenuItem.Name = "MarkAsMappedAckToolStripMenuItem"
        Me.MarkAsMappedAckToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.MarkAsMappedAckToolStripMenuItem.Text = "Mark as Mapped / Ack"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(187, 6)
        '
        'ScheduleToolStripMenuItem
        '
        Me.ScheduleToolStripMenuItem.Name = "ScheduleToolStripMenuItem"
        Me.ScheduleToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ScheduleToolStripMenuItem.Text = "&Schedule"
        '
        'SchedulePrintToolStripMenuItem
        '
        Me.SchedulePrintToolStripMenuItem.Name = "SchedulePrintToolStripMenuItem"
        Me.SchedulePrintToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SchedulePrintToolStripMenuItem.Text = "Schedule && Print..."
        '
        'UnscheduleToolStripMenuItem
        '
        Me.UnscheduleToolStripMenuItem.Name = "UnscheduleToolStripMenuItem"
        Me.UnscheduleToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.UnscheduleToolStripMenuItem.Text = "&Unschedule"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.DeleteToolStripMenuItem.Text = "&Delete"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(187, 6)
        '
        'MarkAsBlendedToolStripMenuItem
        '
        Me.MarkAsBlendedToolStripMenuItem.Name = "MarkAsBlendedToolStripMenuItem"
        Me.MarkAsBlendedToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.MarkAsBlendedToolStripMenuItem.Text = "Mark as Blended"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(187, 6)
        '
        'ViewFieldImageToolStripMenuItem
        '
        Me.ViewFieldImageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FieldThumbnailToolStripMenuItem, Me.FullSizeMapToolStripMenuItem})
        Me.ViewFieldImageToolStripMenuItem.Name = "ViewFieldImageToolStripMenuItem"
        Me.ViewFieldImageToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ViewFieldImageToolStripMenuItem.Text = "View Field Image(s)"
        '
        'FieldThumbnailToolStripMenuItem
        '
        Me.FieldThumbnailToolStripMenuItem.Name = "FieldThumbnailToolStripMenuItem"
        Me.FieldThumbnailToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.FieldThumbnailToolStripMenuItem.Text = "Field Thumbnail..."
        '
        'FullSizeMapToolStripMenuItem
        '
        Me.FullSizeMapToolStripMenuItem.Name = "FullSizeMapToolStripMenuItem"
        Me.FullSizeMapToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.FullSizeMapToolStripMenuItem.Text = "Full Size Map..."
        '
        'ButtonPrintBlends
        '
        Me.ButtonPrintBlends.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrintBlends.Location = New System.Drawing.Point(544, 565)
        Me.ButtonPrintBlends.Name = "ButtonPrintBlends"
        Me.ButtonPrintBlends.Size = New System.Drawing.Size(133, 23)
        Me.ButtonPrintBlends.TabIndex = 17
        Me.ButtonPrintBlends.Text = "&Print Dispatch Sheet"
        Me.ButtonPrintBlends.UseVisualStyleBackColor = True
        Me.ButtonPrintBlends.Visible = False
        '
        'ComboStatus
        '
        Me.ComboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStatus.FormattingEnabled = True
        Me.ComboStatus.Items.AddRange(New Object() {"Open", "Mapped / Ack", "Dispatched", "Blended"})
        Me.ComboStatus.Location = New System.Drawing.Point(138, 25)
        Me.ComboStatus.Name = "ComboStatus"
        Me.ComboStatus.Size = New System.Drawing.Size(120, 21)
        Me.ComboStatus.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(138, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Filter Status"
        '
        'DataGridDetail
        '
        Me.DataGridDetail.AllowUserToAddRows = False
        Me.DataGridDetail.AllowUserToDeleteRows = False
        Me.DataGridDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridDetail.AutoGenerateColumns = False
        Me.DataGridDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BdseqDataGridViewTextBoxColumn, Me.bd_item, Me.BddescDataGridViewTextBoxColumn, Me.BdqtyDataGridViewTextBoxColumn, Me.bd_amt, Me.BduomDataGridViewTextBoxColumn})
        Me.DataGridDetail.ContextMenuStrip = Me.ContextMenu
        Me.DataGridDetail.DataMember = "blend_detail"
        Me.DataGridDetail.DataSource = Me.blends
        Me.DataGridDetail.Location = New System.Drawing.Point(12, 318)
        Me.DataGridDetail.Name = "DataGridDetail"
        Me.DataGridDetail.RowHeadersVisible = False
        Me.DataGridDetail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridDetail.Size = New System.Drawing.Size(665, 241)
        Me.DataGridDetail.TabIndex = 20
        '
        'BdseqDataGridViewTextBoxColumn
        '
        Me.BdseqDataGridViewTextBoxColumn.DataPropertyName = "bd_seq"
        Me.BdseqDataGridViewTextBoxColumn.HeaderText = "bd_seq"
        Me.BdseqDataGridViewTextBoxColumn.Name = "BdseqDataGridViewTextBoxColumn"
        Me.BdseqDataGridViewTextBoxColumn.Visible = False
        '
        'bd_item
        '
        Me.bd_item.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.bd_item.DataPropertyName = "bd_item"
        Me.bd_item.FillWeight = 35.0!
        Me.bd_item.HeaderText = "Item"
        Me.bd_item.Name = "bd_item"
        '
        'BddescDataGridViewTextBoxColumn
        '
        Me.BddescDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.BddescDataGridViewTextBoxColumn.DataPropertyName = "bd_desc"
        Me.BddescDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.BddescDataGridViewTextBoxColumn.Name = "BddescDataGridViewTextBoxColumn"
        '
        'BdqtyDataGridViewTextBoxColumn
        '
        Me.BdqtyDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.BdqtyDataGridViewTextBoxColumn.DataPropertyName = "bd_qty"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "n2"
        Me.BdqtyDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.BdqtyDataGridViewTextBoxColumn.FillWeight = 35.0!
        Me.BdqtyDataGridViewTextBoxColumn.HeaderText = "QTY"
        Me.BdqtyDataGridViewTextBoxColumn.Name = "BdqtyDataGridViewTextBoxColumn"
        '
        'bd_amt
        '
        Me.bd_amt.DataPropertyName = "bd_amt"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "C2"
        Me.bd_amt.DefaultCellStyle = DataGridViewCellStyle11
        Me.bd_amt.HeaderText = "AMT"
        Me.bd_amt.Name = "bd_amt"
        '
        'BduomDataGridViewTextBoxColumn
        '
        Me.BduomDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.BduomDataGridViewTextBoxColumn.DataPropertyName = "bd_uom"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.BduomDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.BduomDataGridViewTextBoxColumn.FillWeight = 35.0!
        Me.BduomDataGridViewTextBoxColumn.HeaderText = "App. Unit"
        Me.BduomDataGridViewTextBoxColumn.Name = "BduomDataGridViewTextBoxColumn"
        '
        'TimerKahler
        '
        Me.TimerKahler.Interval = 30000
        '
        'data
        '
        Me.data.DataSetName = "data"
        Me.data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Field_imagesTableAdapter
        '
        Me.Field_imagesTableAdapter.ClearBeforeFill = True
        '
        'TimerMurray
        '
        Me.TimerMurray.Interval = 30000
        '
        'Cod_codesTableAdapter
        '
        Me.Cod_codesTableAdapter.ClearBeforeFill = True
        '
        'GroupAccountInfo
        '
        Me.GroupAccountInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupAccountInfo.Controls.Add(Me.TextMessage)
        Me.GroupAccountInfo.Controls.Add(Me.Label5)
        Me.GroupAccountInfo.Controls.Add(Me.TextTotalPrice)
        Me.GroupAccountInfo.Controls.Add(Me.Label3)
        Me.GroupAccountInfo.Controls.Add(Me.TextAccountBalance)
        Me.GroupAccountInfo.Controls.Add(Me.Label2)
        Me.GroupAccountInfo.Controls.Add(Me.TextCreditLimit)
        Me.GroupAccountInfo.Location = New System.Drawing.Point(683, 318)
        Me.GroupAccountInfo.Name = "GroupAccountInfo"
        Me.GroupAccountInfo.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupAccountInfo.Size = New System.Drawing.Size(133, 241)
        Me.GroupAccountInfo.TabIndex = 21
        Me.GroupAccountInfo.TabStop = False
        Me.GroupAccountInfo.Text = "Account Info"
        '
        'TextMessage
        '
        Me.TextMessage.BackColor = System.Drawing.Color.PaleGreen
        Me.TextMessage.Location = New System.Drawing.Point(11, 210)
        Me.TextMessage.Name = "TextMessage"
        Me.TextMessage.ReadOnly = True
        Me.TextMessage.Size = New System.Drawing.Size(111, 20)
        Me.TextMessage.TabIndex = 6
        Me.TextMessage.Text = "---"
        Me.TextMessage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(11, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Total Price"
        '
        'TextTotalPrice
        '
        Me.TextTotalPrice.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextTotalPrice.Location = New System.Drawing.Point(11, 139)
        Me.TextTotalPrice.Name = "TextTotalPrice"
        Me.TextTotalPrice.ReadOnly = True
        Me.TextTotalPrice.Size = New System.Drawing.Size(111, 20)
        Me.TextTotalPrice.TabIndex = 4
        Me.TextTotalPrice.Text = "$ 0.00"
        Me.TextTotalPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Account Balance"
        '
        'TextAccountBalance
        '
        Me.TextAccountBalance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextAccountBalance.Location = New System.Drawing.Point(11, 91)
        Me.TextAccountBalance.Name = "TextAccountBalance"
        Me.TextAccountBalance.ReadOnly = True
        Me.TextAccountBalance.Size = New System.Drawing.Size(111, 20)
        Me.TextAccountBalance.TabIndex = 2
        Me.TextAccountBalance.Text = "$ 0.00"
        Me.TextAccountBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Credit Limit"
        '
        'TextCreditLimit
        '
        Me.TextCreditLimit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextCreditLimit.Location = New System.Drawing.Point(11, 43)
        Me.TextCreditLimit.Name = "TextCreditLimit"
        Me.TextCreditLimit.ReadOnly = True
        Me.TextCreditLimit.Size = New System.Drawing.Size(111, 20)
        Me.TextCreditLimit.TabIndex = 0
        Me.TextCreditLimit.Text = "$ 0.00"
        Me.TextCreditLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBlendType
        '
        Me.ComboBlendType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBlendType.FormattingEnabled = True
        Me.ComboBlendType.Items.AddRange(New Object() {"Dry & Liquid Blends", "Dry Blends", "Liquid Blends"})
        Me.ComboBlendType.Location = New System.Drawing.Point(264, 25)
        Me.ComboBlendType.Name = "ComboBlendType"
        Me.ComboBlendType.Size = New System.Drawing.Size(120, 21)
        Me.ComboBlendType.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(264, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Blend Type"
        '
        'Farm_masterTableAdapter
        '
        Me.Farm_masterTableAdapter.ClearBeforeFill = True
        '
        'Field_masterTableAdapter
        '
        Me.Field_masterTableAdapter.ClearBeforeFill = True
        '
        'BlendingDispatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(828, 600)
        Me.Controls.Add(Me.ComboBlendType)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupAccountInfo)
        Me.Controls.Add(Me.DataGridDetail)
        Me.Controls.Add(Me.ComboStatus)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonPrintBlends)
        Me.Controls.Add(Me.DataGridBlends)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonRefresh)
        Me.Controls.Add(Me.LabelUpdated)
        Me.Controls.Add(Me.ComboCreated)
        Me.Controls.Add(Me.Label4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BlendingDispatch"
        Me.Text = "Blend Dispatch"
        CType(Me.DataGridBlends, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.blends, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.blend_dispatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.operators, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.machines, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.blend_detail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu.ResumeLayout(False)
        CType(Me.DataGridDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupAccountInfo.ResumeLayout(False)
        Me.GroupAccountInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
