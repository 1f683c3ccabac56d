<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Recommendations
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
        Me.GroupPlans = New System.Windows.Forms.GroupBox()
        Me.DataGridPlans = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboStage = New System.Windows.Forms.ComboBox()
        Me.ButtonSelect = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.pm_pid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pm_year = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pm_desc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pm_crop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pm_farm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pm_field = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pm_acres = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Plan_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.data = New BelmeNia.data()
        Me.Plan_masterTableAdapter = New BelmeNia.dataTableAdapters.plan_masterTableAdapter()
        Me.Plan_detailTableAdapter = New BelmeNia.dataTableAdapters.plan_detailTableAdapter()
        Me.GroupPlans.SuspendLayout()
        CType(Me.DataGridPlans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Plan_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupPlans
        '
        Me.GroupPlans.Controls.Add(Me.DataGridPlans)
        Me.GroupPlans.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupPlans.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupPlans.Location = New System.Drawing.Point(12, 12)
        Me.GroupPlans.Name = "GroupPlans"
        Me.GroupPlans.Size = New System.Drawing.Size(608, 353)
        Me.GroupPlans.TabIndex = 0
        Me.GroupPlans.Text = "Plans"
        Me.GroupPlans.TabStop = False
        '
        'DataGridPlans
        '
        Me.DataGridPlans.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridPlans.AllowUserToAddRows = False
        Me.DataGridPlans.AllowUserToDeleteRows = False
        Me.DataGridPlans.AutoGenerateColumns = False
        Me.DataGridPlans.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridPlans.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.pm_pid, Me.pm_year, Me.pm_desc, Me.pm_crop, Me.pm_farm, Me.pm_field, Me.pm_acres})
        Me.DataGridPlans.DataSource = Me.Plan_masterBindingSource
        Me.DataGridPlans.ReadOnly = True
        Me.DataGridPlans.RowHeadersVisible = False
        Me.DataGridPlans.MultiSelect = False
        Me.DataGridPlans.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridPlans.Location = New System.Drawing.Point(11, 24)
        Me.DataGridPlans.Name = "DataGridPlans"
        Me.DataGridPlans.Size = New System.Drawing.Size(586, 319)
        Me.DataGridPlans.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(12, 376)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Stage"
        '
        'ComboStage
        '
        Me.ComboStage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ComboStage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStage.FormattingEnabled = True
        Me.ComboStage.Location = New System.Drawing.Point(60, 373)
        Me.ComboStage.Name = "ComboStage"
        Me.ComboStage.Size = New System.Drawing.Size(200, 21)
        Me.ComboStage.TabIndex = 2
        '
        'ButtonSelect
        '
        Me.ButtonSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelect.Location = New System.Drawing.Point(464, 411)
        Me.ButtonSelect.Name = "ButtonSelect"
        Me.ButtonSelect.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSelect.TabIndex = 3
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
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'pm_pid
        '
        Me.pm_pid.DataPropertyName = "pm_pid"
        Me.pm_pid.HeaderText = "Plan"
        Me.pm_pid.Name = "pm_pid"
        Me.pm_pid.ReadOnly = True
        Me.pm_pid.Width = 50
        '
        'pm_year
        '
        Me.pm_year.DataPropertyName = "pm_year"
        Me.pm_year.HeaderText = "Year"
        Me.pm_year.Name = "pm_year"
        Me.pm_year.ReadOnly = True
        Me.pm_year.Width = 50
        '
        'pm_desc
        '
        Me.pm_desc.DataPropertyName = "pm_desc"
        Me.pm_desc.HeaderText = "Description"
        Me.pm_desc.Name = "pm_desc"
        Me.pm_desc.ReadOnly = True
        Me.pm_desc.Width = 170
        '
        'pm_crop
        '
        Me.pm_crop.DataPropertyName = "pm_crop"
        Me.pm_crop.HeaderText = "Crop"
        Me.pm_crop.Name = "pm_crop"
        Me.pm_crop.ReadOnly = True
        Me.pm_crop.Width = 60
        '
        'pm_farm
        '
        Me.pm_farm.DataPropertyName = "pm_farm"
        Me.pm_farm.HeaderText = "Farm"
        Me.pm_farm.Name = "pm_farm"
        Me.pm_farm.ReadOnly = True
        Me.pm_farm.Width = 60
        '
        'pm_field
        '
        Me.pm_field.DataPropertyName = "pm_field"
        Me.pm_field.HeaderText = "Field"
        Me.pm_field.Name = "pm_field"
        Me.pm_field.ReadOnly = True
        Me.pm_field.Width = 60
        '
        'pm_acres
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N2"
        Me.pm_acres.DataPropertyName = "pm_acres"
        Me.pm_acres.DefaultCellStyle = DataGridViewCellStyle1
        Me.pm_acres.HeaderText = "Acres"
        Me.pm_acres.Name = "pm_acres"
        Me.pm_acres.ReadOnly = True
        Me.pm_acres.Width = 60
        '
        'Plan_masterBindingSource
        '
        Me.Plan_masterBindingSource.DataMember = "plan_master"
        Me.Plan_masterBindingSource.DataSource = Me.data
        '
        'data
        '
        Me.data.DataSetName = "data"
        Me.data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Plan_masterTableAdapter
        '
        Me.Plan_masterTableAdapter.ClearBeforeFill = True
        '
        'Plan_detailTableAdapter
        '
        Me.Plan_detailTableAdapter.ClearBeforeFill = True
        '
        'Recommendations
        '
        Me.AcceptButton = Me.ButtonSelect
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSelect)
        Me.Controls.Add(Me.ComboStage)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupPlans)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Recommendations"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Recommendations"
        Me.GroupPlans.ResumeLayout(False)
        Me.GroupPlans.PerformLayout()
        CType(Me.data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Plan_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridPlans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupPlans As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridPlans As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboStage As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonSelect As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents pm_pid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pm_year As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pm_desc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pm_crop As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pm_farm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pm_field As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pm_acres As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Plan_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents data As BelmeNia.data
    Friend WithEvents Plan_masterTableAdapter As BelmeNia.dataTableAdapters.plan_masterTableAdapter
    Friend WithEvents Plan_detailTableAdapter As BelmeNia.dataTableAdapters.plan_detailTableAdapter
End Class

