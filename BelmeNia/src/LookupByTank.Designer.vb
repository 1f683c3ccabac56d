<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LookupByTank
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
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.GroupItems = New System.Windows.Forms.GroupBox()
        Me.DataGridTanks = New System.Windows.Forms.DataGridView()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BilltoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DelivtoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TankdescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AddressDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Address2DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tankserial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataSet = New System.Data.DataSet()
        Me.Tanks = New System.Data.DataTable()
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
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.TextFilter = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupItems.SuspendLayout()
        CType(Me.DataGridTanks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tanks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.Location = New System.Drawing.Point(545, 411)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 5
        Me.ButtonClose.Text = "&Select"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'GroupItems
        '
        Me.GroupItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupItems.Controls.Add(Me.DataGridTanks)
        Me.GroupItems.Controls.Add(Me.ButtonSearch)
        Me.GroupItems.Controls.Add(Me.TextFilter)
        Me.GroupItems.Controls.Add(Me.Label1)
        Me.GroupItems.Location = New System.Drawing.Point(12, 12)
        Me.GroupItems.Name = "GroupItems"
        Me.GroupItems.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupItems.Size = New System.Drawing.Size(608, 393)
        Me.GroupItems.TabIndex = 4
        Me.GroupItems.TabStop = False
        Me.GroupItems.Text = "Customer List"
        '
        'DataGridTanks
        '
        Me.DataGridTanks.AllowUserToAddRows = False
        Me.DataGridTanks.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTanks.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridTanks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridTanks.AutoGenerateColumns = False
        Me.DataGridTanks.ColumnHeadersHeight = 21
        Me.DataGridTanks.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameDataGridViewTextBoxColumn, Me.AccountDataGridViewTextBoxColumn, Me.BilltoDataGridViewTextBoxColumn, Me.DelivtoDataGridViewTextBoxColumn, Me.TankdescDataGridViewTextBoxColumn, Me.AddressDataGridViewTextBoxColumn, Me.Address2DataGridViewTextBoxColumn, Me.CityDataGridViewTextBoxColumn, Me.StateDataGridViewTextBoxColumn, Me.tankserial})
        Me.DataGridTanks.DataMember = "Tanks"
        Me.DataGridTanks.DataSource = Me.DataSet
        Me.DataGridTanks.Location = New System.Drawing.Point(11, 50)
        Me.DataGridTanks.MultiSelect = False
        Me.DataGridTanks.Name = "DataGridTanks"
        Me.DataGridTanks.ReadOnly = True
        Me.DataGridTanks.RowHeadersVisible = False
        Me.DataGridTanks.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridTanks.Size = New System.Drawing.Size(586, 333)
        Me.DataGridTanks.TabIndex = 13
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "name"
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'AccountDataGridViewTextBoxColumn
        '
        Me.AccountDataGridViewTextBoxColumn.DataPropertyName = "account"
        Me.AccountDataGridViewTextBoxColumn.HeaderText = "Account"
        Me.AccountDataGridViewTextBoxColumn.Name = "AccountDataGridViewTextBoxColumn"
        Me.AccountDataGridViewTextBoxColumn.ReadOnly = True
        '
        'BilltoDataGridViewTextBoxColumn
        '
        Me.BilltoDataGridViewTextBoxColumn.DataPropertyName = "billto"
        Me.BilltoDataGridViewTextBoxColumn.HeaderText = "Bill To"
        Me.BilltoDataGridViewTextBoxColumn.Name = "BilltoDataGridViewTextBoxColumn"
        Me.BilltoDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DelivtoDataGridViewTextBoxColumn
        '
        Me.DelivtoDataGridViewTextBoxColumn.DataPropertyName = "delivto"
        Me.DelivtoDataGridViewTextBoxColumn.HeaderText = "Deliver To"
        Me.DelivtoDataGridViewTextBoxColumn.Name = "DelivtoDataGridViewTextBoxColumn"
        Me.DelivtoDataGridViewTextBoxColumn.ReadOnly = True
        '
        'TankdescDataGridViewTextBoxColumn
        '
        Me.TankdescDataGridViewTextBoxColumn.DataPropertyName = "tankdesc"
        Me.TankdescDataGridViewTextBoxColumn.HeaderText = "Tank Description"
        Me.TankdescDataGridViewTextBoxColumn.Name = "TankdescDataGridViewTextBoxColumn"
        Me.TankdescDataGridViewTextBoxColumn.ReadOnly = True
        '
        'AddressDataGridViewTextBoxColumn
        '
        Me.AddressDataGridViewTextBoxColumn.DataPropertyName = "address"
        Me.AddressDataGridViewTextBoxColumn.HeaderText = "Address"
        Me.AddressDataGridViewTextBoxColumn.Name = "AddressDataGridViewTextBoxColumn"
        Me.AddressDataGridViewTextBoxColumn.ReadOnly = True
        '
        'Address2DataGridViewTextBoxColumn
        '
        Me.Address2DataGridViewTextBoxColumn.DataPropertyName = "address2"
        Me.Address2DataGridViewTextBoxColumn.HeaderText = "Address2"
        Me.Address2DataGridViewTextBoxColumn.Name = "Address2DataGridViewTextBoxColumn"
        Me.Address2DataGridViewTextBoxColumn.ReadOnly = True
        Me.Address2DataGridViewTextBoxColumn.Visible = False
        '
        'CityDataGridViewTextBoxColumn
        '
        Me.CityDataGridViewTextBoxColumn.DataPropertyName = "city"
        Me.CityDataGridViewTextBoxColumn.HeaderText = "City"
        Me.CityDataGridViewTextBoxColumn.Name = "CityDataGridViewTextBoxColumn"
        Me.CityDataGridViewTextBoxColumn.ReadOnly = True
        '
        'StateDataGridViewTextBoxColumn
        '
        Me.StateDataGridViewTextBoxColumn.DataPropertyName = "state"
        Me.StateDataGridViewTextBoxColumn.HeaderText = "State"
        Me.StateDataGridViewTextBoxColumn.Name = "StateDataGridViewTextBoxColumn"
        Me.StateDataGridViewTextBoxColumn.ReadOnly = True
        '
        'tankserial
        '
        Me.tankserial.DataPropertyName = "tankserial"
        Me.tankserial.HeaderText = "tankserial"
        Me.tankserial.Name = "tankserial"
        Me.tankserial.ReadOnly = True
        Me.tankserial.Visible = False
        '
        'DataSet
        '
        Me.DataSet.DataSetName = "dataset"
        Me.DataSet.Tables.AddRange(New System.Data.DataTable() {Me.Tanks})
        '
        'Tanks
        '
        Me.Tanks.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9, Me.DataColumn10})
        Me.Tanks.TableName = "Tanks"
        '
        'DataColumn1
        '
        Me.DataColumn1.Caption = "Account"
        Me.DataColumn1.ColumnName = "account"
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "Bill To"
        Me.DataColumn2.ColumnName = "billto"
        '
        'DataColumn3
        '
        Me.DataColumn3.Caption = "tank serial"
        Me.DataColumn3.ColumnName = "tankserial"
        '
        'DataColumn4
        '
        Me.DataColumn4.Caption = "deliver to"
        Me.DataColumn4.ColumnName = "delivto"
        '
        'DataColumn5
        '
        Me.DataColumn5.Caption = "tank desc"
        Me.DataColumn5.ColumnName = "tankdesc"
        '
        'DataColumn6
        '
        Me.DataColumn6.Caption = "address"
        Me.DataColumn6.ColumnName = "address"
        '
        'DataColumn7
        '
        Me.DataColumn7.Caption = "address2"
        Me.DataColumn7.ColumnName = "address2"
        '
        'DataColumn8
        '
        Me.DataColumn8.Caption = "city"
        Me.DataColumn8.ColumnName = "city"
        '
        'DataColumn9
        '
        Me.DataColumn9.Caption = "state"
        Me.DataColumn9.ColumnName = "state"
        '
        'DataColumn10
        '
        Me.DataColumn10.Caption = "name"
        Me.DataColumn10.ColumnName = "name"
        '
        'ButtonSearch
        '
        Me.ButtonSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSearch.Location = New System.Drawing.Point(511, 17)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSearch.TabIndex = 12
        Me.ButtonSearch.Text = "&Search"
        Me.ButtonSearch.UseVisualStyleBackColor = True
        '
        'TextFilter
        '
        Me.TextFilter.Location = New System.Drawing.Point(111, 24)
        Me.TextFilter.Name = "TextFilter"
        Me.TextFilter.Size = New System.Drawing.Size(160, 20)
        Me.TextFilter.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Customer Number:"
        '
        'LookupByTank
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.GroupItems)
        Me.Name = "LookupByTank"
        Me.Text = "LookupByTank"
        Me.GroupItems.ResumeLayout(False)
        Me.GroupItems.PerformLayout()
        CType(Me.DataGridTanks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tanks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents GroupItems As System.Windows.Forms.GroupBox
    Friend WithEvents TextFilter As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonSearch As System.Windows.Forms.Button
    Friend WithEvents DataSet As System.Data.DataSet
    Friend WithEvents Tanks As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents DataColumn6 As System.Data.DataColumn
    Friend WithEvents DataColumn7 As System.Data.DataColumn
    Friend WithEvents DataColumn8 As System.Data.DataColumn
    Friend WithEvents DataColumn9 As System.Data.DataColumn
    Friend WithEvents DataColumn10 As System.Data.DataColumn
    Friend WithEvents DataGridTanks As System.Windows.Forms.DataGridView
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BilltoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DelivtoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TankdescDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AddressDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Address2DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tankserial As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
