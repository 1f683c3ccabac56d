<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LookupAccount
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupAccounts = New System.Windows.Forms.GroupBox()
        Me.DataGridAccounts = New System.Windows.Forms.DataGridView()
        Me.am_display = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.am_account = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.am_address1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.am_city = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.am_state = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.am_phone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Account_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.data = New BelmeNia.data()
        Me.TextFilter = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonSelect = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Account_masterTableAdapter = New BelmeNia.dataTableAdapters.account_masterTableAdapter()
        Me.GroupAccounts.SuspendLayout()
        CType(Me.DataGridAccounts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Account_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupAccounts
        '
        Me.GroupAccounts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupAccounts.Controls.Add(Me.DataGridAccounts)
        Me.GroupAccounts.Controls.Add(Me.TextFilter)
        Me.GroupAccounts.Controls.Add(Me.Label1)
        Me.GroupAccounts.Location = New System.Drawing.Point(12, 12)
        Me.GroupAccounts.Name = "GroupAccounts"
        Me.GroupAccounts.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupAccounts.Size = New System.Drawing.Size(608, 393)
        Me.GroupAccounts.TabIndex = 0
        Me.GroupAccounts.TabStop = False
        Me.GroupAccounts.Text = "Account List"
        '
        'DataGridAccounts
        '
        Me.DataGridAccounts.AllowUserToAddRows = False
        Me.DataGridAccounts.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridAccounts.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridAccounts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridAccounts.AutoGenerateColumns = False
        Me.DataGridAccounts.ColumnHeadersHeight = 21
        Me.DataGridAccounts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.am_display, Me.am_account, Me.am_address1, Me.am_city, Me.am_state, Me.am_phone})
        Me.DataGridAccounts.DataSource = Me.Account_masterBindingSource
        Me.DataGridAccounts.Location = New System.Drawing.Point(11, 50)
        Me.DataGridAccounts.MultiSelect = False
        Me.DataGridAccounts.Name = "DataGridAccounts"
        Me.DataGridAccounts.ReadOnly = True
        Me.DataGridAccounts.RowHeadersVisible = False
        Me.DataGridAccounts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridAccounts.Size = New System.Drawing.Size(586, 333)
        Me.DataGridAccounts.TabIndex = 2
        '
        'am_display
        '
        Me.am_display.DataPropertyName = "am_display"
        Me.am_display.HeaderText = "Name"
        Me.am_display.Name = "am_display"
        Me.am_display.ReadOnly = True
        Me.am_display.Width = 160
        '
        'am_account
        '
        Me.am_account.DataPropertyName = "am_account"
        Me.am_account.HeaderText = "Account"
        Me.am_account.Name = "am_account"
        Me.am_account.ReadOnly = True
        Me.am_account.Width = 70
        '
        'am_address1
        '
        Me.am_address1.DataPropertyName = "am_address1"
        Me.am_address1.HeaderText = "Address"
        Me.am_address1.Name = "am_address1"
        Me.am_address1.ReadOnly = True
        Me.am_address1.Width = 130
        '
        'am_city
        '
        Me.am_city.DataPropertyName = "am_city"
        Me.am_city.HeaderText = "City"
        Me.am_city.Name = "am_city"
        Me.am_city.ReadOnly = True
        '
        'am_state
        '
        Me.am_state.DataPropertyName = "am_state"
        Me.am_state.HeaderText = "State"
        Me.am_state.Name = "am_state"
        Me.am_state.ReadOnly = True
        Me.am_state.Width = 40
        '
        'am_phone
        '
        Me.am_phone.DataPropertyName = "am_phone"
        Me.am_phone.HeaderText = "Phone"
        Me.am_phone.Name = "am_phone"
        Me.am_phone.ReadOnly = True
        Me.am_phone.Width = 80
        '
        'Account_masterBindingSource
        '
        Me.Account_masterBindingSource.DataMember = "account_master"
        Me.Account_masterBindingSource.DataSource = Me.data
        '
        'data
        '
        Me.data.DataSetName = "data"
        Me.data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TextFilter
        '
        Me.TextFilter.Location = New System.Drawing.Point(111, 24)
        Me.TextFilter.Name = "TextFilter"
        Me.TextFilter.Size = New System.Drawing.Size(160, 20)
        Me.TextFilter.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name or Number:"
        '
        'ButtonSelect
        '
        Me.ButtonSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelect.Location = New System.Drawing.Point(464, 411)
        Me.ButtonSelect.Name = "ButtonSelect"
        Me.ButtonSelect.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSelect.TabIndex = 1
        Me.ButtonSelect.Text = "&Select"
        Me.ButtonSelect.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(545, 411)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'Account_masterTableAdapter
        '
        Me.Account_masterTableAdapter.ClearBeforeFill = True
        '
        'LookupAccount
        '
        Me.AcceptButton = Me.ButtonSelect
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSelect)
        Me.Controls.Add(Me.GroupAccounts)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LookupAccount"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lookup Account"
        Me.GroupAccounts.ResumeLayout(False)
        Me.GroupAccounts.PerformLayout()
        CType(Me.DataGridAccounts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Account_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupAccounts As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridAccounts As System.Windows.Forms.DataGridView
    Friend WithEvents am_display As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents am_account As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents am_address1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents am_city As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents am_state As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents am_phone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Account_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents data As BelmeNia.data
    Friend WithEvents TextFilter As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonSelect As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents Account_masterTableAdapter As BelmeNia.dataTableAdapters.account_masterTableAdapter
End Class
