<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Manure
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
        Me.DataGridManure = New System.Windows.Forms.DataGridView()
        Me.md_year = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.md_manure = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.md_rate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.md_N = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.md_P = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.md_K = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Data = New BelmeNia.data()
        Me.Manure_detailBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Manure_detailTableAdapter = New BelmeNia.dataTableAdapters.manure_detailTableAdapter()
        Me.Manure_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Manure_masterTableAdapter = New BelmeNia.dataTableAdapters.manure_masterTableAdapter()
        CType(Me.DataGridManure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Manure_detailBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Manure_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'DataGridManure
        '
        Me.DataGridManure.AllowUserToAddRows = False
        Me.DataGridManure.AutoGenerateColumns = False
        Me.DataGridManure.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridManure.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.md_year, Me.md_manure, Me.md_rate, Me.md_N, Me.md_P, Me.md_K})
        Me.DataGridManure.DataSource = Me.Manure_detailBindingSource
        Me.DataGridManure.Location = New System.Drawing.Point(12, 32)
        Me.DataGridManure.Name = "DataGridManure"
        Me.DataGridManure.Size = New System.Drawing.Size(476, 200)
        Me.DataGridManure.TabIndex = 1
        '
        'md_year
        '
        Me.md_year.DataPropertyName = "md_year"
        Me.md_year.HeaderText = "Year"
        Me.md_year.Width = 50
        Me.md_year.Name = "md_year"
        '
        'md_manure
        '
        Me.md_manure.DataPropertyName = "md_manure"
        Me.md_manure.DataSource = Me.Manure_masterBindingSource
        Me.md_manure.DisplayMember = "mm_manure"
        Me.md_manure.HeaderText = "Manure"
        Me.md_manure.ValueMember = "mm_manure"
        Me.md_manure.Width = 100
        Me.md_manure.Name = "md_manure"
        '
        'md_rate
        '
        Me.md_rate.DataPropertyName = "md_rate"
        Me.md_rate.HeaderText = "Tons / Acre"
        Me.md_rate.Width = 70
        Me.md_rate.Name = "md_rate"
        '
        'md_N
        '
        Me.md_N.DataPropertyName = "md_N"
        Me.md_N.HeaderText = "N / LB"
        Me.md_N.Width = 60
        Me.md_N.Name = "md_N"
        '
        'md_P
        '
        Me.md_P.DataPropertyName = "md_P"
        Me.md_P.HeaderText = "P / LB"
        Me.md_P.Width = 60
        Me.md_P.Name = "md_P"
        '
        'md_K
        '
        Me.md_K.DataPropertyName = "md_K"
        Me.md_K.HeaderText = "K / LB"
        Me.md_K.Width = 60
        Me.md_K.Name = "md_K"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 243)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(468, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "N, P and K are pounds of nutrient in a pound of manure: 10 LBS a ton is 0.005."
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(12, 264)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAdd.TabIndex = 5
        Me.ButtonAdd.Text = "&Add"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(93, 264)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDelete.TabIndex = 6
        Me.ButtonDelete.Text = "&Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(326, 264)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 3
        Me.ButtonSave.Text = "&Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(407, 264)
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
        'Manure_detailBindingSource
        '
        Me.Manure_detailBindingSource.DataMember = "manure_detail"
        Me.Manure_detailBindingSource.DataSource = Me.Data
        '
        'Manure_detailTableAdapter
        '
        Me.Manure_detailTableAdapter.ClearBeforeFill = True
        '
        'Manure_masterBindingSource
        '
        Me.Manure_masterBindingSource.DataMember = "manure_master"
        Me.Manure_masterBindingSource.DataSource = Me.Data
        '
        'Manure_masterTableAdapter
        '
        Me.Manure_masterTableAdapter.ClearBeforeFill = True
        '
        'Manure
        '
        Me.AcceptButton = Me.ButtonSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(500, 299)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridManure)
        Me.Controls.Add(Me.LabelField)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Manure"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Manure Applied"
        CType(Me.Manure_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Manure_detailBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridManure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelField As System.Windows.Forms.Label
    Friend WithEvents DataGridManure As System.Windows.Forms.DataGridView
    Friend WithEvents md_year As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents md_manure As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents md_rate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents md_N As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents md_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents md_K As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents Data As BelmeNia.data
    Friend WithEvents Manure_detailBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Manure_detailTableAdapter As BelmeNia.dataTableAdapters.manure_detailTableAdapter
    Friend WithEvents Manure_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Manure_masterTableAdapter As BelmeNia.dataTableAdapters.manure_masterTableAdapter
End Class
