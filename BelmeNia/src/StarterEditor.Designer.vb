<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StarterEditor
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
        Me.LabelField = New System.Windows.Forms.Label()
        Me.DataGridStarters = New System.Windows.Forms.DataGridView()
        Me.sm_item = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.sm_N = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sm_P = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sm_K = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Data = New BelmeNia.data()
        Me.Starter_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Starter_masterTableAdapter = New BelmeNia.dataTableAdapters.starter_masterTableAdapter()
        Me.Item_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Item_masterTableAdapter = New BelmeNia.dataTableAdapters.item_masterTableAdapter()
        CType(Me.DataGridStarters, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Starter_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Item_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelField
        '
        Me.LabelField.AutoSize = True
        Me.LabelField.Location = New System.Drawing.Point(12, 12)
        Me.LabelField.Name = "LabelField"
        Me.LabelField.Size = New System.Drawing.Size(0, 13)
        Me.LabelField.TabIndex = 0
        Me.LabelField.Text = "Starter fertilizers and their analysis (percent)."
        '
        'DataGridStarters
        '
        Me.DataGridStarters.AllowUserToAddRows = False
        Me.DataGridStarters.AutoGenerateColumns = False
        Me.DataGridStarters.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridStarters.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sm_item, Me.sm_N, Me.sm_P, Me.sm_K})
        Me.DataGridStarters.DataSource = Me.Starter_masterBindingSource
        Me.DataGridStarters.Location = New System.Drawing.Point(12, 32)
        Me.DataGridStarters.Name = "DataGridStarters"
        Me.DataGridStarters.Size = New System.Drawing.Size(436, 200)
        Me.DataGridStarters.TabIndex = 1
        '
        'sm_item
        '
        Me.sm_item.DataPropertyName = "sm_item"
        Me.sm_item.DataSource = Me.Item_masterBindingSource
        Me.sm_item.DisplayMember = "im_item"
        Me.sm_item.HeaderText = "Item"
        Me.sm_item.ValueMember = "im_item"
        Me.sm_item.Width = 120
        Me.sm_item.Name = "sm_item"
        '
        'sm_N
        '
        Me.sm_N.DataPropertyName = "sm_N"
        Me.sm_N.HeaderText = "N %"
        Me.sm_N.Width = 55
        Me.sm_N.Name = "sm_N"
        '
        'sm_P
        '
        Me.sm_P.DataPropertyName = "sm_P"
        Me.sm_P.HeaderText = "P %"
        Me.sm_P.Width = 55
        Me.sm_P.Name = "sm_P"
        '
        'sm_K
        '
        Me.sm_K.DataPropertyName = "sm_K"
        Me.sm_K.HeaderText = "K %"
        Me.sm_K.Width = 55
        Me.sm_K.Name = "sm_K"
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(12, 238)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAdd.TabIndex = 5
        Me.ButtonAdd.Text = "&Add"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(93, 238)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDelete.TabIndex = 6
        Me.ButtonDelete.Text = "&Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(286, 238)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 3
        Me.ButtonSave.Text = "&Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(367, 238)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'Data
        '
        Me.Data.DataSetName = "data"
        Me.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Starter_masterBindingSource
        '
        Me.Starter_masterBindingSource.DataMember = "starter_master"
        Me.Starter_masterBindingSource.DataSource = Me.Data
        '
        'Starter_masterTableAdapter
        '
        Me.Starter_masterTableAdapter.ClearBeforeFill = True
        '
        'Item_masterBindingSource
        '
        Me.Item_masterBindingSource.DataMember = "item_master"
        Me.Item_masterBindingSource.DataSource = Me.Data
        '
        'Item_masterTableAdapter
        '
        Me.Item_masterTableAdapter.ClearBeforeFill = True
        '
        'StarterEditor
        '
        Me.AcceptButton = Me.ButtonSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(460, 273)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.DataGridStarters)
        Me.Controls.Add(Me.LabelField)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StarterEditor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Starters"
        CType(Me.Item_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Starter_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridStarters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelField As System.Windows.Forms.Label
    Friend WithEvents DataGridStarters As System.Windows.Forms.DataGridView
    Friend WithEvents sm_item As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents sm_N As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sm_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sm_K As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents Data As BelmeNia.data
    Friend WithEvents Starter_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Starter_masterTableAdapter As BelmeNia.dataTableAdapters.starter_masterTableAdapter
    Friend WithEvents Item_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Item_masterTableAdapter As BelmeNia.dataTableAdapters.item_masterTableAdapter
End Class
