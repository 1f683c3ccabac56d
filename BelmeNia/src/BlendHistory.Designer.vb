<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BlendHistory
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBlends = New System.Windows.Forms.GroupBox()
        Me.DataGridBlends = New System.Windows.Forms.DataGridView()
        Me.ButtonSelect = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.bm_bid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bm_orderdate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bm_formula = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bm_farm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bm_field = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bm_acres = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bm_qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bm_comments = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.blend_master = New BelmeNia.data.blend_masterDataTable()
        Me.Blend_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Blend_masterTableAdapter = New BelmeNia.dataTableAdapters.blend_masterTableAdapter()
        Me.GroupBlends.SuspendLayout()
        CType(Me.DataGridBlends, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.blend_master, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Blend_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBlends
        '
        Me.GroupBlends.Controls.Add(Me.DataGridBlends)
        Me.GroupBlends.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBlends.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBlends.Location = New System.Drawing.Point(12, 12)
        Me.GroupBlends.Name = "GroupBlends"
        Me.GroupBlends.Size = New System.Drawing.Size(608, 393)
        Me.GroupBlends.TabIndex = 0
        Me.GroupBlends.Text = "Blends"
        Me.GroupBlends.TabStop = False
        '
        'DataGridBlends
        '
        Me.DataGridBlends.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridBlends.AllowUserToAddRows = False
        Me.DataGridBlends.AllowUserToDeleteRows = False
        Me.DataGridBlends.AutoGenerateColumns = False
        Me.DataGridBlends.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBlends.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.bm_bid, Me.bm_orderdate, Me.bm_formula, Me.bm_farm, Me.bm_field, Me.bm_acres, Me.bm_qty, Me.bm_comments})
        Me.DataGridBlends.DataSource = Me.Blend_masterBindingSource
        Me.DataGridBlends.ReadOnly = True
        Me.DataGridBlends.RowHeadersVisible = False
        Me.DataGridBlends.MultiSelect = False
        Me.DataGridBlends.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridBlends.Location = New System.Drawing.Point(11, 24)
        Me.DataGridBlends.Name = "DataGridBlends"
        Me.DataGridBlends.Size = New System.Drawing.Size(586, 359)
        Me.DataGridBlends.TabIndex = 0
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
        'bm_bid
        '
        Me.bm_bid.DataPropertyName = "bm_bid"
        Me.bm_bid.HeaderText = "Blend #"
        Me.bm_bid.Name = "bm_bid"
        Me.bm_bid.ReadOnly = True
        Me.bm_bid.Width = 60
        '
        'bm_orderdate
        '
        DataGridViewCellStyle1.Format = "d"
        Me.bm_orderdate.DataPropertyName = "bm_orderdate"
        Me.bm_orderdate.DefaultCellStyle = DataGridViewCellStyle1
        Me.bm_orderdate.HeaderText = "Date"
        Me.bm_orderdate.Name = "bm_orderdate"
        Me.bm_orderdate.ReadOnly = True
        Me.bm_orderdate.Width = 70
        '
        'bm_formula
        '
        Me.bm_formula.DataPropertyName = "bm_formula"
        Me.bm_formula.HeaderText = "Formula"
        Me.bm_formula.Name = "bm_formula"
        Me.bm_formula.ReadOnly = True
        Me.bm_formula.Width = 50
        '
        'bm_farm
        '
        Me.bm_farm.DataPropertyName = "bm_farm"
        Me.bm_farm.HeaderText = "Farm"
        Me.bm_farm.Name = "bm_farm"
        Me.bm_farm.ReadOnly = True
        Me.bm_farm.Width = 55
        '
        'bm_field
        '
        Me.bm_field.DataPropertyName = "bm_field"
        Me.bm_field.HeaderText = "Field"
        Me.bm_field.Name = "bm_field"
        Me.bm_field.ReadOnly = True
        Me.bm_field.Width = 55
        '
        'bm_acres
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N2"
        Me.bm_acres.DataPropertyName = "bm_acres"
        Me.bm_acres.DefaultCellStyle = DataGridViewCellStyle2
        Me.bm_acres.HeaderText = "Acres"
        Me.bm_acres.Name = "bm_acres"
        Me.bm_acres.ReadOnly = True
        Me.bm_acres.Width = 55
        '
        'bm_qty
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        Me.bm_qty.DataPropertyName = "bm_qty"
        Me.bm_qty.DefaultCellStyle = DataGridViewCellStyle3
        Me.bm_qty.HeaderText = "LBS"
        Me.bm_qty.Name = "bm_qty"
        Me.bm_qty.ReadOnly = True
        Me.bm_qty.Width = 70
        '
        'bm_comments
        '
        Me.bm_comments.DataPropertyName = "bm_comments"
        Me.bm_comments.HeaderText = "Comments"
        Me.bm_comments.Name = "bm_comments"
        Me.bm_comments.ReadOnly = True
        Me.bm_comments.Width = 150
        '
        'blend_master
        '
        Me.blend_master.TableName = "blend_master"
        '
        'Blend_masterBindingSource
        '
        Me.Blend_masterBindingSource.DataSource = Me.blend_master
        '
        'Blend_masterTableAdapter
        '
        Me.Blend_masterTableAdapter.ClearBeforeFill = True
        '
        'BlendHistory
        '
        Me.AcceptButton = Me.ButtonSelect
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSelect)
        Me.Controls.Add(Me.GroupBlends)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "BlendHistory"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Blend History"
        Me.GroupBlends.ResumeLayout(False)
        Me.GroupBlends.PerformLayout()
        CType(Me.blend_master, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Blend_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridBlends, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBlends As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridBlends As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonSelect As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents bm_bid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bm_orderdate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bm_formula As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bm_farm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bm_field As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bm_acres As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bm_qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bm_comments As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents blend_master As BelmeNia.data.blend_masterDataTable
    Friend WithEvents Blend_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Blend_masterTableAdapter As BelmeNia.dataTableAdapters.blend_masterTableAdapter
End Class

