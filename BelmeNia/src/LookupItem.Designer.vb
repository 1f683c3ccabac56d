<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LookupItem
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
        Me.GroupItems = New System.Windows.Forms.GroupBox()
        Me.DataGridItems = New System.Windows.Forms.DataGridView()
        Me.im_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.im_desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.im_dept = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.im_packsize = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Item_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.data = New BelmeNia.data()
        Me.TextFilter = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonSelect = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Item_masterTableAdapter = New BelmeNia.dataTableAdapters.item_masterTableAdapter()
        Me.GroupItems.SuspendLayout()
        CType(Me.DataGridItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Item_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupItems
        '
        Me.GroupItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupItems.Controls.Add(Me.DataGridItems)
        Me.GroupItems.Controls.Add(Me.TextFilter)
        Me.GroupItems.Controls.Add(Me.Label1)
        Me.GroupItems.Location = New System.Drawing.Point(12, 12)
        Me.GroupItems.Name = "GroupItems"
        Me.GroupItems.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupItems.Size = New System.Drawing.Size(608, 393)
        Me.GroupItems.TabIndex = 0
        Me.GroupItems.TabStop = False
        Me.GroupItems.Text = "Item List"
        '
        'DataGridItems
        '
        Me.DataGridItems.AllowUserToAddRows = False
        Me.DataGridItems.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridItems.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridItems.AutoGenerateColumns = False
        Me.DataGridItems.ColumnHeadersHeight = 21
        Me.DataGridItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.im_item, Me.im_desc, Me.im_dept, Me.im_packsize})
        Me.DataGridItems.DataSource = Me.Item_masterBindingSource
        Me.DataGridItems.Location = New System.Drawing.Point(11, 50)
        Me.DataGridItems.MultiSelect = False
        Me.DataGridItems.Name = "DataGridItems"
        Me.DataGridItems.ReadOnly = True
        Me.DataGridItems.RowHeadersVisible = False
        Me.DataGridItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridItems.Size = New System.Drawing.Size(586, 333)
        Me.DataGridItems.TabIndex = 2
        '
        'im_item
        '
        Me.im_item.DataPropertyName = "im_item"
        Me.im_item.HeaderText = "Item"
        Me.im_item.Name = "im_item"
        Me.im_item.ReadOnly = True
        Me.im_item.Width = 80
        '
        'im_desc
        '
        Me.im_desc.DataPropertyName = "im_desc"
        Me.im_desc.HeaderText = "Description"
        Me.im_desc.Name = "im_desc"
        Me.im_desc.ReadOnly = True
        Me.im_desc.Width = 240
        '
        'im_dept
        '
        Me.im_dept.DataPropertyName = "im_dept"
        Me.im_dept.HeaderText = "Dept"
        Me.im_dept.Name = "im_dept"
        Me.im_dept.ReadOnly = True
        Me.im_dept.Width = 60
        '
        'im_packsize
        '
        Me.im_packsize.DataPropertyName = "im_packsize"
        Me.im_packsize.HeaderText = "Pack Size"
        Me.im_packsize.Name = "im_packsize"
        Me.im_packsize.ReadOnly = True
        Me.im_packsize.Width = 80
        '
        'Item_masterBindingSource
        '
        Me.Item_masterBindingSource.DataMember = "item_master"
        Me.Item_masterBindingSource.DataSource = Me.data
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
        Me.Label1.Text = "Item or Description:"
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
        'Item_masterTableAdapter
        '
        Me.Item_masterTableAdapter.ClearBeforeFill = True
        '
        'LookupItem
        '
        Me.AcceptButton = Me.ButtonSelect
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSelect)
        Me.Controls.Add(Me.GroupItems)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LookupItem"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lookup Item"
        Me.GroupItems.ResumeLayout(False)
        Me.GroupItems.PerformLayout()
        CType(Me.DataGridItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Item_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupItems As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridItems As System.Windows.Forms.DataGridView
    Friend WithEvents im_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents im_desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents im_dept As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents im_packsize As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Item_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents data As BelmeNia.data
    Friend WithEvents TextFilter As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonSelect As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents Item_masterTableAdapter As BelmeNia.dataTableAdapters.item_masterTableAdapter
End Class
