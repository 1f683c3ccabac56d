Partial Class InventoryMaintenance
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Private taIM As New dataTableAdapters.item_masterTableAdapter()

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DateTimeIR = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboTran = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextVendor = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextInvoice = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboItemIR = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextQtyIR1 = New System.Windows.Forms.TextBox()
        Me.TextQtyIR2 = New System.Windows.Forms.TextBox()
        Me.ButtonAddIR = New System.Windows.Forms.Button()
        Me.ButtonUnload = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextRecentIR = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextReceivedIR = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextUnloadedIR = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextDeliveriesIR = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBalanceIR = New System.Windows.Forms.TextBox()
        Me.Inventory_receivedDataGridView = New System.Windows.Forms.DataGridView()
        Me.ButtonDeleteIR = New System.Windows.Forms.Button()
        Me.ButtonSaveIR = New System.Windows.Forms.Button()
        Me.ButtonPrintIR = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DateTimeEOD = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboItemEOD = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextQtyEOD = New System.Windows.Forms.TextBox()
        Me.ButtonAddEOD = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextRecentEOD = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextReceivedEOD = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextUnloadedEOD = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextDeliveriesEOD = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TextBalanceEOD = New System.Windows.Forms.TextBox()
        Me.Inventory_balanceDataGridView = New System.Windows.Forms.DataGridView()
        Me.ButtonDeleteEOD = New System.Windows.Forms.Button()
        Me.ButtonSaveEOD = New System.Windows.Forms.Button()
        Me.ButtonPrintEOD = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextFilter = New System.Windows.Forms.TextBox()
        Me.LinkClearFilter = New System.Windows.Forms.LinkLabel()
        Me.CheckEnergy = New System.Windows.Forms.CheckBox()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Item_masterDataGridView = New System.Windows.Forms.DataGridView()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBOLComment1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBOLComment2 = New System.Windows.Forms.TextBox()
        Me.ButtonSaveComments = New System.Windows.Forms.Button()
        Me.CheckPrintNS = New System.Windows.Forms.CheckBox()
        Me.ButtonLCConnect = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ir_seq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ir_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ir_balance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ie_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ie_previous = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Computed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Actual = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Data = New BelmeNia.data()
        Me.Item_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Inventory_itemBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Inventory_receivedBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Item_balanceBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Inventory_balanceBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Item_masterTableAdapter = New BelmeNia.dataTableAdapters.item_masterTableAdapter()
        Me.Inventory_receivedTableAdapter = New BelmeNia.dataTableAdapters.inventory_receivedTableAdapter()
        Me.Item_balanceTableAdapter = New BelmeNia.dataTableAdapters.item_balanceTableAdapter()
        Me.Invoice_detailTableAdapter = New BelmeNia.dataTableAdapters.invoice_detailTableAdapter()
        Me.Inventory_balanceTableAdapter = New BelmeNia.dataTableAdapters.inventory_balanceTableAdapter()
        Me.ErrPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.SerialPort = New System.IO.Ports.SerialPort(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.Inventory_receivedDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Inventory_balanceDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Item_masterDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Item_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Inventory_itemBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Inventory_receivedBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Item_balanceBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Inventory_balanceBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(736, 500)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(728, 474)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Receive Inventory"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.DateTimeIR)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.ComboTran)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.TextVendor)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.TextInvoice)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.ComboItemIR)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.TextQtyIR1)
        Me.TabPage1.Controls.Add(Me.TextQtyIR2)
        Me.TabPage1.Controls.Add(Me.ButtonAddIR)
        Me.TabPage1.Controls.Add(Me.ButtonUnload)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.TextRecentIR)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.TextReceivedIR)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.TextUnloadedIR)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.TextDeliveriesIR)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.TextBalanceIR)
        Me.TabPage1.Controls.Add(Me.Inventory_receivedDataGridView)
        Me.TabPage1.Controls.Add(Me.ButtonDeleteIR)
        Me.TabPage1.Controls.Add(Me.ButtonSaveIR)
        Me.TabPage1.Controls.Add(Me.ButtonPrintIR)
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(728, 474)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "End of Day"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.DateTimeEOD)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.ComboItemEOD)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.TextQtyEOD)
        Me.TabPage2.Controls.Add(Me.ButtonAddEOD)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.TextRecentEOD)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.TextReceivedEOD)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.TextUnloadedEOD)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.TextDeliveriesEOD)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.TextBalanceEOD)
        Me.TabPage2.Controls.Add(Me.Inventory_balanceDataGridView)
        Me.TabPage2.Controls.Add(Me.ButtonDeleteEOD)
        Me.TabPage2.Controls.Add(Me.ButtonSaveEOD)
        Me.TabPage2.Controls.Add(Me.ButtonPrintEOD)
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(728, 474)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Items"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.TextFilter)
        Me.TabPage3.Controls.Add(Me.LinkClearFilter)
        Me.TabPage3.Controls.Add(Me.CheckEnergy)
        Me.TabPage3.Controls.Add(Me.ButtonCancel)
        Me.TabPage3.Controls.Add(Me.Item_masterDataGridView)
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(728, 474)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Bill of Lading"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabPage4.Controls.Add(Me.Label23)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.TextBOLComment1)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.TextBOLComment2)
        Me.TabPage4.Controls.Add(Me.ButtonSaveComments)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Date:"
        '
        'DateTimeIR
        '
        Me.DateTimeIR.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimeIR.Location = New System.Drawing.Point(90, 10)
        Me.DateTimeIR.Name = "DateTimeIR"
        Me.DateTimeIR.Size = New System.Drawing.Size(100, 20)
        Me.DateTimeIR.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(210, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Transaction:"
        '
        'ComboTran
        '
        Me.ComboTran.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTran.FormattingEnabled = True
        Me.ComboTran.Location = New System.Drawing.Point(290, 10)
        Me.ComboTran.Name = "ComboTran"
        Me.ComboTran.Size = New System.Drawing.Size(60, 21)
        Me.ComboTran.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Vendor:"
        '
        'TextVendor
        '
        Me.TextVendor.Location = New System.Drawing.Point(90, 38)
        Me.TextVendor.MaxLength = 30
        Me.TextVendor.Name = "TextVendor"
        Me.TextVendor.Size = New System.Drawing.Size(160, 20)
        Me.TextVendor.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(270, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Invoice:"
        '
        'TextInvoice
        '
        Me.TextInvoice.Location = New System.Drawing.Point(330, 38)
        Me.TextInvoice.MaxLength = 20
        Me.TextInvoice.Name = "TextInvoice"
        Me.TextInvoice.Size = New System.Drawing.Size(120, 20)
        Me.TextInvoice.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Item:"
        '
        'ComboItemIR
        '
        Me.ComboItemIR.DataSource = Me.Inventory_itemBindingSource
        Me.ComboItemIR.DisplayMember = "im_desc"
        Me.ComboItemIR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboItemIR.FormattingEnabled = True
        Me.ComboItemIR.Location = New System.Drawing.Point(90, 66)
        Me.ComboItemIR.Name = "ComboItemIR"
        Me.ComboItemIR.Size = New System.Drawing.Size(260, 21)
        Me.ComboItemIR.TabIndex = 9
        Me.ComboItemIR.ValueMember = "im_item"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 97)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Quantity Received:"
        '
        'TextQtyIR1
        '
        Me.TextQtyIR1.Location = New System.Drawing.Point(130, 94)
        Me.TextQtyIR1.Name = "TextQtyIR1"
        Me.TextQtyIR1.Size = New System.Drawing.Size(70, 20)
        Me.TextQtyIR1.TabIndex = 11
        '
        'TextQtyIR2
        '
        Me.TextQtyIR2.Location = New System.Drawing.Point(210, 94)
        Me.TextQtyIR2.Name = "TextQtyIR2"
        Me.TextQtyIR2.Size = New System.Drawing.Size(70, 20)
        Me.TextQtyIR2.TabIndex = 12
        '
        'ButtonAddIR
        '
        Me.ButtonAddIR.Location = New System.Drawing.Point(290, 93)
        Me.ButtonAddIR.Name = "ButtonAddIR"
        Me.ButtonAddIR.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAddIR.TabIndex = 13
        Me.ButtonAddIR.Text = "&Add"
        Me.ButtonAddIR.UseVisualStyleBackColor = True
        '
        'ButtonUnload
        '
        Me.ButtonUnload.Location = New System.Drawing.Point(371, 93)
        Me.ButtonUnload.Name = "ButtonUnload"
        Me.ButtonUnload.Size = New System.Drawing.Size(75, 23)
        Me.ButtonUnload.TabIndex = 14
        Me.ButtonUnload.Text = "&Unload"
        Me.ButtonUnload.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(500, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Recent Balance:"
        '
        'TextRecentIR
        '
        Me.TextRecentIR.Location = New System.Drawing.Point(600, 10)
        Me.TextRecentIR.Name = "TextRecentIR"
        Me.TextRecentIR.Size = New System.Drawing.Size(90, 20)
        Me.TextRecentIR.TabIndex = 16
        Me.TextRecentIR.ReadOnly = True
        Me.TextRecentIR.TabStop = False
        Me.TextRecentIR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(500, 39)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 13)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Received:"
        '
        'TextReceivedIR
        '
        Me.TextReceivedIR.Location = New System.Drawing.Point(600, 36)
        Me.TextReceivedIR.Name = "TextReceivedIR"
        Me.TextReceivedIR.Size = New System.Drawing.Size(90, 20)
        Me.TextReceivedIR.TabIndex = 18
        Me.TextReceivedIR.ReadOnly = True
        Me.TextReceivedIR.TabStop = False
        Me.TextReceivedIR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(500, 65)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(58, 13)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Unloaded:"
        '
        'TextUnloadedIR
        '
        Me.TextUnloadedIR.Location = New System.Drawing.Point(600, 62)
        Me.TextUnloadedIR.Name = "TextUnloadedIR"
        Me.TextUnloadedIR.Size = New System.Drawing.Size(90, 20)
        Me.TextUnloadedIR.TabIndex = 20
        Me.TextUnloadedIR.ReadOnly = True
        Me.TextUnloadedIR.TabStop = False
        Me.TextUnloadedIR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(500, 91)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Deliveries:"
        '
        'TextDeliveriesIR
        '
        Me.TextDeliveriesIR.Location = New System.Drawing.Point(600, 88)
        Me.TextDeliveriesIR.Name = "TextDeliveriesIR"
        Me.TextDeliveriesIR.Size = New System.Drawing.Size(90, 20)
        Me.TextDeliveriesIR.TabIndex = 22
        Me.TextDeliveriesIR.ReadOnly = True
        Me.TextDeliveriesIR.TabStop = False
        Me.TextDeliveriesIR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(500, 117)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(52, 13)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "Balance:"
        '
        'TextBalanceIR
        '
        Me.TextBalanceIR.Location = New System.Drawing.Point(600, 114)
        Me.TextBalanceIR.Name = "TextBalanceIR"
        Me.TextBalanceIR.Size = New System.Drawing.Size(90, 20)
        Me.TextBalanceIR.TabIndex = 24
        Me.TextBalanceIR.ReadOnly = True
        Me.TextBalanceIR.TabStop = False
        Me.TextBalanceIR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Inventory_receivedDataGridView
        '
        Me.Inventory_receivedDataGridView.AllowUserToAddRows = False
        Me.Inventory_receivedDataGridView.AllowUserToDeleteRows = False
        Me.Inventory_receivedDataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Inventory_receivedDataGridView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Inventory_receivedDataGridView.AutoGenerateColumns = False
        Me.Inventory_receivedDataGridView.ColumnHeadersHeight = 21
        Me.Inventory_receivedDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ir_seq, Me.ir_item, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.ir_balance, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn12})
        Me.Inventory_receivedDataGridView.DataSource = Me.Inventory_receivedBindingSource
        Me.Inventory_receivedDataGridView.Location = New System.Drawing.Point(10, 140)
        Me.Inventory_receivedDataGridView.MultiSelect = False
        Me.Inventory_receivedDataGridView.Name = "Inventory_receivedDataGridView"
        Me.Inventory_receivedDataGridView.ReadOnly = True
        Me.Inventory_receivedDataGridView.RowHeadersVisible = False
        Me.Inventory_receivedDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Inventory_receivedDataGridView.Size = New System.Drawing.Size(706, 290)
        Me.Inventory_receivedDataGridView.TabIndex = 25
        '
        'ButtonDeleteIR
        '
        Me.ButtonDeleteIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonDeleteIR.Enabled = False
        Me.ButtonDeleteIR.Location = New System.Drawing.Point(10, 440)
        Me.ButtonDeleteIR.Name = "ButtonDeleteIR"
        Me.ButtonDeleteIR.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDeleteIR.TabIndex = 26
        Me.ButtonDeleteIR.Text = "&Delete"
        Me.ButtonDeleteIR.UseVisualStyleBackColor = True
        '
        'ButtonSaveIR
        '
        Me.ButtonSaveIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSaveIR.Enabled = False
        Me.ButtonSaveIR.Location = New System.Drawing.Point(91, 440)
        Me.ButtonSaveIR.Name = "ButtonSaveIR"
        Me.ButtonSaveIR.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSaveIR.TabIndex = 27
        Me.ButtonSaveIR.Text = "&Save"
        Me.ButtonSaveIR.UseVisualStyleBackColor = True
        '
        'ButtonPrintIR
        '
        Me.ButtonPrintIR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrintIR.Enabled = False
        Me.ButtonPrintIR.Location = New System.Drawing.Point(172, 440)
        Me.ButtonPrintIR.Name = "ButtonPrintIR"
        Me.ButtonPrintIR.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrintIR.TabIndex = 28
        Me.ButtonPrintIR.Text = "&Print"
        Me.ButtonPrintIR.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Date:"
        '
        'DateTimeEOD
        '
        Me.DateTimeEOD.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimeEOD.Location = New System.Drawing.Point(130, 10)
        Me.DateTimeEOD.Name = "DateTimeEOD"
        Me.DateTimeEOD.Size = New System.Drawing.Size(100, 20)
        Me.DateTimeEOD.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Item:"
        '
        'ComboItemEOD
        '
        Me.ComboItemEOD.DataSource = Me.Inventory_itemBindingSource
        Me.ComboItemEOD.DisplayMember = "im_desc"
        Me.ComboItemEOD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboItemEOD.FormattingEnabled = True
        Me.ComboItemEOD.Location = New System.Drawing.Point(130, 38)
        Me.ComboItemEOD.Name = "ComboItemEOD"
        Me.ComboItemEOD.Size = New System.Drawing.Size(260, 21)
        Me.ComboItemEOD.TabIndex = 3
        Me.ComboItemEOD.ValueMember = "im_item"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(118, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Quantity Remaining:"
        '
        'TextQtyEOD
        '
        Me.TextQtyEOD.Location = New System.Drawing.Point(130, 66)
        Me.TextQtyEOD.Name = "TextQtyEOD"
        Me.TextQtyEOD.Size = New System.Drawing.Size(70, 20)
        Me.TextQtyEOD.TabIndex = 5
        '
        'ButtonAddEOD
        '
        Me.ButtonAddEOD.Location = New System.Drawing.Point(210, 65)
        Me.ButtonAddEOD.Name = "ButtonAddEOD"
        Me.ButtonAddEOD.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAddEOD.TabIndex = 6
        Me.ButtonAddEOD.Text = "&Add"
        Me.ButtonAddEOD.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(500, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(94, 13)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Recent Balance:"
        '
        'TextRecentEOD
        '
        Me.TextRecentEOD.Location = New System.Drawing.Point(600, 10)
        Me.TextRecentEOD.Name = "TextRecentEOD"
        Me.TextRecentEOD.Size = New System.Drawing.Size(90, 20)
        Me.TextRecentEOD.TabIndex = 8
        Me.TextRecentEOD.ReadOnly = True
        Me.TextRecentEOD.TabStop = False
        Me.TextRecentEOD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(500, 39)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(58, 13)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "Received:"
        '
        'TextReceivedEOD
        '
        Me.TextReceivedEOD.Location = New System.Drawing.Point(600, 36)
        Me.TextReceivedEOD.Name = "TextReceivedEOD"
        Me.TextReceivedEOD.Size = New System.Drawing.Size(90, 20)
        Me.TextReceivedEOD.TabIndex = 10
        Me.TextReceivedEOD.ReadOnly = True
        Me.TextReceivedEOD.TabStop = False
        Me.TextReceivedEOD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(500, 65)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 13)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "Unloaded:"
        '
        'TextUnloadedEOD
        '
        Me.TextUnloadedEOD.Location = New System.Drawing.Point(600, 62)
        Me.TextUnloadedEOD.Name = "TextUnloadedEOD"
        Me.TextUnloadedEOD.Size = New System.Drawing.Size(90, 20)
        Me.TextUnloadedEOD.TabIndex = 12
        Me.TextUnloadedEOD.ReadOnly = True
        Me.TextUnloadedEOD.TabStop = False
        Me.TextUnloadedEOD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(500, 91)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 13)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "Deliveries:"
        '
        'TextDeliveriesEOD
        '
        Me.TextDeliveriesEOD.Location = New System.Drawing.Point(600, 88)
        Me.TextDeliveriesEOD.Name = "TextDeliveriesEOD"
        Me.TextDeliveriesEOD.Size = New System.Drawing.Size(90, 20)
        Me.TextDeliveriesEOD.TabIndex = 14
        Me.TextDeliveriesEOD.ReadOnly = True
        Me.TextDeliveriesEOD.TabStop = False
        Me.TextDeliveriesEOD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(500, 117)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 13)
        Me.Label15.TabIndex = 15
        Me.Label15.Text = "Balance:"
        '
        'TextBalanceEOD
        '
        Me.TextBalanceEOD.Location = New System.Drawing.Point(600, 114)
        Me.TextBalanceEOD.Name = "TextBalanceEOD"
        Me.TextBalanceEOD.Size = New System.Drawing.Size(90, 20)
        Me.TextBalanceEOD.TabIndex = 16
        Me.TextBalanceEOD.ReadOnly = True
        Me.TextBalanceEOD.TabStop = False
        Me.TextBalanceEOD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Inventory_balanceDataGridView
        '
        Me.Inventory_balanceDataGridView.AllowUserToAddRows = False
        Me.Inventory_balanceDataGridView.AllowUserToDeleteRows = False
        Me.Inventory_balanceDataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Inventory_balanceDataGridView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Inventory_balanceDataGridView.AutoGenerateColumns = False
        Me.Inventory_balanceDataGridView.ColumnHeadersHeight = 21
        Me.Inventory_balanceDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ie_item, Me.DataGridViewTextBoxColumn6, Me.ie_previous, Me.DataGridViewTextBoxColumn8, Me.Computed, Me.Actual})
        Me.Inventory_balanceDataGridView.DataSource = Me.Inventory_balanceBindingSource
        Me.Inventory_balanceDataGridView.Location = New System.Drawing.Point(10, 140)
        Me.Inventory_balanceDataGridView.MultiSelect = False
        Me.Inventory_balanceDataGridView.Name = "Inventory_balanceDataGridView"
        Me.Inventory_balanceDataGridView.RowHeadersVisible = False
        Me.Inventory_balanceDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Inventory_balanceDataGridView.Size = New System.Drawing.Size(706, 290)
        Me.Inventory_balanceDataGridView.TabIndex = 17
        '
        'ButtonDeleteEOD
        '
        Me.ButtonDeleteEOD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonDeleteEOD.Enabled = False
        Me.ButtonDeleteEOD.Location = New System.Drawing.Point(10, 440)
        Me.ButtonDeleteEOD.Name = "ButtonDeleteEOD"
        Me.ButtonDeleteEOD.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDeleteEOD.TabIndex = 18
        Me.ButtonDeleteEOD.Text = "&Delete"
        Me.ButtonDeleteEOD.UseVisualStyleBackColor = True
        '
        'ButtonSaveEOD
        '
        Me.ButtonSaveEOD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSaveEOD.Enabled = False
        Me.ButtonSaveEOD.Location = New System.Drawing.Point(91, 440)
        Me.ButtonSaveEOD.Name = "ButtonSaveEOD"
        Me.ButtonSaveEOD.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSaveEOD.TabIndex = 19
        Me.ButtonSaveEOD.Text = "&Save"
        Me.ButtonSaveEOD.UseVisualStyleBackColor = True
        '
        'ButtonPrintEOD
        '
        Me.ButtonPrintEOD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrintEOD.Enabled = False
        Me.ButtonPrintEOD.Location = New System.Drawing.Point(172, 440)
        Me.ButtonPrintEOD.Name = "ButtonPrintEOD"
        Me.ButtonPrintEOD.Size = New System.Drawing.Size(75, 23)
        Me.ButtonPrintEOD.TabIndex = 20
        Me.ButtonPrintEOD.Text = "&Print"
        Me.ButtonPrintEOD.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Filter:"
        '
        'TextFilter
        '
        Me.TextFilter.Location = New System.Drawing.Point(60, 10)
        Me.TextFilter.Name = "TextFilter"
        Me.TextFilter.Size = New System.Drawing.Size(200, 20)
        Me.TextFilter.TabIndex = 1
        '
        'LinkClearFilter
        '
        Me.LinkClearFilter.AutoSize = True
        Me.LinkClearFilter.Location = New System.Drawing.Point(270, 13)
        Me.LinkClearFilter.Name = "LinkClearFilter"
        Me.LinkClearFilter.Size = New System.Drawing.Size(31, 13)
        Me.LinkClearFilter.TabIndex = 2
        Me.LinkClearFilter.TabStop = True
        Me.LinkClearFilter.Text = "Clear"
        '
        'CheckEnergy
        '
        Me.CheckEnergy.AutoSize = True
        Me.CheckEnergy.Location = New System.Drawing.Point(320, 12)
        Me.CheckEnergy.Name = "CheckEnergy"
        Me.CheckEnergy.Size = New System.Drawing.Size(122, 17)
        Me.CheckEnergy.TabIndex = 3
        Me.CheckEnergy.Text = "Energy items only"
        Me.CheckEnergy.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(641, 8)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'Item_masterDataGridView
        '
        Me.Item_masterDataGridView.AllowUserToAddRows = False
        Me.Item_masterDataGridView.AllowUserToDeleteRows = False
        Me.Item_masterDataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Item_masterDataGridView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Item_masterDataGridView.AutoGenerateColumns = False
        Me.Item_masterDataGridView.ColumnHeadersHeight = 21
        Me.Item_masterDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn7})
        Me.Item_masterDataGridView.DataSource = Me.Item_masterBindingSource
        Me.Item_masterDataGridView.Location = New System.Drawing.Point(10, 40)
        Me.Item_masterDataGridView.MultiSelect = False
        Me.Item_masterDataGridView.Name = "Item_masterDataGridView"
        Me.Item_masterDataGridView.RowHeadersVisible = False
        Me.Item_masterDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Item_masterDataGridView.Size = New System.Drawing.Size(706, 424)
        Me.Item_masterDataGridView.TabIndex = 5
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 13)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(352, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "These comments print at the bottom of each bill of lading."
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 44)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Comment 1:"
        '
        'TextBOLComment1
        '
        Me.TextBOLComment1.Location = New System.Drawing.Point(90, 41)
        Me.TextBOLComment1.MaxLength = 250
        Me.TextBOLComment1.Name = "TextBOLComment1"
        Me.TextBOLComment1.Size = New System.Drawing.Size(620, 20)
        Me.TextBOLComment1.TabIndex = 2
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 72)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 13)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "Comment 2:"
        '
        'TextBOLComment2
        '
        Me.TextBOLComment2.Location = New System.Drawing.Point(90, 69)
        Me.TextBOLComment2.MaxLength = 250
        Me.TextBOLComment2.Name = "TextBOLComment2"
        Me.TextBOLComment2.Size = New System.Drawing.Size(620, 20)
        Me.TextBOLComment2.TabIndex = 4
        '
        'ButtonSaveComments
        '
        Me.ButtonSaveComments.Location = New System.Drawing.Point(90, 100)
        Me.ButtonSaveComments.Name = "ButtonSaveComments"
        Me.ButtonSaveComments.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSaveComments.TabIndex = 5
        Me.ButtonSaveComments.Text = "&Save"
        Me.ButtonSaveComments.UseVisualStyleBackColor = True
        '
        'CheckPrintNS
        '
        Me.CheckPrintNS.AutoSize = True
        Me.CheckPrintNS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckPrintNS.Enabled = False
        Me.CheckPrintNS.Location = New System.Drawing.Point(12, 528)
        Me.CheckPrintNS.Name = "CheckPrintNS"
        Me.CheckPrintNS.Size = New System.Drawing.Size(176, 17)
        Me.CheckPrintNS.TabIndex = 1
        Me.CheckPrintNS.Text = "Print report to LC printer"
        Me.CheckPrintNS.UseVisualStyleBackColor = True
        '
        'ButtonLCConnect
        '
        Me.ButtonLCConnect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonLCConnect.Location = New System.Drawing.Point(250, 524)
        Me.ButtonLCConnect.Name = "ButtonLCConnect"
        Me.ButtonLCConnect.Size = New System.Drawing.Size(90, 23)
        Me.ButtonLCConnect.TabIndex = 2
        Me.ButtonLCConnect.Text = "Connect &LC"
        Me.ButtonLCConnect.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.Location = New System.Drawing.Point(673, 524)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 3
        Me.ButtonClose.Text = "&Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ir_seq
        '
        Me.ir_seq.DataPropertyName = "ir_seq"
        Me.ir_seq.HeaderText = "Seq"
        Me.ir_seq.Name = "ir_seq"
        Me.ir_seq.ReadOnly = True
        Me.ir_seq.Visible = False
        Me.ir_seq.Width = 40
        '
        'ir_item
        '
        Me.ir_item.DataPropertyName = "ir_item"
        Me.ir_item.HeaderText = "Item"
        Me.ir_item.Name = "ir_item"
        Me.ir_item.ReadOnly = True
        Me.ir_item.Width = 80
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "ir_desc"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 200
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "ir_qty"
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn11.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 90
        '
        'ir_balance
        '
        Me.ir_balance.DataPropertyName = "ir_balance"
        Me.ir_balance.DefaultCellStyle = DataGridViewCellStyle2
        Me.ir_balance.HeaderText = "Balance"
        Me.ir_balance.Name = "ir_balance"
        Me.ir_balance.ReadOnly = True
        Me.ir_balance.Width = 90
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "ir_vendor"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Vendor"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 120
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "ir_invoice"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Invoice"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 100
        '
        'ie_item
        '
        Me.ie_item.DataPropertyName = "ie_item"
        Me.ie_item.HeaderText = "Item"
        Me.ie_item.Name = "ie_item"
        Me.ie_item.ReadOnly = True
        Me.ie_item.Width = 80
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "ie_desc"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 200
        '
        'ie_previous
        '
        Me.ie_previous.DataPropertyName = "ie_previous"
        Me.ie_previous.DefaultCellStyle = DataGridViewCellStyle2
        Me.ie_previous.HeaderText = "Previous"
        Me.ie_previous.Name = "ie_previous"
        Me.ie_previous.ReadOnly = True
        Me.ie_previous.Width = 90
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "ie_delivered"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn8.HeaderText = "Delivered"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 90
        '
        'Computed
        '
        Me.Computed.DataPropertyName = "ie_computed"
        Me.Computed.DefaultCellStyle = DataGridViewCellStyle2
        Me.Computed.HeaderText = "Computed"
        Me.Computed.Name = "Computed"
        Me.Computed.ReadOnly = True
        Me.Computed.Width = 90
        '
        'Actual
        '
        Me.Actual.DataPropertyName = "ie_actual"
        Me.Actual.DefaultCellStyle = DataGridViewCellStyle2
        Me.Actual.HeaderText = "Actual"
        Me.Actual.Name = "Actual"
        Me.Actual.Width = 90
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "im_item"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Item"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 90
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "im_desc"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Description"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 260
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "im_dept"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Dept"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 60
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "im_energy"
        Me.DataGridViewTextBoxColumn5.FalseValue = 0
        Me.DataGridViewTextBoxColumn5.TrueValue = 1
        Me.DataGridViewTextBoxColumn5.HeaderText = "Energy"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "im_track"
        Me.DataGridViewTextBoxColumn7.FalseValue = 0
        Me.DataGridViewTextBoxColumn7.TrueValue = 1
        Me.DataGridViewTextBoxColumn7.HeaderText = "Track"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 60
        '
        'Data
        '
        Me.Data.DataSetName = "data"
        Me.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Item_masterBindingSource
        '
        Me.Item_masterBindingSource.DataMember = "item_master"
        Me.Item_masterBindingSource.DataSource = Me.Data
        '
        'Inventory_itemBindingSource
        '
        Me.Inventory_itemBindingSource.DataMember = "item_master"
        Me.Inventory_itemBindingSource.DataSource = Me.Data
        '
        'Inventory_receivedBindingSource
        '
        Me.Inventory_receivedBindingSource.DataMember = "inventory_received"
        Me.Inventory_receivedBindingSource.DataSource = Me.Data
        '
        'Item_balanceBindingSource
        '
        Me.Item_balanceBindingSource.DataMember = "item_balance"
        Me.Item_balanceBindingSource.DataSource = Me.Data
        '
        'Inventory_balanceBindingSource
        '
        Me.Inventory_balanceBindingSource.DataMember = "inventory_balance"
        Me.Inventory_balanceBindingSource.DataSource = Me.Data
        '
        'Item_masterTableAdapter
        '
        Me.Item_masterTableAdapter.ClearBeforeFill = True
        '
        'Inventory_receivedTableAdapter
        '
        Me.Inventory_receivedTableAdapter.ClearBeforeFill = True
        '
        'Item_balanceTableAdapter
        '
        Me.Item_balanceTableAdapter.ClearBeforeFill = True
        '
        'Invoice_detailTableAdapter
        '
        Me.Invoice_detailTableAdapter.ClearBeforeFill = True
        '
        'Inventory_balanceTableAdapter
        '
        Me.Inventory_balanceTableAdapter.ClearBeforeFill = True
        '
        'ErrPro
        '
        Me.ErrPro.ContainerControl = Me
        '
        'SerialPort
        '
        '
        'InventoryMaintenance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 559)
        Me.MinimumSize = New System.Drawing.Size(776, 598)
        Me.Name = "InventoryMaintenance"
        Me.Text = "Inventory Maintenance"
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonLCConnect)
        Me.Controls.Add(Me.CheckPrintNS)
        Me.Controls.Add(Me.TabControl1)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.Inventory_receivedDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Inventory_balanceDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Item_masterDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Item_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Inventory_itemBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Inventory_receivedBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Item_balanceBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Inventory_balanceBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
