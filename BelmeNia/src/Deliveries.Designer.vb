Partial Class Deliveries
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridCalls = New System.Windows.Forms.DataGridView()
        Me.Fuel_callsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.data = New BelmeNia.data()
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.TextDriver = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ButtonHideDeliveries = New System.Windows.Forms.Button()
        Me.ButtonShowMap = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextUPR = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextGallons = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextProduct = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextContact = New System.Windows.Forms.TextBox()
        Me.LabelLeak = New System.Windows.Forms.Label()
        Me.TextLeak = New System.Windows.Forms.TextBox()
        Me.Labelrunout = New System.Windows.Forms.Label()
        Me.TextRunout = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextARMemo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxCellPhone = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxHomePhone = New System.Windows.Forms.TextBox()
        Me.TextComments4 = New System.Windows.Forms.TextBox()
        Me.TextComments3 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextOpenedBy = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextComments2 = New System.Windows.Forms.TextBox()
        Me.TextComments1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextCityStateZip = New System.Windows.Forms.TextBox()
        Me.TextAddress2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextAddress1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextName = New System.Windows.Forms.TextBox()
        Me.ButtonDelivered = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TextSpecIns5 = New System.Windows.Forms.TextBox()
        Me.TextSpecIns4 = New System.Windows.Forms.TextBox()
        Me.TextSpecIns3 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextSpecIns2 = New System.Windows.Forms.TextBox()
        Me.TextSpecIns1 = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBigComment = New System.Windows.Forms.TextBox()
        Me.ButtonShowAll = New System.Windows.Forms.Button()
        Me.TextRoute = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonAcceptNewCall = New System.Windows.Forms.Button()
        Me.ButtonShowDelivered = New System.Windows.Forms.Button()
        Me.ColumnSet = New System.Data.DataSet()
        Me.columnListing = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.ButtonSendNote = New System.Windows.Forms.Button()
        Me.Fuel_callsTableAdapter = New BelmeNia.dataTableAdapters.fuel_callsTableAdapter()
        Me.DateTimeScheduledDateFilter = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ButtonClearDate = New System.Windows.Forms.Button()
        Me.fc_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_discount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_callID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_contact = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_billTo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_address1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_city = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_state = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_township = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_account = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_cod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_balance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_fill = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_type = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_leak = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.fc_runout = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.fc_tankdesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_tank = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_driver = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_route = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_routeSeq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_nxdd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_cdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_pfull = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_percentfull = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_scheduled = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_sseq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_struck = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_sdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_modified = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.fc_lat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_long = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_date2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_time = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_delivery = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_ocomment1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_prtp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_ptyp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_contract = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_lastfill = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_item1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_bigComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_overrideCOD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_newCall = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_upr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_lastDeliberyDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_paytype = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_poNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_tankSize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_fixedDays = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_kfact = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_tankGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_invoiceNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_billToOnFly = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridCalls, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fuel_callsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.ColumnSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.columnListing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridCalls
        '
        Me.DataGridCalls.AllowUserToAddRows = False
        Me.DataGridCalls.AllowUserToDeleteRows = False
        Me.DataGridCalls.AllowUserToOrderColumns = True
        Me.DataGridCalls.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridCalls.AutoGenerateColumns = False
        Me.DataGridCalls.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridCalls.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fc_date, Me.fc_discount, Me.fc_callID, Me.fc_name, Me.fc_contact, Me.fc_billTo, Me.fc_address1, Me.fc_city, Me.fc_state, Me.fc_township, Me.fc_account, Me.fc_cod, Me.fc_balance, Me.fc_fill, Me.fc_type, Me.fc_leak, Me.fc_runout, Me.fc_tankdesc, Me.fc_tank, Me.fc_driver, Me.fc_route, Me.fc_routeSeq, Me.fc_nxdd, Me.fc_cdate, Me.fc_pfull, Me.fc_percentfull, Me.fc_quantity, Me.fc_scheduled, Me.fc_sseq, Me.fc_struck, Me.fc_sdate, Me.fc_modified, Me.fc_lat, Me.fc_long, Me.fc_date2, Me.fc_time, Me.fc_delivery, Me.fc_ocomment1, Me.fc_prtp, Me.fc_ptyp, Me.fc_contract, Me.fc_lastfill, Me.fc_item1, Me.fc_bigComment, Me.fc_overrideCOD, Me.fc_newCall, Me.fc_upr, Me.fc_lastDeliberyDate, Me.fc_paytype, Me.fc_poNumber, Me.fc_tankSize, Me.fc_fixedDays, Me.fc_kfact, Me.fc_tankGroup, Me.fc_invoiceNumber, Me.fc_billToOnFly})
        Me.DataGridCalls.DataSource = Me.Fuel_callsBindingSource
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridCalls.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridCalls.Location = New System.Drawing.Point(12, 12)
        Me.DataGridCalls.Name = "DataGridCalls"
        Me.DataGridCalls.ReadOnly = True
        Me.DataGridCalls.RowHeadersVisible = False
        Me.DataGridCalls.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridCalls.Size = New System.Drawing.Size(769, 305)
        Me.DataGridCalls.TabIndex = 0
        '
        'Fuel_callsBindingSource
        '
        Me.Fuel_callsBindingSource.DataMember = "fuel_calls"
        Me.Fuel_callsBindingSource.DataSource = Me.data
        '
        'data
        '
        Me.data.DataSetName = "data"
        Me.data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrint.Location = New System.Drawing.Point(686, 601)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(95, 23)
        Me.ButtonPrint.TabIndex = 19
        Me.ButtonPrint.Text = "&Print"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'TextDriver
        '
        Me.TextDriver.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextDriver.Location = New System.Drawing.Point(746, 354)
        Me.TextDriver.Name = "TextDriver"
        Me.TextDriver.Size = New System.Drawing.Size(35, 20)
        Me.TextDriver.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(663, 357)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Filter by Driver:"
        '
        'ButtonHideDeliveries
        '
        Me.ButtonHideDeliveries.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonHideDeliveries.Location = New System.Drawing.Point(686, 572)
        Me.ButtonHideDeliveries.Name = "ButtonHideDeliveries"
        Me.ButtonHideDeliveries.Size = New System.Drawing.Size(95, 23)
        Me.ButtonHideDeliveries.TabIndex = 20
        Me.ButtonHideDeliveries.Text = "&Hide Columns"
        Me.ButtonHideDeliveries.UseVisualStyleBackColor = True
        '
        'ButtonShowMap
        '
        Me.ButtonShowMap.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonShowMap.Location = New System.Drawing.Point(664, 543)
        Me.ButtonShowMap.Name = "ButtonShowMap"
        Me.ButtonShowMap.Size = New System.Drawing.Size(117, 23)
        Me.ButtonShowMap.TabIndex = 21
        Me.ButtonShowMap.Text = "&Show Delivery Maps"
        Me.ButtonShowMap.UseVisualStyleBackColor = True
        Me.ButtonShowMap.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(12, 339)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(613, 285)
        Me.TabControl1.TabIndex = 22
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TextUPR)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.TextGallons)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.TextProduct)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.TextContact)
        Me.TabPage1.Controls.Add(Me.LabelLeak)
        Me.TabPage1.Controls.Add(Me.TextLeak)
        Me.TabPage1.Controls.Add(Me.Labelrunout)
        Me.TabPage1.Controls.Add(Me.TextRunout)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.TextARMemo)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.TextBoxCellPhone)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.TextBoxHomePhone)
        Me.TabPage1.Controls.Add(Me.TextComments4)
        Me.TabPage1.Controls.Add(Me.TextComments3)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.TextOpenedBy)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.TextComments2)
        Me.TabPage1.Controls.Add(Me.TextComments1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.TextCityStateZip)
        Me.TabPage1.Controls.Add(Me.TextAddress2)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.TextAddress1)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.TextName)
        Me.TabPage1.Controls.Add(Me.ButtonDelivered)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(605, 259)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Delivery Information"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TextUPR
        '
        Me.TextUPR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextUPR.Enabled = False
        Me.TextUPR.Location = New System.Drawing.Point(432, 177)
        Me.TextUPR.Name = "TextUPR"
        Me.TextUPR.ReadOnly = True
        Me.TextUPR.Size = New System.Drawing.Size(35, 20)
        Me.TextUPR.TabIndex = 57
        Me.TextUPR.TabStop = False
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(393, 180)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 13)
        Me.Label16.TabIndex = 56
        Me.Label16.Text = "UPR:"
        '
        'TextGallons
        '
        Me.TextGallons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextGallons.Enabled = False
        Me.TextGallons.Location = New System.Drawing.Point(444, 220)
        Me.TextGallons.Name = "TextGallons"
        Me.TextGallons.ReadOnly = True
        Me.TextGallons.Size = New System.Drawing.Size(35, 20)
        Me.TextGallons.TabIndex = 27
        Me.TextGallons.TabStop = False
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(393, 223)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 13)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Gallons:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(237, 204)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 13)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "Product"
        '
        'TextProduct
        '
        Me.TextProduct.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextProduct.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextProduct.Location = New System.Drawing.Point(237, 220)
        Me.TextProduct.MaxLength = 50
        Me.TextProduct.Name = "TextProduct"
        Me.TextProduct.ReadOnly = True
        Me.TextProduct.Size = New System.Drawing.Size(149, 20)
        Me.TextProduct.TabIndex = 55
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(17, 41)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 13)
        Me.Label12.TabIndex = 53
        Me.Label12.Text = "Contact"
        '
        'TextContact
        '
        Me.TextContact.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextContact.Location = New System.Drawing.Point(17, 57)
        Me.TextContact.Name = "TextContact"
        Me.TextContact.ReadOnly = True
        Me.TextContact.Size = New System.Drawing.Size(205, 20)
        Me.TextContact.TabIndex = 52
        '
        'LabelLeak
        '
        Me.LabelLeak.AutoSize = True
        Me.LabelLeak.Location = New System.Drawing.Point(473, 192)
        Me.LabelLeak.Name = "LabelLeak"
        Me.LabelLeak.Size = New System.Drawing.Size(68, 13)
        Me.LabelLeak.TabIndex = 51
        Me.LabelLeak.Text = "Leak Check:"
        '
        'TextLeak
        '
        Me.TextLeak.BackColor = System.Drawing.Color.Gainsboro
        Me.TextLeak.Location = New System.Drawing.Point(547, 189)
        Me.TextLeak.MaxLength = 5
        Me.TextLeak.Name = "TextLeak"
        Me.TextLeak.ReadOnly = True
        Me.TextLeak.Size = New System.Drawing.Size(21, 20)
        Me.TextLeak.TabIndex = 50
        Me.TextLeak.TabStop = False
        Me.TextLeak.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labelrunout
        '
        Me.Labelrunout.AutoSize = True
        Me.Labelrunout.Location = New System.Drawing.Point(473, 166)
        Me.Labelrunout.Name = "Labelrunout"
        Me.Labelrunout.Size = New System.Drawing.Size(50, 13)
        Me.Labelrunout.TabIndex = 49
        Me.Labelrunout.Text = "Run Out:"
        '
        'TextRunout
        '
        Me.TextRunout.BackColor = System.Drawing.Color.Gainsboro
        Me.TextRunout.Location = New System.Drawing.Point(547, 163)
        Me.TextRunout.MaxLength = 5
        Me.TextRunout.Name = "TextRunout"
        Me.TextRunout.ReadOnly = True
        Me.TextRunout.Size = New System.Drawing.Size(21, 20)
        Me.TextRunout.TabIndex = 48
        Me.TextRunout.TabStop = False
        Me.TextRunout.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(237, 122)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 13)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "Memo"
        '
        'TextARMemo
        '
        Me.TextARMemo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextARMemo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextARMemo.Location = New System.Drawing.Point(237, 138)
        Me.TextARMemo.MaxLength = 50
        Me.TextARMemo.Name = "TextARMemo"
        Me.TextARMemo.ReadOnly = True
        Me.TextARMemo.Size = New System.Drawing.Size(304, 20)
        Me.TextARMemo.TabIndex = 47
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(117, 207)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "Cell Phone"
        '
        'TextBoxCellPhone
        '
        Me.TextBoxCellPhone.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxCellPhone.Location = New System.Drawing.Point(117, 223)
        Me.TextBoxCellPhone.Name = "TextBoxCellPhone"
        Me.TextBoxCellPhone.ReadOnly = True
        Me.TextBoxCellPhone.Size = New System.Drawing.Size(86, 20)
        Me.TextBoxCellPhone.TabIndex = 44
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 207)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "Home Phone"
        '
        'TextBoxHomePhone
        '
        Me.TextBoxHomePhone.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBoxHomePhone.Location = New System.Drawing.Point(14, 223)
        Me.TextBoxHomePhone.Name = "TextBoxHomePhone"
        Me.TextBoxHomePhone.ReadOnly = True
        Me.TextBoxHomePhone.Size = New System.Drawing.Size(86, 20)
        Me.TextBoxHomePhone.TabIndex = 42
        '
        'TextComments4
        '
        Me.TextComments4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextComments4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextComments4.Location = New System.Drawing.Point(237, 97)
        Me.TextComments4.MaxLength = 50
        Me.TextComments4.Name = "TextComments4"
        Me.TextComments4.ReadOnly = True
        Me.TextComments4.Size = New System.Drawing.Size(356, 20)
        Me.TextComments4.TabIndex = 41
        '
        'TextComments3
        '
        Me.TextComments3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextComments3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextComments3.Location = New System.Drawing.Point(237, 71)
        Me.TextComments3.MaxLength = 50
        Me.TextComments3.Name = "TextComments3"
        Me.TextComments3.ReadOnly = True
        Me.TextComments3.Size = New System.Drawing.Size(356, 20)
        Me.TextComments3.TabIndex = 40
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(237, 161)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "Opened By"
        '
        'TextOpenedBy
        '
        Me.TextOpenedBy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextOpenedBy.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextOpenedBy.Location = New System.Drawing.Point(237, 177)
        Me.TextOpenedBy.MaxLength = 50
        Me.TextOpenedBy.Name = "TextOpenedBy"
        Me.TextOpenedBy.ReadOnly = True
        Me.TextOpenedBy.Size = New System.Drawing.Size(149, 20)
        Me.TextOpenedBy.TabIndex = 39
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(237, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "Comments"
        '
        'TextComments2
        '
        Me.TextComments2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextComments2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextComments2.Location = New System.Drawing.Point(237, 45)
        Me.TextComments2.MaxLength = 50
        Me.TextComments2.Name = "TextComments2"
        Me.TextComments2.ReadOnly = True
        Me.TextComments2.Size = New System.Drawing.Size(356, 20)
        Me.TextComments2.TabIndex = 37
        '
        'TextComments1
        '
        Me.TextComments1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextComments1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextComments1.Location = New System.Drawing.Point(237, 19)
        Me.TextComments1.MaxLength = 50
        Me.TextComments1.Name = "TextComments1"
        Me.TextComments1.ReadOnly = True
        Me.TextComments1.Size = New System.Drawing.Size(356, 20)
        Me.TextComments1.TabIndex = 36
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 161)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "CIty, State Zip"
        '
        'TextCityStateZip
        '
        Me.TextCityStateZip.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextCityStateZip.Location = New System.Drawing.Point(14, 177)
        Me.TextCityStateZip.Name = "TextCityStateZip"
        Me.TextCityStateZip.ReadOnly = True
        Me.TextCityStateZip.Size = New System.Drawing.Size(205, 20)
        Me.TextCityStateZip.TabIndex = 33
        '
        'TextAddress2
        '
        Me.TextAddress2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextAddress2.Location = New System.Drawing.Point(14, 129)
        Me.TextAddress2.Name = "TextAddress2"
        Me.TextAddress2.ReadOnly = True
        Me.TextAddress2.Size = New System.Drawing.Size(205, 20)
        Me.TextAddress2.TabIndex = 32
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Delivery Address"
        '
        'TextAddress1
        '
        Me.TextAddress1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextAddress1.Location = New System.Drawing.Point(14, 103)
        Me.TextAddress1.Name = "TextAddress1"
        Me.TextAddress1.ReadOnly = True
        Me.TextAddress1.Size = New System.Drawing.Size(205, 20)
        Me.TextAddress1.TabIndex = 30
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Name"
        '
        'TextName
        '
        Me.TextName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextName.Location = New System.Drawing.Point(17, 19)
        Me.TextName.Name = "TextName"
        Me.TextName.ReadOnly = True
        Me.TextName.Size = New System.Drawing.Size(205, 20)
        Me.TextName.TabIndex = 28
        '
        'ButtonDelivered
        '
        Me.ButtonDelivered.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDelivered.Location = New System.Drawing.Point(495, 220)
        Me.ButtonDelivered.Name = "ButtonDelivered"
        Me.ButtonDelivered.Size = New System.Drawing.Size(95, 23)
        Me.ButtonDelivered.TabIndex = 27
        Me.ButtonDelivered.Text = "&Delivered"
        Me.ButtonDelivered.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TextSpecIns5)
        Me.TabPage2.Controls.Add(Me.TextSpecIns4)
        Me.TabPage2.Controls.Add(Me.TextSpecIns3)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.TextSpecIns2)
        Me.TabPage2.Controls.Add(Me.TextSpecIns1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(605, 259)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Tank Information"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TextSpecIns5
        '
        Me.TextSpecIns5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextSpecIns5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextSpecIns5.Location = New System.Drawing.Point(16, 132)
        Me.TextSpecIns5.MaxLength = 50
        Me.TextSpecIns5.Name = "TextSpecIns5"
        Me.TextSpecIns5.ReadOnly = True
        Me.TextSpecIns5.Size = New System.Drawing.Size(346, 20)
        Me.TextSpecIns5.TabIndex = 47
        '
        'TextSpecIns4
        '
        Me.TextSpecIns4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextSpecIns4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextSpecIns4.Location = New System.Drawing.Point(16, 106)
        Me.TextSpecIns4.MaxLength = 50
        Me.TextSpecIns4.Name = "TextSpecIns4"
        Me.TextSpecIns4.ReadOnly = True
        Me.TextSpecIns4.Size = New System.Drawing.Size(346, 20)
        Me.TextSpecIns4.TabIndex = 46
        '
        'TextSpecIns3
        '
        Me.TextSpecIns3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextSpecIns3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextSpecIns3.Location = New System.Drawing.Point(16, 80)
        Me.TextSpecIns3.MaxLength = 50
        Me.TextSpecIns3.Name = "TextSpecIns3"
        Me.TextSpecIns3.ReadOnly = True
        Me.TextSpecIns3.Size = New System.Drawing.Size(346, 20)
        Me.TextSpecIns3.TabIndex = 45
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 13)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Special Instructions"
        '
        'TextSpecIns2
        '
        Me.TextSpecIns2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextSpecIns2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextSpecIns2.Location = New System.Drawing.Point(16, 54)
        Me.TextSpecIns2.MaxLength = 50
        Me.TextSpecIns2.Name = "TextSpecIns2"
        Me.TextSpecIns2.ReadOnly = True
        Me.TextSpecIns2.Size = New System.Drawing.Size(346, 20)
        Me.TextSpecIns2.TabIndex = 44
        '
        'TextSpecIns1
        '
        Me.TextSpecIns1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextSpecIns1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextSpecIns1.Location = New System.Drawing.Point(16, 28)
        Me.TextSpecIns1.MaxLength = 50
        Me.TextSpecIns1.Name = "TextSpecIns1"
        Me.TextSpecIns1.ReadOnly = True
        Me.TextSpecIns1.Size = New System.Drawing.Size(346, 20)
        Me.TextSpecIns1.TabIndex = 43
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.TextBigComment)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(605, 259)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Additional Comments"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(16, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(105, 13)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Additional Comments"
        '
        'TextBigComment
        '
        Me.TextBigComment.Location = New System.Drawing.Point(19, 31)
        Me.TextBigComment.MaxLength = 512
        Me.TextBigComment.Multiline = True
        Me.TextBigComment.Name = "TextBigComment"
        Me.TextBigComment.ReadOnly = True
        Me.TextBigComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBigComment.Size = New System.Drawing.Size(535, 203)
        Me.TextBigComment.TabIndex = 0
        '
        'ButtonShowAll
        '
        Me.ButtonShowAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonShowAll.Location = New System.Drawing.Point(714, 461)
        Me.ButtonShowAll.Name = "ButtonShowAll"
        Me.ButtonShowAll.Size = New System.Drawing.Size(67, 23)
        Me.ButtonShowAll.TabIndex = 23
        Me.ButtonShowAll.Text = "&Show All"
        Me.ButtonShowAll.UseVisualStyleBackColor = True
        Me.ButtonShowAll.Visible = False
        '
        'TextRoute
        '
        Me.TextRoute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextRoute.Location = New System.Drawing.Point(746, 380)
        Me.TextRoute.Name = "TextRoute"
        Me.TextRoute.Size = New System.Drawing.Size(35, 20)
        Me.TextRoute.TabIndex = 25
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(663, 383)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Filter by Route:"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'ButtonAcceptNewCall
        '
        Me.ButtonAcceptNewCall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAcceptNewCall.Location = New System.Drawing.Point(664, 515)
        Me.ButtonAcceptNewCall.Name = "ButtonAcceptNewCall"
        Me.ButtonAcceptNewCall.Size = New System.Drawing.Size(117, 23)
        Me.ButtonAcceptNewCall.TabIndex = 26
        Me.ButtonAcceptNewCall.Text = "&Accept New Call"
        Me.ButtonAcceptNewCall.UseVisualStyleBackColor = True
        '
        'ButtonShowDelivered
        '
        Me.ButtonShowDelivered.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonShowDelivered.Location = New System.Drawing.Point(664, 488)
        Me.ButtonShowDelivered.Name = "ButtonShowDelivered"
        Me.ButtonShowDelivered.Size = New System.Drawing.Size(117, 23)
        Me.ButtonShowDelivered.TabIndex = 27
        Me.ButtonShowDelivered.Text = "Show Delivered Calls"
        Me.ButtonShowDelivered.UseVisualStyleBackColor = True
        '
        'ColumnSet
        '
        Me.ColumnSet.DataSetName = "NewDataSet"
        Me.ColumnSet.Tables.AddRange(New System.Data.DataTable() {Me.columnListing})
        '
        'columnListing
        '
        Me.columnListing.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2})
        Me.columnListing.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"ColumnName"}, True)})
        Me.columnListing.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1}
        Me.columnListing.TableName = "columnListing"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.ColumnName = "ColumnName"
        Me.DataColumn1.DefaultValue = ""
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "ColumnListIndex"
        Me.DataColumn2.DataType = GetType(Long)
        Me.DataColumn2.DefaultValue = CType(0, Long)
        '
        'ButtonSendNote
        '
        Me.ButtonSendNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSendNote.Enabled = False
        Me.ButtonSendNote.Location = New System.Drawing.Point(642, 432)
        Me.ButtonSendNote.Name = "ButtonSendNote"
        Me.ButtonSendNote.Size = New System.Drawing.Size(139, 23)
        Me.ButtonSendNote.TabIndex = 28
        Me.ButtonSendNote.Text = "Send Note to Dispatch"
        Me.ButtonSendNote.UseVisualStyleBackColor = True
        '
        'Fuel_callsTableAdapter
        '
        Me.Fuel_callsTableAdapter.ClearBeforeFill = True
        '
        'DateTimeScheduledDateFilter
        '
        Me.DateTimeScheduledDateFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimeScheduledDateFilter.CustomFormat = "MM/dd/yyyy"
        Me.DateTimeScheduledDateFilter.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimeScheduledDateFilter.Location = New System.Drawing.Point(526, 323)
        Me.DateTimeScheduledDateFilter.Name = "DateTimeScheduledDateFilter"
        Me.DateTimeScheduledDateFilter.Size = New System.Drawing.Size(99, 20)
        Me.DateTimeScheduledDateFilter.TabIndex = 29
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(394, 329)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(126, 13)
        Me.Label17.TabIndex = 30
        Me.Label17.Text = "Filter by Scheduled Date:"
        '
        'ButtonClearDate
        '
        Me.ButtonClearDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClearDate.Image = My.Resources.Resources.delete2
        Me.ButtonClearDate.Location = New System.Drawing.Point(631, 320)
        Me.ButtonClearDate.Name = "ButtonClearDate"
        Me.ButtonClearDate.Size = New System.Drawing.Size(29, 23)
        Me.ButtonClearDate.TabIndex = 31
        Me.ButtonClearDate.UseVisualStyleBackColor = True
        '
        'fc_date
        '
        Me.fc_date.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_date.DataPropertyName = "fc_rdate"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.fc_date.DefaultCellStyle = DataGridViewCellStyle2
        Me.fc_date.HeaderText = "Requested Date"
        Me.fc_date.Name = "fc_date"
        Me.fc_date.ReadOnly = True
        Me.fc_date.Width = 5
        '
        'fc_discount
        '
        Me.fc_discount.DataPropertyName = "fc_discount"
        Me.fc_discount.HeaderText = "fc_discount"
        Me.fc_discount.Name = "fc_discount"
        Me.fc_discount.ReadOnly = True
        Me.fc_discount.Visible = False
        '
        'fc_callID
        '
        Me.fc_callID.DataPropertyName = "fc_callID"
        Me.fc_callID.HeaderText = "fc_callID"
        Me.fc_callID.Name = "fc_callID"
        Me.fc_callID.ReadOnly = True
        Me.fc_callID.Visible = False
        '
        'fc_name
        '
        Me.fc_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_name.DataPropertyName = "fc_name"
        Me.fc_name.HeaderText = "Name"
        Me.fc_name.Name = "fc_name"
        Me.fc_name.ReadOnly = True
        Me.fc_name.Width = 5
        '
        'fc_contact
        '
        Me.fc_contact.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_contact.DataPropertyName = "fc_contact"
        Me.fc_contact.HeaderText = "Contact"
        Me.fc_contact.Name = "fc_contact"
        Me.fc_contact.ReadOnly = True
        Me.fc_contact.Width = 5
        '
        'fc_billTo
        '
        Me.fc_billTo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_billTo.DataPropertyName = "fc_billTo"
        Me.fc_billTo.HeaderText = "Bill To"
        Me.fc_billTo.Name = "fc_billTo"
        Me.fc_billTo.ReadOnly = True
        Me.fc_billTo.Width = 5
        '
        'fc_address1
        '
        Me.fc_address1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_address1.DataPropertyName = "fc_address1"
        Me.fc_address1.HeaderText = "Address"
        Me.fc_address1.Name = "fc_address1"
        Me.fc_address1.ReadOnly = True
        Me.fc_address1.Width = 5
        '
        'fc_city
        '
        Me.fc_city.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_city.DataPropertyName = "fc_city"
        Me.fc_city.HeaderText = "City"
        Me.fc_city.Name = "fc_city"
        Me.fc_city.ReadOnly = True
        Me.fc_city.Width = 5
        '
        'fc_state
        '
        Me.fc_state.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_state.DataPropertyName = "fc_state"
        Me.fc_state.HeaderText = "State"
        Me.fc_state.Name = "fc_state"
        Me.fc_state.ReadOnly = True
        Me.fc_state.Width = 5
        '
        'fc_township
        '
        Me.fc_township.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_township.DataPropertyName = "fc_township"
        Me.fc_township.HeaderText = "Township"
        Me.fc_township.Name = "fc_township"
        Me.fc_township.ReadOnly = True
        Me.fc_township.Width = 5
        '
        'fc_account
        '
        Me.fc_account.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_account.DataPropertyName = "fc_account"
        Me.fc_account.HeaderText = "Account"
        Me.fc_account.Name = "fc_account"
        Me.fc_account.ReadOnly = True
        Me.fc_account.Width = 5
        '
        'fc_cod
        '
        Me.fc_cod.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_cod.DataPropertyName = "fc_cod"
        Me.fc_cod.HeaderText = "COD"
        Me.fc_cod.Name = "fc_cod"
        Me.fc_cod.ReadOnly = True
        Me.fc_cod.Width = 5
        '
        'fc_balance
        '
        Me.fc_balance.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_balance.DataPropertyName = "fc_balance"
        Me.fc_balance.HeaderText = "Balance"
        Me.fc_balance.Name = "fc_balance"
        Me.fc_balance.ReadOnly = True
        Me.fc_balance.Width = 5
        '
        'fc_fill
        '
        Me.fc_fill.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_fill.DataPropertyName = "fc_fill"
        Me.fc_fill.HeaderText = "Fill"
        Me.fc_fill.Name = "fc_fill"
        Me.fc_fill.ReadOnly = True
        Me.fc_fill.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.fc_fill.Width = 5
        '
        'fc_type
        '
        Me.fc_type.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_type.DataPropertyName = "fc_type"
        Me.fc_type.HeaderText = "Call"
        Me.fc_type.Name = "fc_type"
        Me.fc_type.ReadOnly = True
        Me.fc_type.Width = 5
        '
        'fc_leak
        '
        Me.fc_leak.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_leak.DataPropertyName = "fc_leak"
        Me.fc_leak.FalseValue = ""
        Me.fc_leak.HeaderText = "Leak Test Required"
        Me.fc_leak.Name = "fc_leak"
        Me.fc_leak.ReadOnly = True
        Me.fc_leak.TrueValue = "Y"
        Me.fc_leak.Width = 5
        '
        'fc_runout
        '
        Me.fc_runout.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_runout.DataPropertyName = "fc_runout"
        Me.fc_runout.FalseValue = ""
        Me.fc_runout.HeaderText = "Run Out"
        Me.fc_runout.Name = "fc_runout"
        Me.fc_runout.ReadOnly = True
        Me.fc_runout.TrueValue = "Y"
        Me.fc_runout.Width = 5
        '
        'fc_tankdesc
        '
        Me.fc_tankdesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_tankdesc.DataPropertyName = "fc_tankdesc"
        Me.fc_tankdesc.HeaderText = "Tank Desc"
        Me.fc_tankdesc.Name = "fc_tankdesc"
        Me.fc_tankdesc.ReadOnly = True
        Me.fc_tankdesc.Width = 5
        '
        'fc_tank
        '
        Me.fc_tank.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_tank.DataPropertyName = "fc_tank"
        Me.fc_tank.HeaderText = "Tank"
        Me.fc_tank.Name = "fc_tank"
        Me.fc_tank.ReadOnly = True
        Me.fc_tank.Width = 5
        '
        'fc_driver
        '
        Me.fc_driver.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_driver.DataPropertyName = "fc_driver"
        Me.fc_driver.HeaderText = "Drv"
        Me.fc_driver.Name = "fc_driver"
        Me.fc_driver.ReadOnly = True
        Me.fc_driver.Width = 5
        '
        'fc_route
        '
        Me.fc_route.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_route.DataPropertyName = "fc_route"
        Me.fc_route.HeaderText = "RT"
        Me.fc_route.Name = "fc_route"
        Me.fc_route.ReadOnly = True
        Me.fc_route.Width = 5
        '
        'fc_routeSeq
        '
        Me.fc_routeSeq.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_routeSeq.DataPropertyName = "fc_routeSeq"
        Me.fc_routeSeq.HeaderText = "Route Sequence"
        Me.fc_routeSeq.Name = "fc_routeSeq"
        Me.fc_routeSeq.ReadOnly = True
        Me.fc_routeSeq.Width = 5
        '
        'fc_nxdd
        '
        Me.fc_nxdd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_nxdd.DataPropertyName = "fc_nxdd"
        Me.fc_nxdd.HeaderText = "Next DD"
        Me.fc_nxdd.Name = "fc_nxdd"
        Me.fc_nxdd.ReadOnly = True
        Me.fc_nxdd.Width = 5
        '
        'fc_cdate
        '
        Me.fc_cdate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_cdate.DataPropertyName = "fc_cdate"
        Me.fc_cdate.HeaderText = "C Fill Date"
        Me.fc_cdate.Name = "fc_cdate"
        Me.fc_cdate.ReadOnly = True
        Me.fc_cdate.Width = 5
        '
        'fc_pfull
        '
        Me.fc_pfull.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_pfull.DataPropertyName = "fc_pfull"
        Me.fc_pfull.HeaderText = "% Full"
        Me.fc_pfull.Name = "fc_pfull"
        Me.fc_pfull.ReadOnly = True
        Me.fc_pfull.Width = 5
        '
        'fc_percentfull
        '
        Me.fc_percentfull.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_percentfull.DataPropertyName = "fc_percentfull"
        Me.fc_percentfull.HeaderText = "Cust % Full"
        Me.fc_percentfull.Name = "fc_percentfull"
        Me.fc_percentfull.ReadOnly = True
        Me.fc_percentfull.Width = 5
        '
        'fc_quantity
        '
        Me.fc_quantity.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_quantity.DataPropertyName = "fc_quantity"
        Me.fc_quantity.HeaderText = "Gal"
        Me.fc_quantity.Name = "fc_quantity"
        Me.fc_quantity.ReadOnly = True
        Me.fc_quantity.Width = 5
        '
        'fc_scheduled
        '
        Me.fc_scheduled.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_scheduled.DataPropertyName = "fc_scheduled"
        Me.fc_scheduled.HeaderText = "Schd"
        Me.fc_scheduled.Name = "fc_scheduled"
        Me.fc_scheduled.ReadOnly = True
        Me.fc_scheduled.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.fc_scheduled.Width = 5
        '
        'fc_sseq
        '
        Me.fc_sseq.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_sseq.DataPropertyName = "fc_sseq"
        Me.fc_sseq.HeaderText = "Seq"
        Me.fc_sseq.Name = "fc_sseq"
        Me.fc_sseq.ReadOnly = True
        Me.fc_sseq.Width = 5
        '
        'fc_struck
        '
        Me.fc_struck.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_struck.DataPropertyName = "fc_struck"
        Me.fc_struck.HeaderText = "Truck"
        Me.fc_struck.Name = "fc_struck"
        Me.fc_struck.ReadOnly = True
        Me.fc_struck.Width = 5
        '
        'fc_sdate
        '
        Me.fc_sdate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_sdate.DataPropertyName = "fc_sdate"
        Me.fc_sdate.HeaderText = "Sched Date"
        Me.fc_sdate.Name = "fc_sdate"
        Me.fc_sdate.ReadOnly = True
        Me.fc_sdate.Width = 5
        '
        'fc_modified
        '
        Me.fc_modified.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_modified.DataPropertyName = "fc_modified"
        Me.fc_modified.FalseValue = "0"
        Me.fc_modified.HeaderText = "Mod"
        Me.fc_modified.Name = "fc_modified"
        Me.fc_modified.ReadOnly = True
        Me.fc_modified.TrueValue = "1"
        Me.fc_modified.Visible = False
        Me.fc_modified.Width = 5
        '
        'fc_lat
        '
        Me.fc_lat.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_lat.DataPropertyName = "fc_lat"
        Me.fc_lat.HeaderText = "Lat"
        Me.fc_lat.Name = "fc_lat"
        Me.fc_lat.ReadOnly = True
        Me.fc_lat.Width = 5
        '
        'fc_long
        '
        Me.fc_long.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_long.DataPropertyName = "fc_long"
        Me.fc_long.HeaderText = "Long"
        Me.fc_long.Name = "fc_long"
        Me.fc_long.ReadOnly = True
        Me.fc_long.Width = 5
        '
        'fc_date2
        '
        Me.fc_date2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_date2.DataPropertyName = "fc_date"
        Me.fc_date2.HeaderText = "Call in Date"
        Me.fc_date2.Name = "fc_date2"
        Me.fc_date2.ReadOnly = True
        Me.fc_date2.Visible = False
        Me.fc_date2.Width = 5
        '
        'fc_time
        '
        Me.fc_time.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_time.DataPropertyName = "fc_time"
        Me.fc_time.HeaderText = "Call In Time"
        Me.fc_time.Name = "fc_time"
        Me.fc_time.ReadOnly = True
        Me.fc_time.Visible = False
        Me.fc_time.Width = 5
        '
        'fc_delivery
        '
        Me.fc_delivery.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_delivery.DataPropertyName = "fc_delivery"
        Me.fc_delivery.HeaderText = "Delivery Type"
        Me.fc_delivery.Name = "fc_delivery"
        Me.fc_delivery.ReadOnly = True
        Me.fc_delivery.Width = 5
        '
        'fc_ocomment1
        '
        Me.fc_ocomment1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_ocomment1.DataPropertyName = "fc_ocomment1"
        Me.fc_ocomment1.HeaderText = "Open Comment 1"
        Me.fc_ocomment1.Name = "fc_ocomment1"
        Me.fc_ocomment1.ReadOnly = True
        Me.fc_ocomment1.Width = 5
        '
        'fc_prtp
        '
        Me.fc_prtp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_prtp.DataPropertyName = "fc_prtp"
        Me.fc_prtp.HeaderText = "Price Level"
        Me.fc_prtp.Name = "fc_prtp"
        Me.fc_prtp.ReadOnly = True
        Me.fc_prtp.Width = 5
        '
        'fc_ptyp
        '
        Me.fc_ptyp.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_ptyp.DataPropertyName = "fc_ptyp"
        Me.fc_ptyp.HeaderText = "Contract Price"
        Me.fc_ptyp.Name = "fc_ptyp"
        Me.fc_ptyp.ReadOnly = True
        Me.fc_ptyp.Width = 5
        '
        'fc_contract
        '
        Me.fc_contract.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_contract.DataPropertyName = "fc_contract"
        Me.fc_contract.HeaderText = "Contract"
        Me.fc_contract.Name = "fc_contract"
        Me.fc_contract.ReadOnly = True
        Me.fc_contract.Width = 5
        '
        'fc_lastfill
        '
        Me.fc_lastfill.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_lastfill.DataPropertyName = "fc_lastfill"
        Me.fc_lastfill.HeaderText = "Last Fill"
        Me.fc_lastfill.Name = "fc_lastfill"
        Me.fc_lastfill.ReadOnly = True
        Me.fc_lastfill.Width = 5
        '
        'fc_item1
        '
        Me.fc_item1.DataPropertyName = "fc_item1"
        Me.fc_item1.HeaderText = "Item"
        Me.fc_item1.Name = "fc_item1"
        Me.fc_item1.ReadOnly = True
        Me.fc_item1.Visible = False
        '
        'fc_bigComment
        '
        Me.fc_bigComment.DataPropertyName = "fc_bigComment"
        Me.fc_bigComment.HeaderText = "Big Comment"
        Me.fc_bigComment.Name = "fc_bigComment"
        Me.fc_bigComment.ReadOnly = True
        '
        'fc_overrideCOD
        '
        Me.fc_overrideCOD.DataPropertyName = "fc_overrideCOD"
        Me.fc_overrideCOD.HeaderText = "fc_overrideCOD"
        Me.fc_overrideCOD.Name = "fc_overrideCOD"
        Me.fc_overrideCOD.ReadOnly = True
        Me.fc_overrideCOD.Visible = False
        '
        'fc_newCall
        '
        Me.fc_newCall.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.fc_newCall.DataPropertyName = "fc_newCall"
        Me.fc_newCall.HeaderText = "New Call"
        Me.fc_newCall.Name = "fc_newCall"
        Me.fc_newCall.ReadOnly = True
        Me.fc_newCall.Width = 69
        '
        'fc_upr
        '
        Me.fc_upr.DataPropertyName = "fc_upr"
        Me.fc_upr.HeaderText = "UPR"
        Me.fc_upr.Name = "fc_upr"
        Me.fc_upr.ReadOnly = True
        Me.fc_upr.Visible = False
        '
        'fc_lastDeliberyDate
        '
        Me.fc_lastDeliberyDate.DataPropertyName = "fc_lastDeliberyDate"
        Me.fc_lastDeliberyDate.HeaderText = "Last Delivery Date"
        Me.fc_lastDeliberyDate.Name = "fc_lastDeliberyDate"
        Me.fc_lastDeliberyDate.ReadOnly = True
        '
        'fc_paytype
        '
        Me.fc_paytype.DataPropertyName = "fc_paytype"
        Me.fc_paytype.HeaderText = "Pay Type"
        Me.fc_paytype.Name = "fc_paytype"
        Me.fc_paytype.ReadOnly = True
        Me.fc_paytype.Visible = False
        '
        'fc_poNumber
        '
        Me.fc_poNumber.DataPropertyName = "fc_poNumber"
        Me.fc_poNumber.HeaderText = "PO Number"
        Me.fc_poNumber.Name = "fc_poNumber"
        Me.fc_poNumber.ReadOnly = True
        Me.fc_poNumber.Visible = False
        '
        'fc_tankSize
        '
        Me.fc_tankSize.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_tankSize.DataPropertyName = "fc_tankSize"
        Me.fc_tankSize.HeaderText = "Tank Size"
        Me.fc_tankSize.Name = "fc_tankSize"
        Me.fc_tankSize.ReadOnly = True
        Me.fc_tankSize.Width = 5
        '
        'fc_fixedDays
        '
        Me.fc_fixedDays.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_fixedDays.DataPropertyName = "fc_fixedDays"
        Me.fc_fixedDays.HeaderText = "Fixed Days"
        Me.fc_fixedDays.Name = "fc_fixedDays"
        Me.fc_fixedDays.ReadOnly = True
        Me.fc_fixedDays.Width = 5
        '
        'fc_kfact
        '
        Me.fc_kfact.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_kfact.DataPropertyName = "fc_kfact"
        Me.fc_kfact.HeaderText = "K Factor"
        Me.fc_kfact.Name = "fc_kfact"
        Me.fc_kfact.ReadOnly = True
        Me.fc_kfact.Width = 5
        '
        'fc_tankGroup
        '
        Me.fc_tankGroup.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.fc_tankGroup.DataPropertyName = "fc_tankGroup"
        Me.fc_tankGroup.HeaderText = "Tank Group"
        Me.fc_tankGroup.Name = "fc_tankGroup"
        Me.fc_tankGroup.ReadOnly = True
        Me.fc_tankGroup.Width = 5
        '
        'fc_invoiceNumber
        '
        Me.fc_invoiceNumber.DataPropertyName = "fc_invoiceNumber"
        Me.fc_invoiceNumber.HeaderText = "Invoice"
        Me.fc_invoiceNumber.Name = "fc_invoiceNumber"
        Me.fc_invoiceNumber.ReadOnly = True
        '
        'fc_billToOnFly
        '
        Me.fc_billToOnFly.DataPropertyName = "fc_billToOnFly"
        Me.fc_billToOnFly.HeaderText = "Bill To On The Fly"
        Me.fc_billToOnFly.Name = "fc_billToOnFly"
        Me.fc_billToOnFly.ReadOnly = True
        Me.fc_billToOnFly.Visible = False
        '
        'Deliveries
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(793, 636)
        Me.Controls.Add(Me.ButtonClearDate)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.DateTimeScheduledDateFilter)
        Me.Controls.Add(Me.ButtonSendNote)
        Me.Controls.Add(Me.ButtonShowDelivered)
        Me.Controls.Add(Me.ButtonAcceptNewCall)
        Me.Controls.Add(Me.TextRoute)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ButtonShowAll)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ButtonShowMap)
        Me.Controls.Add(Me.ButtonHideDeliveries)
        Me.Controls.Add(Me.TextDriver)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ButtonPrint)
        Me.Controls.Add(Me.DataGridCalls)
        Me.Name = "Deliveries"
        Me.Text = "Deliveries"
        CType(Me.DataGridCalls, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fuel_callsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.ColumnSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.columnListing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
