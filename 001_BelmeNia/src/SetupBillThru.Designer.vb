<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupBillThru
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DataGridBillThru = New System.Windows.Forms.DataGridView()
        Me.ci_billthru = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ci_company = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ci_address1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ci_address2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ci_city = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ci_state = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ci_zip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ci_phone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Company_infoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Company_infoTableAdapter = New BelmeNia.dataTableAdapters.company_infoTableAdapter()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        CType(Me.DataGridBillThru, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Company_infoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridBillThru
        '
        Me.DataGridBillThru.AutoGenerateColumns = False
        Me.DataGridBillThru.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBillThru.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ci_billthru, Me.ci_company, Me.ci_address1, Me.ci_address2, Me.ci_city, Me.ci_state, Me.ci_zip, Me.ci_phone})
        Me.DataGridBillThru.DataSource = Me.Company_infoBindingSource
        Me.DataGridBillThru.Location = New System.Drawing.Point(12, 12)
        Me.DataGridBillThru.Name = "DataGridBillThru"
        Me.DataGridBillThru.Size = New System.Drawing.Size(776, 267)
        Me.DataGridBillThru.TabIndex = 0
        '
        'ci_billthru
        '
        Me.ci_billthru.DataPropertyName = "ci_billthru"
        Me.ci_billthru.HeaderText = "Bill-Thru"
        Me.ci_billthru.Name = "ci_billthru"
        Me.ci_billthru.Width = 70
        '
        'ci_company
        '
        Me.ci_company.DataPropertyName = "ci_company"
        Me.ci_company.HeaderText = "Company"
        Me.ci_company.Name = "ci_company"
        Me.ci_company.Width = 150
        '
        'ci_address1
        '
        Me.ci_address1.DataPropertyName = "ci_address1"
        Me.ci_address1.HeaderText = "Address 1"
        Me.ci_address1.Name = "ci_address1"
        Me.ci_address1.Width = 120
        '
        'ci_address2
        '
        Me.ci_address2.DataPropertyName = "ci_address2"
        Me.ci_address2.HeaderText = "Address 2"
        Me.ci_address2.Name = "ci_address2"
        Me.ci_address2.Width = 100
        '
        'ci_city
        '
        Me.ci_city.DataPropertyName = "ci_city"
        Me.ci_city.HeaderText = "City"
        Me.ci_city.Name = "ci_city"
        Me.ci_city.Width = 100
        '
        'ci_state
        '
        Me.ci_state.DataPropertyName = "ci_state"
        Me.ci_state.HeaderText = "State"
        Me.ci_state.Name = "ci_state"
        Me.ci_state.Width = 45
        '
        'ci_zip
        '
        Me.ci_zip.DataPropertyName = "ci_zip"
        Me.ci_zip.HeaderText = "Zip"
        Me.ci_zip.Name = "ci_zip"
        Me.ci_zip.Width = 60
        '
        'ci_phone
        '
        Me.ci_phone.DataPropertyName = "ci_phone"
        Me.ci_phone.HeaderText = "Phone"
        Me.ci_phone.Name = "ci_phone"
        Me.ci_phone.Width = 90
        '
        'Company_infoTableAdapter
        '
        Me.Company_infoTableAdapter.ClearBeforeFill = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(626, 285)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(707, 285)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'SetupBillThru
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(800, 320)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.DataGridBillThru)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetupBillThru"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bill-Thru Headers"
        CType(Me.DataGridBillThru, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Company_infoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridBillThru As System.Windows.Forms.DataGridView
    Friend WithEvents ci_billthru As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ci_company As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ci_address1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ci_address2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ci_city As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ci_state As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ci_zip As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ci_phone As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Company_infoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Company_infoTableAdapter As BelmeNia.dataTableAdapters.company_infoTableAdapter
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
