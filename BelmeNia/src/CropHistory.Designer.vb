<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CropHistory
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
        Me.DataGridCrops = New System.Windows.Forms.DataGridView()
        Me.fc_year = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fc_crop = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Data = New BelmeNia.data()
        Me.Field_cropsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Field_cropsTableAdapter = New BelmeNia.dataTableAdapters.field_cropsTableAdapter()
        Me.Crop_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Crop_masterTableAdapter = New BelmeNia.dataTableAdapters.crop_masterTableAdapter()
        CType(Me.DataGridCrops, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Field_cropsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Crop_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelField
        '
        Me.LabelField.AutoSize = True
        Me.LabelField.Location = New System.Drawing.Point(12, 12)
        Me.LabelField.Name = "LabelField"
        Me.LabelField.Size = New System.Drawing.Size(0, 13)
        Me.LabelField.TabIndex = 0
        '
        'DataGridCrops
        '
        Me.DataGridCrops.AllowUserToAddRows = False
        Me.DataGridCrops.AutoGenerateColumns = False
        Me.DataGridCrops.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridCrops.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fc_year, Me.fc_crop})
        Me.DataGridCrops.DataSource = Me.Field_cropsBindingSource
        Me.DataGridCrops.Location = New System.Drawing.Point(12, 32)
        Me.DataGridCrops.Name = "DataGridCrops"
        Me.DataGridCrops.Size = New System.Drawing.Size(336, 200)
        Me.DataGridCrops.TabIndex = 1
        '
        'fc_year
        '
        Me.fc_year.DataPropertyName = "fc_year"
        Me.fc_year.HeaderText = "Year"
        Me.fc_year.Width = 60
        Me.fc_year.Name = "fc_year"
        '
        'fc_crop
        '
        Me.fc_crop.DataPropertyName = "fc_crop"
        Me.fc_crop.DataSource = Me.Crop_masterBindingSource
        Me.fc_crop.DisplayMember = "cm_crop"
        Me.fc_crop.HeaderText = "Crop"
        Me.fc_crop.ValueMember = "cm_crop"
        Me.fc_crop.Width = 120
        Me.fc_crop.Name = "fc_crop"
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
        Me.ButtonSave.Location = New System.Drawing.Point(186, 238)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 3
        Me.ButtonSave.Text = "&Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(267, 238)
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
        'Field_cropsBindingSource
        '
        Me.Field_cropsBindingSource.DataMember = "field_crops"
        Me.Field_cropsBindingSource.DataSource = Me.Data
        '
        'Field_cropsTableAdapter
        '
        Me.Field_cropsTableAdapter.ClearBeforeFill = True
        '
        'Crop_masterBindingSource
        '
        Me.Crop_masterBindingSource.DataMember = "crop_master"
        Me.Crop_masterBindingSource.DataSource = Me.Data
        '
        'Crop_masterTableAdapter
        '
        Me.Crop_masterTableAdapter.ClearBeforeFill = True
        '
        'CropHistory
        '
        Me.AcceptButton = Me.ButtonSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(360, 273)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.DataGridCrops)
        Me.Controls.Add(Me.LabelField)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CropHistory"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Crop History"
        CType(Me.Crop_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Field_cropsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridCrops, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelField As System.Windows.Forms.Label
    Friend WithEvents DataGridCrops As System.Windows.Forms.DataGridView
    Friend WithEvents fc_year As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fc_crop As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents Data As BelmeNia.data
    Friend WithEvents Field_cropsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Field_cropsTableAdapter As BelmeNia.dataTableAdapters.field_cropsTableAdapter
    Friend WithEvents Crop_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Crop_masterTableAdapter As BelmeNia.dataTableAdapters.crop_masterTableAdapter
End Class
