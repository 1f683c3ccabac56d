Partial Class FuelDispatch
    Inherits System.Windows.Forms.Form

    Friend WithEvents LP_Status As System.Windows.Forms.DataGridViewTextBoxColumn

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DataGridLPCalls = New System.Windows.Forms.DataGridView()
        Me.CNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ANAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CNAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Contact = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.billto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DAD1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DCITY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DSTATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.COD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.over90 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TKDD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SEQ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BALANCE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DELV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DRVR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ROUTE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CALLDATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LP_Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TYPE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NXDD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CFDT2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PFULL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LastFill = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctctno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctprtp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ctptyp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FILL = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.QTY = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.leak = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.runout = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SCHD = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SSEQ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.STRUCK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SDATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.STATUS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LAT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MODIFIED = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CFTD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DATEPK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OCMT1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TownShip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.County = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bigComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingSourceLP = New System.Windows.Forms.BindingSource(Me.components)
        Me.dataset = New System.Data.DataSet()
        Me.U7LPCALLS = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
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
        Me.DataColumn26 = New System.Data.DataColumn()
        Me.DataColumn27 = New System.Data.DataColumn()
        Me.DataColumn28 = New System.Data.DataColumn()
        Me.DataColumn29 = New System.Data.DataColumn()
        Me.DataColumn30 = New System.Data.DataColumn()
        Me.DataColumn31 = New System.Data.DataColumn()
        Me.DataColumn32 = New System.Data.DataColumn()
        Me.DataColumn33 = New System.Data.DataColumn()
        Me.DataColumn34 = New System.Data.DataColumn()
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
        Me.DataColumn47 = New System.Data.DataColumn()
        Me.DataColumn48 = New System.Data.DataColumn()
        Me.DataColumn49 = New System.Data.DataColumn()
        Me.DataColumn50 = New System.Data.DataColumn()
        Me.DataColumn51 = New System.Data.DataColumn()
        Me.DataColumn52 = New System.Data.DataColumn()
        Me.DataColumn53 = New System.Data.DataColumn()
        Me.DataColumn54 = New System.Data.DataColumn()
        Me.DataColumn55 = New System.Data.DataColumn()
        Me.DataColumn56 = New System.Data.DataColumn()
        Me.DataColumn57 = New System.Data.DataColumn()
        Me.DataColumn58 = New System.Data.DataColumn()
        Me.DataColumn59 = New System.Data.DataColumn()
        Me.DataColumn60 = New System.Data.DataColumn()
        Me.DataColumn61 = New System.Data.DataColumn()
        Me.DataColumn62 = New System.Data.DataColumn()
        Me.DataColumn63 = New System.Data.DataColumn()
        Me.DataColumn64 = New System.Data.DataColumn()
        Me.DataColumn65 = New System.Data.DataColumn()
        Me.DataColumn66 = New System.Data.DataColumn()
        Me.DataColumn67 = New System.Data.DataColumn()
        Me.DataColumn68 = New System.Data.DataColumn()
        Me.DataColumn69 = New System.Data.DataColumn()
        Me.DataColumn70 = New System.Data.DataColumn()
        Me.DataColumn71 = New System.Data.DataColumn()
        Me.DataColumn72 = New System.Data.DataColumn()
        Me.DataColumn73 = New System.Data.DataColumn()
        Me.DataColumn74 = New System.Data.DataColumn()
        Me.fueltype = New System.Data.DataTable()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.fueluse = New System.Data.DataTable()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.DataColumn6 = New System.Data.DataColumn()
        Me.deliverytype = New System.Data.DataTable()
        Me.DataColumn7 = New System.Data.DataColumn()
        Me.DataColumn8 = New System.Data.DataColumn()
        Me.energyDrivers = New System.Data.DataTable()
        Me.DataColumn75 = New System.Data.DataColumn()
        Me.DataColumn76 = New System.Data.DataColumn()
        Me.Customers = New System.Data.DataTable()
        Me.DataColumn77 = New System.Data.DataColumn()
        Me.DataColumn78 = New System.Data.DataColumn()
        Me.DataColumn79 = New System.Data.DataColumn()
        Me.DataColumn80 = New System.Data.DataColumn()
        Me.DataColumn81 = New System.Data.DataColumn()
        Me.Context = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextLPAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextLPEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextLPSchedule = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextLPUnschedule = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextLPClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextLPCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextAddDriver = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MapRouteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextLPScheduleToday = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextLPScheduleTomorrow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextScheduleLPDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMapping = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MapRouteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DriverStartsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadMapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonFilter = New System.Windows.Forms.Button()
        Me.ButtonClearFilter = New System.Windows.Forms.Button()
        Me.ButtonFilterGroup = New System.Windows.Forms.Button()
        Me.ButtonHide = New System.Windows.Forms.Button()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.ButtonAddLPCall = New System.Windows.Forms.Button()
        Me.ButtonEditLPCall = New System.Windows.Forms.Button()
        Me.ButtonBatch = New System.Windows.Forms.Button()
        Me.ButtonSequenceCalls = New System.Windows.Forms.Button()
        Me.ButtonLPPrint = New System.Windows.Forms.Button()
        Me.ButtonPrintSummary = New System.Windows.Forms.Button()
        Me.ButtonMapping = New System.Windows.Forms.Button()
        Me.ButtonSynch = New System.Windows.Forms.Button()
        Me.ButtonSDExportAccounts = New System.Windows.Forms.Button()
        Me.ButtonSDExportSchedule = New System.Windows.Forms.Button()
        Me.ButtonSDImport = New System.Windows.Forms.Button()
        Me.ButtonSaveNucommChanges = New System.Windows.Forms.Button()
        Me.ButtonDeleteCalls = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboFilter = New System.Windows.Forms.ComboBox()
        Me.ComboCreated = New System.Windows.Forms.ComboBox()
        Me.TextTotalCalls = New System.Windows.Forms.TextBox()
        Me.DateDeleteCalls = New System.Windows.Forms.DateTimePicker()
        Me.StraightLine1 = New LineControls.Microsoft.Samples.StraightLine()
        Me.StraightLine2 = New LineControls.Microsoft.Samples.StraightLine()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Data = New BelmeNia.data()
        Me.Fuel_callsTableAdapter = New BelmeNia.dataTableAdapters.fuel_callsTableAdapter()
        Me.Account_detailTableAdapter = New BelmeNia.dataTableAdapters.account_detailTableAdapter()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridLPCalls, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSourceLP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Context.SuspendLayout()
        Me.ContextMapping.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer
        '
        Me.Timer.Interval = 60000
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(12, 42)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1160, 500)
        Me.TabControl1.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridLPCalls)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1152, 474)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Propane && Fuel Calls"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'DataGridLPCalls
        '
        Me.DataGridLPCalls.AllowUserToAddRows = False
        Me.DataGridLPCalls.AllowUserToDeleteRows = False
        Me.DataGridLPCalls.AutoGenerateColumns = False
        Me.DataGridLPCalls.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridLPCalls.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CNO, Me.ANAME, Me.CNAME, Me.Contact, Me.billto, Me.DAD1, Me.DCITY, Me.DSTATE, Me.COD, Me.over90, Me.TKDD, Me.SEQ, Me.BALANCE, Me.DELV, Me.DRVR, Me.ROUTE, Me.CALLDATE, Me.LP_Status, Me.TYPE, Me.NXDD, Me.CFDT2, Me.PFULL, Me.LastFill, Me.ctctno, Me.ctprtp, Me.ctptyp, Me.FILL, Me.QTY, Me.leak, Me.runout, Me.SCHD, Me.SSEQ, Me.STRUCK, Me.SDATE, Me.STATUS, Me.LAT, Me.DataGridViewTextBoxColumn1, Me.MODIFIED, Me.CFTD, Me.DATEPK, Me.OCMT1, Me.TownShip, Me.County, Me.bigComment})
        Me.DataGridLPCalls.ContextMenuStrip = Me.Context
        Me.DataGridLPCalls.DataSource = Me.BindingSourceLP
        Me.DataGridLPCalls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridLPCalls.Location = New System.Drawing.Point(3, 3)
        Me.DataGridLPCalls.Name = "DataGridLPCalls"
        Me.DataGridLPCalls.RowHeadersWidth = 20
        Me.DataGridLPCalls.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridLPCalls.Size = New System.Drawing.Size(1146, 468)
        Me.DataGridLPCalls.TabIndex = 0
        '
        'CNO
        '
        Me.CNO.DataPropertyName = "CNO"
        Me.CNO.HeaderText = "Account"
        Me.CNO.Name = "CNO"
        Me.CNO.ReadOnly = True
        Me.CNO.Width = 60
        '
        'ANAME
        '
        Me.ANAME.DataPropertyName = "NAME"
        Me.ANAME.HeaderText = "Name"
        Me.ANAME.Name = "ANAME"
        Me.ANAME.ReadOnly = True
        Me.ANAME.Width = 160
        '
        'CNAME
        '
        Me.CNAME.DataPropertyName = "NAME"
        Me.CNAME.HeaderText = "Name"
        Me.CNAME.Name = "CNAME"
        Me.CNAME.ReadOnly = True
        Me.CNAME.Visible = False
        Me.CNAME.Width = 160
        '
        'Contact
        '
        Me.Contact.DataPropertyName = "contact"
        Me.Contact.HeaderText = "Contact"
        Me.Contact.Name = "Contact"
        Me.Contact.ReadOnly = True
        Me.Contact.Width = 100
        '
        'billto
        '
        Me.billto.DataPropertyName = "BILLTO"
        Me.billto.HeaderText = "Bill To"
        Me.billto.Name = "billto"
        Me.billto.ReadOnly = True
        Me.billto.Width = 60
        '
        'DAD1
        '
        Me.DAD1.DataPropertyName = "DAD1"
        Me.DAD1.HeaderText = "Address"
        Me.DAD1.Name = "DAD1"
        Me.DAD1.ReadOnly = True
        Me.DAD1.Width = 140
        '
        'DCITY
        '
        Me.DCITY.DataPropertyName = "DCITY"
        Me.DCITY.HeaderText = "City"
        Me.DCITY.Name = "DCITY"
        Me.DCITY.ReadOnly = True
        Me.DCITY.Width = 90
        '
        'DSTATE
        '
        Me.DSTATE.DataPropertyName = "DSTATE"
        Me.DSTATE.HeaderText = "State"
        Me.DSTATE.Name = "DSTATE"
        Me.DSTATE.ReadOnly = True
        Me.DSTATE.Width = 40
        '
        'COD
        '
        Me.COD.DataPropertyName = "COD"
        Me.COD.HeaderText = "COD"
        Me.COD.Name = "COD"
        Me.COD.ReadOnly = True
        Me.COD.Width = 40
        '
        'over90
        '
        Me.over90.DataPropertyName = "over90"
        Me.over90.HeaderText = "Over 90"
        Me.over90.Name = "over90"
        Me.over90.ReadOnly = True
        Me.over90.Width = 70
        '
        'TKDD
        '
        Me.TKDD.DataPropertyName = "TKDD"
        Me.TKDD.HeaderText = "Tank"
        Me.TKDD.Name = "TKDD"
        Me.TKDD.ReadOnly = True
        Me.TKDD.Width = 120
        '
        'SEQ
        '
        Me.SEQ.DataPropertyName = "SEQ"
        Me.SEQ.HeaderText = "Tank #"
        Me.SEQ.Name = "SEQ"
        Me.SEQ.ReadOnly = True
        Me.SEQ.Width = 45
        '
        'BALANCE
        '
        Me.BALANCE.DataPropertyName = "BALANCE"
        Me.BALANCE.HeaderText = "Balance"
        Me.BALANCE.Name = "BALANCE"
        Me.BALANCE.ReadOnly = True
        Me.BALANCE.Width = 70
        '
        'DELV
        '
        Me.DELV.DataPropertyName = "DELV"
        Me.DELV.HeaderText = "Delivery"
        Me.DELV.Name = "DELV"
        Me.DELV.ReadOnly = True
        Me.DELV.Width = 50
        '
        'DRVR
        '
        Me.DRVR.DataPropertyName = "DRVR"
        Me.DRVR.HeaderText = "Driver"
        Me.DRVR.Name = "DRVR"
        Me.DRVR.ReadOnly = True
        Me.DRVR.Width = 50
        '
        'ROUTE
        '
        Me.ROUTE.DataPropertyName = "ROUTE"
        Me.ROUTE.HeaderText = "Route"
        Me.ROUTE.Name = "ROUTE"
        Me.ROUTE.ReadOnly = True
        Me.ROUTE.Width = 50
        '
        'CALLDATE
        '
        Me.CALLDATE.DataPropertyName = "DATE"
        Me.CALLDATE.DefaultCellStyle = New System.Windows.Forms.DataGridViewCellStyle() With {.Format = "g"}
        Me.CALLDATE.HeaderText = "Call Date"
        Me.CALLDATE.Name = "CALLDATE"
        Me.CALLDATE.ReadOnly = True
        Me.CALLDATE.Width = 120
        '
        'LP_Status
        '
        Me.LP_Status.HeaderText = "Status"
        Me.LP_Status.Name = "LP_Status"
        Me.LP_Status.ReadOnly = True
        Me.LP_Status.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.LP_Status.Width = 90
        '
        'TYPE
        '
        Me.TYPE.DataPropertyName = "TYPE"
        Me.TYPE.HeaderText = "Call"
        Me.TYPE.Name = "TYPE"
        Me.TYPE.ReadOnly = True
        Me.TYPE.Width = 35
        '
        'NXDD
        '
        Me.NXDD.DataPropertyName = "NXDD"
        Me.NXDD.HeaderText = "Next DD"
        Me.NXDD.Name = "NXDD"
        Me.NXDD.ReadOnly = True
        Me.NXDD.Width = 55
        '
        'CFDT2
        '
        Me.CFDT2.DataPropertyName = "cfdt2"
        Me.CFDT2.DefaultCellStyle = New System.Windows.Forms.DataGridViewCellStyle() With {.Format = "d"}
        Me.CFDT2.HeaderText = "Comp. Fill"
        Me.CFDT2.Name = "CFDT2"
        Me.CFDT2.ReadOnly = True
        Me.CFDT2.Width = 75
        '
        'PFULL
        '
        Me.PFULL.DataPropertyName = "PFULL"
        Me.PFULL.HeaderText = "% Full"
        Me.PFULL.Name = "PFULL"
        Me.PFULL.ReadOnly = True
        Me.PFULL.Width = 50
        '
        'LastFill
        '
        Me.LastFill.DataPropertyName = "lastFill"
        Me.LastFill.DefaultCellStyle = New System.Windows.Forms.DataGridViewCellStyle() With {.Format = "d"}
        Me.LastFill.HeaderText = "Last Fill"
        Me.LastFill.Name = "LastFill"
        Me.LastFill.ReadOnly = True
        Me.LastFill.Width = 75
        '
        'ctctno
        '
        Me.ctctno.DataPropertyName = "CTCTNO"
        Me.ctctno.HeaderText = "Contract#"
        Me.ctctno.Name = "ctctno"
        Me.ctctno.ReadOnly = True
        Me.ctctno.Width = 70
        '
        'ctprtp
        '
        Me.ctprtp.DataPropertyName = "CTPRTP"
        Me.ctprtp.HeaderText = "Price Level"
        Me.ctprtp.Name = "ctprtp"
        Me.ctprtp.ReadOnly = True
        Me.ctprtp.Width = 60
        '
        'ctptyp
        '
        Me.ctptyp.DataPropertyName = "CTPTP"
        Me.ctptyp.HeaderText = "Price Type"
        Me.ctptyp.Name = "ctptyp"
        Me.ctptyp.ReadOnly = True
        Me.ctptyp.Width = 60
        '
        'FILL
        '
        Me.FILL.DataPropertyName = "FILL"
        Me.FILL.HeaderText = "Fill"
        Me.FILL.Name = "FILL"
        Me.FILL.ReadOnly = True
        Me.FILL.Width = 35
        '
        'QTY
        '
        Me.QTY.DataPropertyName = "QTY"
        Me.QTY.HeaderText = "Qty"
        Me.QTY.Name = "QTY"
        Me.QTY.ReadOnly = True
        Me.QTY.Width = 55
        '
        'leak
        '
        Me.leak.DataPropertyName = "leak"
        Me.leak.HeaderText = "Leak"
        Me.leak.Name = "leak"
        Me.leak.ReadOnly = True
        Me.leak.Width = 35
        '
        'runout
        '
        Me.runout.DataPropertyName = "runout"
        Me.runout.HeaderText = "Run Out"
        Me.runout.Name = "runout"
        Me.runout.ReadOnly = True
        Me.runout.Width = 45
        '
        'SCHD
        '
        Me.SCHD.DataPropertyName = "SCHD"
        Me.SCHD.HeaderText = "Sched"
        Me.SCHD.Name = "SCHD"
        Me.SCHD.ReadOnly = True
        Me.SCHD.Width = 40
        '
        'SSEQ
        '
        Me.SSEQ.DataPropertyName = "SSEQ"
        Me.SSEQ.HeaderText = "Sched Seq"
        Me.SSEQ.Name = "SSEQ"
        Me.SSEQ.Width = 55
        '
        'STRUCK
        '
        Me.STRUCK.DataPropertyName = "STRUCK"
        Me.STRUCK.HeaderText = "Truck"
        Me.STRUCK.Name = "STRUCK"
        Me.STRUCK.Width = 45
        '
        'SDATE
        '
        Me.SDATE.DataPropertyName = "SDATE"
        Me.SDATE.DefaultCellStyle = New System.Windows.Forms.DataGridViewCellStyle() With {.Format = "d"}
        Me.SDATE.HeaderText = "Sched Date"
        Me.SDATE.Name = "SDATE"
        Me.SDATE.ReadOnly = True
        Me.SDATE.Width = 75
        '
        'STATUS
        '
        Me.STATUS.DataPropertyName = "STATUS"
        Me.STATUS.HeaderText = "Status #"
        Me.STATUS.Name = "STATUS"
        Me.STATUS.ReadOnly = True
        Me.STATUS.Visible = False
        Me.STATUS.Width = 45
        '
        'LAT
        '
        Me.LAT.DataPropertyName = "LAT"
        Me.LAT.HeaderText = "Lat"
        Me.LAT.Name = "LAT"
        Me.LAT.ReadOnly = True
        Me.LAT.Width = 70
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "LONG"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Long"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 70
        '
        'MODIFIED
        '
        Me.MODIFIED.DataPropertyName = "MODIFIED"
        Me.MODIFIED.HeaderText = "Modified"
        Me.MODIFIED.Name = "MODIFIED"
        Me.MODIFIED.ReadOnly = True
        Me.MODIFIED.Visible = False
        Me.MODIFIED.Width = 45
        '
        'CFTD
        '
        Me.CFTD.DataPropertyName = "CDATE"
        Me.CFTD.DefaultCellStyle = New System.Windows.Forms.DataGridViewCellStyle() With {.Format = "d"}
        Me.CFTD.HeaderText = "Comp. Fill Date"
        Me.CFTD.Name = "CFTD"
        Me.CFTD.ReadOnly = True
        Me.CFTD.Visible = False
        Me.CFTD.Width = 75
        '
        'DATEPK
        '
        Me.DATEPK.DataPropertyName = "DATE"
        Me.DATEPK.HeaderText = "Call Key"
        Me.DATEPK.Name = "DATEPK"
        Me.DATEPK.ReadOnly = True
        Me.DATEPK.Visible = False
        Me.DATEPK.Width = 120
        '
        'OCMT1
        '
        Me.OCMT1.DataPropertyName = "OCMT1"
        Me.OCMT1.HeaderText = "Open Comment"
        Me.OCMT1.Name = "OCMT1"
        Me.OCMT1.ReadOnly = True
        Me.OCMT1.Width = 150
        '
        'TownShip
        '
        Me.TownShip.DataPropertyName = "Township"
        Me.TownShip.HeaderText = "Township"
        Me.TownShip.Name = "TownShip"
        Me.TownShip.ReadOnly = True
        Me.TownShip.Width = 80
        '
        'County
        '
        Me.County.DataPropertyName = "County"
        Me.County.HeaderText = "County"
        Me.County.Name = "County"
        Me.County.ReadOnly = True
        Me.County.Width = 70
        '
        'bigComment
        '
        Me.bigComment.DataPropertyName = "bigComment"
        Me.bigComment.HeaderText = "Call Comment"
        Me.bigComment.Name = "bigComment"
        Me.bigComment.ReadOnly = True
        Me.bigComment.Width = 200
        '
        'dataset
        '
        Me.dataset.DataSetName = "FuelDispatch"
        Me.dataset.Tables.AddRange(New System.Data.DataTable() {Me.U7LPCALLS, Me.fueltype, Me.fueluse, Me.deliverytype, Me.energyDrivers, Me.Customers})
        '
        'U7LPCALLS
        '
        Me.U7LPCALLS.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn9, Me.DataColumn10, Me.DataColumn11, Me.DataColumn12, Me.DataColumn13, Me.DataColumn14, Me.DataColumn15, Me.DataColumn16, Me.DataColumn17, Me.DataColumn18, Me.DataColumn19, Me.DataColumn20, Me.DataColumn21, Me.DataColumn22, Me.DataColumn23, Me.DataColumn24, Me.DataColumn25, Me.DataColumn26, Me.DataColumn27, Me.DataColumn28, Me.DataColumn29, Me.DataColumn30, Me.DataColumn31, Me.DataColumn32, Me.DataColumn33, Me.DataColumn34, Me.DataColumn35, Me.DataColumn36, Me.DataColumn37, Me.DataColumn38, Me.DataColumn39, Me.DataColumn40, Me.DataColumn41, Me.DataColumn42, Me.DataColumn43, Me.DataColumn44, Me.DataColumn45, Me.DataColumn46, Me.DataColumn47, Me.DataColumn48, Me.DataColumn49, Me.DataColumn50, Me.DataColumn51, Me.DataColumn52, Me.DataColumn53, Me.DataColumn54, Me.DataColumn55, Me.DataColumn56, Me.DataColumn57, Me.DataColumn58, Me.DataColumn59, Me.DataColumn60, Me.DataColumn61, Me.DataColumn62, Me.DataColumn63, Me.DataColumn64, Me.DataColumn65, Me.DataColumn66, Me.DataColumn67, Me.DataColumn68, Me.DataColumn69, Me.DataColumn70, Me.DataColumn71, Me.DataColumn72, Me.DataColumn73, Me.DataColumn74})
        Me.U7LPCALLS.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn9}
        Me.U7LPCALLS.TableName = "U7LPCALLS"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.ColumnName = "CNO"
        Me.DataColumn1.DataType = GetType(System.Int32)
        Me.DataColumn1.DefaultValue = 0
        '
        'DataColumn2
        '
        Me.DataColumn2.AllowDBNull = False
        Me.DataColumn2.ColumnName = "SEQ"
        Me.DataColumn2.DataType = GetType(System.Int32)
        Me.DataColumn2.DefaultValue = 0
        '
        'DataColumn9
        '
        Me.DataColumn9.AllowDBNull = False
        Me.DataColumn9.ColumnName = "DATE"
        Me.DataColumn9.DataType = GetType(System.DateTime)
        '
        'DataColumn10
        '
        Me.DataColumn10.ColumnName = "NAME"
        Me.DataColumn10.DefaultValue = ""
        '
        'DataColumn11
        '
        Me.DataColumn11.ColumnName = "COD"
        Me.DataColumn11.DefaultValue = ""
        '
        'DataColumn12
        '
        Me.DataColumn12.ColumnName = "FUEL"
        Me.DataColumn12.DefaultValue = ""
        '
        'DataColumn13
        '
        Me.DataColumn13.ColumnName = "USE"
        Me.DataColumn13.DefaultValue = ""
        '
        'DataColumn14
        '
        Me.DataColumn14.ColumnName = "DELV"
        Me.DataColumn14.DefaultValue = ""
        '
        'DataColumn15
        '
        Me.DataColumn15.ColumnName = "DRVR"
        Me.DataColumn15.DataType = GetType(System.Int32)
        Me.DataColumn15.DefaultValue = 0
        '
        'DataColumn16
        '
        Me.DataColumn16.ColumnName = "ROUTE"
        Me.DataColumn16.DefaultValue = ""
        '
        'DataColumn17
        '
        Me.DataColumn17.ColumnName = "DAD1"
        Me.DataColumn17.DefaultValue = ""
        '
        'DataColumn18
        '
        Me.DataColumn18.ColumnName = "DAD2"
        Me.DataColumn18.DefaultValue = ""
        '
        'DataColumn19
        '
        Me.DataColumn19.ColumnName = "DCITY"
        Me.DataColumn19.DefaultValue = ""
        '
        'DataColumn20
        '
        Me.DataColumn20.ColumnName = "DSTATE"
        Me.DataColumn20.DefaultValue = ""
        '
        'DataColumn21
        '
        Me.DataColumn21.ColumnName = "LAT"
        Me.DataColumn21.DataType = GetType(System.Double)
        Me.DataColumn21.DefaultValue = 0.0R
        '
        'DataColumn22
        '
        Me.DataColumn22.ColumnName = "LONG"
        Me.DataColumn22.DataType = GetType(System.Double)
        Me.DataColumn22.DefaultValue = 0.0R
        '
        'DataColumn23
        '
        Me.DataColumn23.ColumnName = "CDATE"
        Me.DataColumn23.DataType = GetType(System.DateTime)
        '
        'DataColumn24
        '
        Me.DataColumn24.ColumnName = "RDATE"
        Me.DataColumn24.DataType = GetType(System.DateTime)
        '
        'DataColumn25
        '
        Me.DataColumn25.ColumnName = "NXDD"
        Me.DataColumn25.DataType = GetType(System.Int32)
        Me.DataColumn25.DefaultValue = 0
        '
        'DataColumn26
        '
        Me.DataColumn26.ColumnName = "PFULL"
        Me.DataColumn26.DataType = GetType(System.Double)
        Me.DataColumn26.DefaultValue = 0.0R
        '
        'DataColumn27
        '
        Me.DataColumn27.ColumnName = "FILL"
        Me.DataColumn27.DataType = GetType(System.Boolean)
        Me.DataColumn27.DefaultValue = False
        '
        'DataColumn28
        '
        Me.DataColumn28.ColumnName = "QTY"
        Me.DataColumn28.DataType = GetType(System.Double)
        Me.DataColumn28.DefaultValue = 0.0R
        '
        'DataColumn29
        '
        Me.DataColumn29.ColumnName = "OUSR"
        Me.DataColumn29.DefaultValue = ""
        '
        'DataColumn30
        '
        Me.DataColumn30.ColumnName = "TKCMT1"
        Me.DataColumn30.DefaultValue = ""
        '
        'DataColumn31
        '
        Me.DataColumn31.ColumnName = "TKCMT2"
        Me.DataColumn31.DefaultValue = ""
        '
        'DataColumn32
        '
        Me.DataColumn32.ColumnName = "TKCMT3"
        Me.DataColumn32.DefaultValue = ""
        '
        'DataColumn33
        '
        Me.DataColumn33.ColumnName = "TKCMT4"
        Me.DataColumn33.DefaultValue = ""
        '
        'DataColumn34
        '
        Me.DataColumn34.ColumnName = "CUSR"
        Me.DataColumn34.DefaultValue = ""
        '
        'DataColumn35
        '
        Me.DataColumn35.ColumnName = "OCMT1"
        Me.DataColumn35.DefaultValue = ""
        '
        'DataColumn36
        '
        Me.DataColumn36.ColumnName = "OCMT2"
        Me.DataColumn36.DefaultValue = ""
        '
        'DataColumn37
        '
        Me.DataColumn37.ColumnName = "CCMT1"
        Me.DataColumn37.DefaultValue = ""
        '
        'DataColumn38
        '
        Me.DataColumn38.ColumnName = "CCMT2"
        Me.DataColumn38.DefaultValue = ""
        '
        'DataColumn39
        '
        Me.DataColumn39.ColumnName = "DNOT"
        Me.DataColumn39.DataType = GetType(System.Boolean)
        Me.DataColumn39.DefaultValue = False
        '
        'DataColumn40
        '
        Me.DataColumn40.ColumnName = "SCHD"
        Me.DataColumn40.DataType = GetType(System.Boolean)
        Me.DataColumn40.DefaultValue = False
        '
        'DataColumn41
        '
        Me.DataColumn41.ColumnName = "SDATE"
        Me.DataColumn41.DataType = GetType(System.DateTime)
        '
        'DataColumn42
        '
        Me.DataColumn42.ColumnName = "SSEQ"
        Me.DataColumn42.DataType = GetType(System.Int32)
        Me.DataColumn42.DefaultValue = 0
        '
        'DataColumn43
        '
        Me.DataColumn43.ColumnName = "STRUCK"
        Me.DataColumn43.DataType = GetType(System.Int32)
        Me.DataColumn43.DefaultValue = 0
        '
        'DataColumn44
        '
        Me.DataColumn44.ColumnName = "ITEM"
        Me.DataColumn44.DefaultValue = ""
        '
        'DataColumn45
        '
        Me.DataColumn45.ColumnName = "STATUS"
        Me.DataColumn45.DataType = GetType(System.Int32)
        Me.DataColumn45.DefaultValue = 0
        '
        'DataColumn46
        '
        Me.DataColumn46.ColumnName = "TYPE"
        Me.DataColumn46.DefaultValue = ""
        '
        'DataColumn47
        '
        Me.DataColumn47.ColumnName = "BALANCE"
        Me.DataColumn47.DataType = GetType(System.Double)
        Me.DataColumn47.DefaultValue = 0.0R
        '
        'DataColumn48
        '
        Me.DataColumn48.ColumnName = "MODIFIED"
        Me.DataColumn48.DataType = GetType(System.Boolean)
        Me.DataColumn48.DefaultValue = False
        '
        'DataColumn49
        '
        Me.DataColumn49.ColumnName = "TKDD"
        Me.DataColumn49.DefaultValue = ""
        '
        'DataColumn50
        '
        Me.DataColumn50.ColumnName = "ARMEMO"
        Me.DataColumn50.DefaultValue = ""
        '
        'DataColumn51
        '
        Me.DataColumn51.ColumnName = "MPHN"
        Me.DataColumn51.DefaultValue = ""
        '
        'DataColumn52
        '
        Me.DataColumn52.ColumnName = "PPHON"
        Me.DataColumn52.DefaultValue = ""
        '
        'DataColumn53
        '
        Me.DataColumn53.ColumnName = "CCMT3"
        Me.DataColumn53.DefaultValue = ""
        '
        'DataColumn54
        '
        Me.DataColumn54.ColumnName = "CCMT4"
        Me.DataColumn54.DefaultValue = ""
        '
        'DataColumn55
        '
        Me.DataColumn55.ColumnName = "SIZE"
        Me.DataColumn55.DataType = GetType(System.Double)
        Me.DataColumn55.DefaultValue = 0.0R
        '
        'DataColumn56
        '
        Me.DataColumn56.ColumnName = "CTCTNO"
        Me.DataColumn56.DefaultValue = ""
        '
        'DataColumn57
        '
        Me.DataColumn57.ColumnName = "CTPTP"
        Me.DataColumn57.DefaultValue = ""
        '
        'DataColumn58
        '
        Me.DataColumn58.ColumnName = "CTPRTP"
        Me.DataColumn58.DefaultValue = ""
        '
        'DataColumn59
        '
        Me.DataColumn59.ColumnName = "BILLTO"
        Me.DataColumn59.DataType = GetType(System.Int32)
        Me.DataColumn59.DefaultValue = 0
        '
        'DataColumn60
        '
        Me.DataColumn60.ColumnName = "cfdt2"
        Me.DataColumn60.DataType = GetType(System.DateTime)
        '
        'DataColumn61
        '
        Me.DataColumn61.ColumnName = "lastFill"
        Me.DataColumn61.DataType = GetType(System.DateTime)
        '
        'DataColumn62
        '
        Me.DataColumn62.ColumnName = "County"
        Me.DataColumn62.DefaultValue = ""
        '
        'DataColumn63
        '
        Me.DataColumn63.ColumnName = "Township"
        Me.DataColumn63.DefaultValue = ""
        '
        'DataColumn64
        '
        Me.DataColumn64.ColumnName = "user"
        Me.DataColumn64.DefaultValue = ""
        '
        'DataColumn65
        '
        Me.DataColumn65.ColumnName = "EMERGENCY"
        Me.DataColumn65.DefaultValue = ""
        '
        'DataColumn66
        '
        Me.DataColumn66.ColumnName = "TS"
        Me.DataColumn66.DataType = GetType(System.DateTime)
        '
        'DataColumn67
        '
        Me.DataColumn67.ColumnName = "leak"
        Me.DataColumn67.DataType = GetType(System.Boolean)
        Me.DataColumn67.DefaultValue = False
        '
        'DataColumn68
        '
        Me.DataColumn68.ColumnName = "runout"
        Me.DataColumn68.DataType = GetType(System.Boolean)
        Me.DataColumn68.DefaultValue = False
        '
        'DataColumn69
        '
        Me.DataColumn69.ColumnName = "contact"
        Me.DataColumn69.DefaultValue = ""
        '
        'DataColumn70
        '
        Me.DataColumn70.ColumnName = "bigComment"
        Me.DataColumn70.DefaultValue = ""
        '
        'DataColumn71
        '
        Me.DataColumn71.ColumnName = "over90"
        Me.DataColumn71.DataType = GetType(System.Double)
        Me.DataColumn71.DefaultValue = 0.0R
        '
        'DataColumn72
        '
        Me.DataColumn72.ColumnName = "INV"
        Me.DataColumn72.DataType = GetType(System.Int32)
        Me.DataColumn72.DefaultValue = 0
        '
        'DataColumn73
        '
        Me.DataColumn73.ColumnName = "CLSDT"
        Me.DataColumn73.DataType = GetType(System.DateTime)
        '
        'DataColumn74
        '
        Me.DataColumn74.ColumnName = "CMMN2"
        Me.DataColumn74.DefaultValue = ""
        '
        'fueltype
        '
        Me.fueltype.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn3, Me.DataColumn4})
        Me.fueltype.TableName = "fueltype"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "ft_type"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "ft_desc"
        '
        'fueluse
        '
        Me.fueluse.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn5, Me.DataColumn6})
        Me.fueluse.TableName = "fueluse"
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "fu_type"
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "fu_desc"
        '
        'deliverytype
        '
        Me.deliverytype.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn7, Me.DataColumn8})
        Me.deliverytype.TableName = "deliverytype"
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "dt_type"
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "dt_desc"
        '
        'energyDrivers
        '
        Me.energyDrivers.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn75, Me.DataColumn76})
        Me.energyDrivers.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn75, Me.DataColumn76}
        Me.energyDrivers.TableName = "energyDrivers"
        '
        'DataColumn75
        '
        Me.DataColumn75.AllowDBNull = False
        Me.DataColumn75.ColumnName = "DriverNumber"
        Me.DataColumn75.DataType = GetType(System.Int32)
        '
        'DataColumn76
        '
        Me.DataColumn76.AllowDBNull = False
        Me.DataColumn76.ColumnName = "DriverName"
        '
        'Customers
        '
        Me.Customers.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn77, Me.DataColumn78, Me.DataColumn79, Me.DataColumn80, Me.DataColumn81})
        Me.Customers.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn77}
        Me.Customers.TableName = "Customers"
        '
        'DataColumn77
        '
        Me.DataColumn77.AllowDBNull = False
        Me.DataColumn77.ColumnName = "CNO"
        Me.DataColumn77.DataType = GetType(System.Int32)
        '
        'DataColumn78
        '
        Me.DataColumn78.ColumnName = "BAL30"
        Me.DataColumn78.DataType = GetType(System.Double)
        '
        'DataColumn79
        '
        Me.DataColumn79.ColumnName = "BAL60"
        Me.DataColumn79.DataType = GetType(System.Double)
        '
        'DataColumn80
        '
        Me.DataColumn80.ColumnName = "BAL90"
        Me.DataColumn80.DataType = GetType(System.Double)
        '
        'DataColumn81
        '
        Me.DataColumn81.ColumnName = "OVER90"
        Me.DataColumn81.DataType = GetType(System.Double)
        '
        'BindingSourceLP
        '
        Me.BindingSourceLP.DataMember = "U7LPCALLS"
        Me.BindingSourceLP.DataSource = Me.dataset
        '
        'Context
        '
        Me.Context.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextLPAdd, Me.ContextLPEdit, Me.ToolStripMenuItem1, Me.ContextLPSchedule, Me.ContextLPUnschedule, Me.ToolStripMenuItem2, Me.ContextLPClose, Me.ContextLPCancel, Me.ToolStripMenuItem4, Me.ContextAddDriver, Me.ToolStripSeparator1, Me.MapRouteToolStripMenuItem})
        Me.Context.Name = "Context"
        Me.Context.Size = New System.Drawing.Size(170, 220)
        '
        'ContextLPAdd
        '
        Me.ContextLPAdd.Name = "ContextLPAdd"
        Me.ContextLPAdd.Size = New System.Drawing.Size(166, 22)
        Me.ContextLPAdd.Text = "&Add Call"
        '
        'ContextLPEdit
        '
        Me.ContextLPEdit.Name = "ContextLPEdit"
        Me.ContextLPEdit.Size = New System.Drawing.Size(166, 22)
        Me.ContextLPEdit.Text = "&Edit Call"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(166, 6)
        '
        'ContextLPSchedule
        '
        Me.ContextLPSchedule.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextLPScheduleToday, Me.ContextLPScheduleTomorrow, Me.ToolStripMenuItem3, Me.ContextScheduleLPDate})
        Me.ContextLPSchedule.Name = "ContextLPSchedule"
        Me.ContextLPSchedule.Size = New System.Drawing.Size(166, 22)
        Me.ContextLPSchedule.Text = "&Schedule"
        '
        'ContextLPUnschedule
        '
        Me.ContextLPUnschedule.Name = "ContextLPUnschedule"
        Me.ContextLPUnschedule.Size = New System.Drawing.Size(166, 22)
        Me.ContextLPUnschedule.Text = "&Unschedule"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(166, 6)
        '
        'ContextLPClose
        '
        Me.ContextLPClose.Name = "ContextLPClose"
        Me.ContextLPClose.Size = New System.Drawing.Size(166, 22)
        Me.ContextLPClose.Text = "C&lose Call..."
        '
        'ContextLPCancel
        '
        Me.ContextLPCancel.Name = "ContextLPCancel"
        Me.ContextLPCancel.Size = New System.Drawing.Size(166, 22)
        Me.ContextLPCancel.Text = "&Cancel Call"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(166, 6)
        '
        'ContextAddDriver
        '
        Me.ContextAddDriver.Name = "ContextAddDriver"
        Me.ContextAddDriver.Size = New System.Drawing.Size(166, 22)
        Me.ContextAddDriver.Text = "Assign &Driver..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(166, 6)
        '
        'MapRouteToolStripMenuItem
        '
        Me.MapRouteToolStripMenuItem.Name = "MapRouteToolStripMenuItem"
        Me.MapRouteToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.MapRouteToolStripMenuItem.Text = "&Map Route..."
        '
        'ContextLPScheduleToday
        '
        Me.ContextLPScheduleToday.Name = "ContextLPScheduleToday"
        Me.ContextLPScheduleToday.Size = New System.Drawing.Size(166, 22)
        Me.ContextLPScheduleToday.Text = "&Today"
        '
        'ContextLPScheduleTomorrow
        '
        Me.ContextLPScheduleTomorrow.Name = "ContextLPScheduleTomorrow"
        Me.ContextLPScheduleTomorrow.Size = New System.Drawing.Size(166, 22)
        Me.ContextLPScheduleTomorrow.Text = "T&omorrow"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(166, 6)
        '
        'ContextScheduleLPDate
        '
        Me.ContextScheduleLPDate.Name = "ContextScheduleLPDate"
        Me.ContextScheduleLPDate.Size = New System.Drawing.Size(166, 22)
        Me.ContextScheduleLPDate.Text = "&Date..."
        '
        'ContextMapping
        '
        Me.ContextMapping.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MapRouteToolStripMenuItem1, Me.DriverStartsToolStripMenuItem, Me.UploadMapsToolStripMenuItem})
        Me.ContextMapping.Name = "ContextMapping"
        Me.ContextMapping.Size = New System.Drawing.Size(160, 70)
        '
        'MapRouteToolStripMenuItem1
        '
        Me.MapRouteToolStripMenuItem1.Name = "MapRouteToolStripMenuItem1"
        Me.MapRouteToolStripMenuItem1.Size = New System.Drawing.Size(159, 22)
        Me.MapRouteToolStripMenuItem1.Text = "&Map Route..."
        '
        'DriverStartsToolStripMenuItem
        '
        Me.DriverStartsToolStripMenuItem.Name = "DriverStartsToolStripMenuItem"
        Me.DriverStartsToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.DriverStartsToolStripMenuItem.Text = "&Driver Starts..."
        '
        'UploadMapsToolStripMenuItem
        '
        Me.UploadMapsToolStripMenuItem.Name = "UploadMapsToolStripMenuItem"
        Me.UploadMapsToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.UploadMapsToolStripMenuItem.Text = "&Upload Maps..."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Show"
        '
        'ComboFilter
        '
        Me.ComboFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFilter.FormattingEnabled = True
        Me.ComboFilter.Location = New System.Drawing.Point(52, 12)
        Me.ComboFilter.Name = "ComboFilter"
        Me.ComboFilter.Size = New System.Drawing.Size(160, 21)
        Me.ComboFilter.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(218, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "calls created"
        '
        'ComboCreated
        '
        Me.ComboCreated.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCreated.FormattingEnabled = True
        Me.ComboCreated.Items.AddRange(New Object() {"at any time", "in the last year", "in the last 90 days", "in the last 30 days", "in the last 14 days", "in the last 7 days", "today"})
        Me.ComboCreated.Location = New System.Drawing.Point(290, 12)
        Me.ComboCreated.Name = "ComboCreated"
        Me.ComboCreated.Size = New System.Drawing.Size(140, 21)
        Me.ComboCreated.TabIndex = 4
        '
        'ButtonFilter
        '
        Me.ButtonFilter.UseVisualStyleBackColor = True
        Me.ButtonFilter.Location = New System.Drawing.Point(438, 11)
        Me.ButtonFilter.Name = "ButtonFilter"
        Me.ButtonFilter.Size = New System.Drawing.Size(88, 23)
        Me.ButtonFilter.TabIndex = 5
        Me.ButtonFilter.Text = "&Filter..."
        '
        'ButtonClearFilter
        '
        Me.ButtonClearFilter.UseVisualStyleBackColor = True
        Me.ButtonClearFilter.Location = New System.Drawing.Point(532, 11)
        Me.ButtonClearFilter.Name = "ButtonClearFilter"
        Me.ButtonClearFilter.Size = New System.Drawing.Size(88, 23)
        Me.ButtonClearFilter.TabIndex = 6
        Me.ButtonClearFilter.Text = "C&lear Filter"
        '
        'ButtonFilterGroup
        '
        Me.ButtonFilterGroup.UseVisualStyleBackColor = True
        Me.ButtonFilterGroup.Location = New System.Drawing.Point(626, 11)
        Me.ButtonFilterGroup.Name = "ButtonFilterGroup"
        Me.ButtonFilterGroup.Size = New System.Drawing.Size(95, 23)
        Me.ButtonFilterGroup.TabIndex = 7
        Me.ButtonFilterGroup.Text = "Filter &Group..."
        '
        'ButtonHide
        '
        Me.ButtonHide.UseVisualStyleBackColor = True
        Me.ButtonHide.Location = New System.Drawing.Point(727, 11)
        Me.ButtonHide.Name = "ButtonHide"
        Me.ButtonHide.Size = New System.Drawing.Size(100, 23)
        Me.ButtonHide.TabIndex = 8
        Me.ButtonHide.Text = "&Hide Columns..."
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        Me.ButtonRefresh.Location = New System.Drawing.Point(833, 11)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRefresh.TabIndex = 9
        Me.ButtonRefresh.Text = "&Refresh"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1015, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Total Calls"
        '
        'TextTotalCalls
        '
        Me.TextTotalCalls.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextTotalCalls.ReadOnly = True
        Me.TextTotalCalls.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextTotalCalls.Location = New System.Drawing.Point(1080, 12)
        Me.TextTotalCalls.Name = "TextTotalCalls"
        Me.TextTotalCalls.Size = New System.Drawing.Size(92, 20)
        Me.TextTotalCalls.TabIndex = 11
        '
        'ButtonAddLPCall
        '
        Me.ButtonAddLPCall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddLPCall.UseVisualStyleBackColor = True
        Me.ButtonAddLPCall.Location = New System.Drawing.Point(12, 552)
        Me.ButtonAddLPCall.Name = "ButtonAddLPCall"
        Me.ButtonAddLPCall.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAddLPCall.TabIndex = 12
        Me.ButtonAddLPCall.Text = "&Add"
        '
        'ButtonEditLPCall
        '
        Me.ButtonEditLPCall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditLPCall.UseVisualStyleBackColor = True
        Me.ButtonEditLPCall.Location = New System.Drawing.Point(93, 552)
        Me.ButtonEditLPCall.Name = "ButtonEditLPCall"
        Me.ButtonEditLPCall.Size = New System.Drawing.Size(75, 23)
        Me.ButtonEditLPCall.TabIndex = 13
        Me.ButtonEditLPCall.Text = "&Edit"
        '
        'ButtonBatch
        '
        Me.ButtonBatch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonBatch.UseVisualStyleBackColor = True
        Me.ButtonBatch.Location = New System.Drawing.Point(174, 552)
        Me.ButtonBatch.Name = "ButtonBatch"
        Me.ButtonBatch.Size = New System.Drawing.Size(110, 23)
        Me.ButtonBatch.TabIndex = 14
        Me.ButtonBatch.Text = "&Keep Full Batch..."
        '
        'ButtonSequenceCalls
        '
        Me.ButtonSequenceCalls.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSequenceCalls.UseVisualStyleBackColor = True
        Me.ButtonSequenceCalls.Location = New System.Drawing.Point(290, 552)
        Me.ButtonSequenceCalls.Name = "ButtonSequenceCalls"
        Me.ButtonSequenceCalls.Size = New System.Drawing.Size(100, 23)
        Me.ButtonSequenceCalls.TabIndex = 15
        Me.ButtonSequenceCalls.Text = "Se&quence Calls"
        '
        'ButtonLPPrint
        '
        Me.ButtonLPPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonLPPrint.UseVisualStyleBackColor = True
        Me.ButtonLPPrint.Location = New System.Drawing.Point(396, 552)
        Me.ButtonLPPrint.Name = "ButtonLPPrint"
        Me.ButtonLPPrint.Size = New System.Drawing.Size(75, 23)
        Me.ButtonLPPrint.TabIndex = 16
        Me.ButtonLPPrint.Text = "&Print"
        '
        'ButtonPrintSummary
        '
        Me.ButtonPrintSummary.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrintSummary.UseVisualStyleBackColor = True
        Me.ButtonPrintSummary.Location = New System.Drawing.Point(477, 552)
        Me.ButtonPrintSummary.Name = "ButtonPrintSummary"
        Me.ButtonPrintSummary.Size = New System.Drawing.Size(100, 23)
        Me.ButtonPrintSummary.TabIndex = 17
        Me.ButtonPrintSummary.Text = "Print S&ummary"
        '
        'ButtonMapping
        '
        Me.ButtonMapping.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonMapping.UseVisualStyleBackColor = True
        Me.ButtonMapping.Location = New System.Drawing.Point(583, 552)
        Me.ButtonMapping.Name = "ButtonMapping"
        Me.ButtonMapping.Size = New System.Drawing.Size(75, 23)
        Me.ButtonMapping.TabIndex = 18
        Me.ButtonMapping.Text = "&Mapping"
        '
        'ButtonSynch
        '
        Me.ButtonSynch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSynch.UseVisualStyleBackColor = True
        Me.ButtonSynch.Visible = False
        Me.ButtonSynch.Location = New System.Drawing.Point(664, 552)
        Me.ButtonSynch.Name = "ButtonSynch"
        Me.ButtonSynch.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSynch.TabIndex = 19
        Me.ButtonSynch.Text = "S&ynch"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(745, 557)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Nucomm:"
        '
        'ButtonSaveNucommChanges
        '
        Me.ButtonSaveNucommChanges.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSaveNucommChanges.UseVisualStyleBackColor = True
        Me.ButtonSaveNucommChanges.Location = New System.Drawing.Point(842, 552)
        Me.ButtonSaveNucommChanges.Name = "ButtonSaveNucommChanges"
        Me.ButtonSaveNucommChanges.Size = New System.Drawing.Size(150, 23)
        Me.ButtonSaveNucommChanges.TabIndex = 21
        Me.ButtonSaveNucommChanges.Text = "Save &Nucomm Changes"
        '
        'StraightLine1
        '
        Me.StraightLine1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StraightLine1.AntiAlias = True
        Me.StraightLine1.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.StraightLine1.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Horizontal
        Me.StraightLine1.Location = New System.Drawing.Point(12, 584)
        Me.StraightLine1.Name = "StraightLine1"
        Me.StraightLine1.Size = New System.Drawing.Size(1160, 10)
        Me.StraightLine1.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 606)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Route planning:"
        '
        'ButtonSDExportAccounts
        '
        Me.ButtonSDExportAccounts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSDExportAccounts.UseVisualStyleBackColor = True
        Me.ButtonSDExportAccounts.Location = New System.Drawing.Point(110, 601)
        Me.ButtonSDExportAccounts.Name = "ButtonSDExportAccounts"
        Me.ButtonSDExportAccounts.Size = New System.Drawing.Size(115, 23)
        Me.ButtonSDExportAccounts.TabIndex = 24
        Me.ButtonSDExportAccounts.Text = "Export &Accounts..."
        '
        'ButtonSDExportSchedule
        '
        Me.ButtonSDExportSchedule.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSDExportSchedule.UseVisualStyleBackColor = True
        Me.ButtonSDExportSchedule.Location = New System.Drawing.Point(231, 601)
        Me.ButtonSDExportSchedule.Name = "ButtonSDExportSchedule"
        Me.ButtonSDExportSchedule.Size = New System.Drawing.Size(115, 23)
        Me.ButtonSDExportSchedule.TabIndex = 25
        Me.ButtonSDExportSchedule.Text = "Export &Schedule..."
        '
        'ButtonSDImport
        '
        Me.ButtonSDImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSDImport.UseVisualStyleBackColor = True
        Me.ButtonSDImport.Location = New System.Drawing.Point(352, 601)
        Me.ButtonSDImport.Name = "ButtonSDImport"
        Me.ButtonSDImport.Size = New System.Drawing.Size(115, 23)
        Me.ButtonSDImport.TabIndex = 26
        Me.ButtonSDImport.Text = "&Import Schedule..."
        '
        'StraightLine2
        '
        Me.StraightLine2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.StraightLine2.AntiAlias = True
        Me.StraightLine2.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.StraightLine2.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Horizontal
        Me.StraightLine2.Location = New System.Drawing.Point(600, 612)
        Me.StraightLine2.Name = "StraightLine2"
        Me.StraightLine2.Size = New System.Drawing.Size(130, 10)
        Me.StraightLine2.TabIndex = 27
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(745, 606)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 13)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Delete closed calls through"
        '
        'DateDeleteCalls
        '
        Me.DateDeleteCalls.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateDeleteCalls.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateDeleteCalls.Location = New System.Drawing.Point(890, 602)
        Me.DateDeleteCalls.Name = "DateDeleteCalls"
        Me.DateDeleteCalls.Size = New System.Drawing.Size(100, 20)
        Me.DateDeleteCalls.TabIndex = 29
        '
        'ButtonDeleteCalls
        '
        Me.ButtonDeleteCalls.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDeleteCalls.UseVisualStyleBackColor = True
        Me.ButtonDeleteCalls.Location = New System.Drawing.Point(997, 601)
        Me.ButtonDeleteCalls.Name = "ButtonDeleteCalls"
        Me.ButtonDeleteCalls.Size = New System.Drawing.Size(100, 23)
        Me.ButtonDeleteCalls.TabIndex = 30
        Me.ButtonDeleteCalls.Text = "&Delete Calls"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "Schedule files (*.csv)|*.csv|All files (*.*)|*.*"
        '
        'Data
        '
        Me.Data.DataSetName = "data"
        Me.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Fuel_callsTableAdapter
        '
        Me.Fuel_callsTableAdapter.ClearBeforeFill = True
        '
        'Account_detailTableAdapter
        '
        Me.Account_detailTableAdapter.ClearBeforeFill = True
        '
        'FuelDispatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 636)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboFilter)
        Me.Controls.Add(Me.ComboCreated)
        Me.Controls.Add(Me.TextTotalCalls)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ButtonFilter)
        Me.Controls.Add(Me.ButtonClearFilter)
        Me.Controls.Add(Me.ButtonFilterGroup)
        Me.Controls.Add(Me.ButtonHide)
        Me.Controls.Add(Me.ButtonRefresh)
        Me.Controls.Add(Me.ButtonAddLPCall)
        Me.Controls.Add(Me.ButtonEditLPCall)
        Me.Controls.Add(Me.ButtonBatch)
        Me.Controls.Add(Me.ButtonSequenceCalls)
        Me.Controls.Add(Me.ButtonLPPrint)
        Me.Controls.Add(Me.ButtonPrintSummary)
        Me.Controls.Add(Me.ButtonMapping)
        Me.Controls.Add(Me.ButtonSynch)
        Me.Controls.Add(Me.ButtonSDExportAccounts)
        Me.Controls.Add(Me.ButtonSDExportSchedule)
        Me.Controls.Add(Me.ButtonSDImport)
        Me.Controls.Add(Me.ButtonSaveNucommChanges)
        Me.Controls.Add(Me.ButtonDeleteCalls)
        Me.Controls.Add(Me.DateDeleteCalls)
        Me.Controls.Add(Me.StraightLine1)
        Me.Controls.Add(Me.StraightLine2)
        Me.MinimumSize = New System.Drawing.Size(900, 400)
        Me.Name = "FuelDispatch"
        Me.Text = "Fuel Dispatch"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSourceLP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridLPCalls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Context.ResumeLayout(False)
        Me.ContextMapping.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
