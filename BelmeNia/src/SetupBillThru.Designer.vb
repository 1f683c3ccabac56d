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
        Me.LabelBillThru = New System.Windows.Forms.Label()
        Me.TextBillThru = New System.Windows.Forms.TextBox()
        Me.LabelCompany = New System.Windows.Forms.Label()
        Me.TextCompany = New System.Windows.Forms.TextBox()
        Me.LabelAddress1 = New System.Windows.Forms.Label()
        Me.TextAddress1 = New System.Windows.Forms.TextBox()
        Me.LabelAddress2 = New System.Windows.Forms.Label()
        Me.TextAddress2 = New System.Windows.Forms.TextBox()
        Me.LabelCity = New System.Windows.Forms.Label()
        Me.TextCity = New System.Windows.Forms.TextBox()
        Me.LabelState = New System.Windows.Forms.Label()
        Me.TextState = New System.Windows.Forms.TextBox()
        Me.LabelZip = New System.Windows.Forms.Label()
        Me.TextZip = New System.Windows.Forms.TextBox()
        Me.LabelPhone = New System.Windows.Forms.Label()
        Me.TextPhone = New System.Windows.Forms.TextBox()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        CType(Me.DataGridBillThru, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Company_infoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridBillThru
        '
        Me.DataGridBillThru.AllowUserToAddRows = False
        Me.DataGridBillThru.AllowUserToDeleteRows = False
        Me.DataGridBillThru.AutoGenerateColumns = False
        Me.DataGridBillThru.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridBillThru.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ci_billthru, Me.ci_company, Me.ci_address1, Me.ci_address2, Me.ci_city, Me.ci_state, Me.ci_zip, Me.ci_phone})
        Me.DataGridBillThru.DataSource = Me.Company_infoBindingSource
        Me.DataGridBillThru.Location = New System.Drawing.Point(12, 12)
        Me.DataGridBillThru.MultiSelect = False
        Me.DataGridBillThru.Name = "DataGridBillThru"
        Me.DataGridBillThru.ReadOnly = True
        Me.DataGridBillThru.RowHeadersVisible = False
        Me.DataGridBillThru.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridBillThru.Size = New System.Drawing.Size(776, 220)
        Me.DataGridBillThru.TabIndex = 0
        '
        'ci_billthru
        '
        Me.ci_billthru.DataPropertyName = "ci_billthru"
        Me.ci_billthru.HeaderText = "Bill-Thru"
        Me.ci_billthru.Name = "ci_billthru"
        Me.ci_billthru.ReadOnly = True
        Me.ci_billthru.Width = 70
        '
        'ci_company
        '
        Me.ci_company.DataPropertyName = "ci_company"
        Me.ci_company.HeaderText = "Company"
        Me.ci_company.Name = "ci_company"
        Me.ci_company.ReadOnly = True
        Me.ci_company.Width = 150
        '
        'ci_address1
        '
        Me.ci_address1.DataPropertyName = "ci_address1"
        Me.ci_address1.HeaderText = "Address 1"
        Me.ci_address1.Name = "ci_address1"
        Me.ci_address1.ReadOnly = True
        Me.ci_address1.Width = 120
        '
        'ci_address2
        '
        Me.ci_address2.DataPropertyName = "ci_address2"
        Me.ci_address2.HeaderText = "Address 2"
        Me.ci_address2.Name = "ci_address2"
        Me.ci_address2.ReadOnly = True
        Me.ci_address2.Width = 100
        '
        'ci_city
        '
        Me.ci_city.DataPropertyName = "ci_city"
        Me.ci_city.HeaderText = "City"
        Me.ci_city.Name = "ci_city"
        Me.ci_city.ReadOnly = True
        Me.ci_city.Width = 100
        '
        'ci_state
        '
        Me.ci_state.DataPropertyName = "ci_state"
        Me.ci_state.HeaderText = "State"
        Me.ci_state.Name = "ci_state"
        Me.ci_state.ReadOnly = True
        Me.ci_state.Width = 45
        '
        'ci_zip
        '
        Me.ci_zip.DataPropertyName = "ci_zip"
        Me.ci_zip.HeaderText = "Zip"
        Me.ci_zip.Name = "ci_zip"
        Me.ci_zip.ReadOnly = True
        Me.ci_zip.Width = 60
        '
        'ci_phone
        '
        Me.ci_phone.DataPropertyName = "ci_phone"
        Me.ci_phone.HeaderText = "Phone"
        Me.ci_phone.Name = "ci_phone"
        Me.ci_phone.ReadOnly = True
        Me.ci_phone.Width = 90
        '
        'Company_infoTableAdapter
        '
        Me.Company_infoTableAdapter.ClearBeforeFill = True
        '
        'LabelBillThru
        '
        Me.LabelBillThru.AutoSize = True
        Me.LabelBillThru.Location = New System.Drawing.Point(12, 245)
        Me.LabelBillThru.Name = "LabelBillThru"
        Me.LabelBillThru.TabIndex = 1
        Me.LabelBillThru.Text = "Bill-Thru:"
        '
        'TextBillThru
        '
        Me.TextBillThru.Location = New System.Drawing.Point(92, 242)
        Me.TextBillThru.Name = "TextBillThru"
        Me.TextBillThru.Size = New System.Drawing.Size(288, 20)
        Me.TextBillThru.TabIndex = 2
        '
        'LabelCompany
        '
        Me.LabelCompany.AutoSize = True
        Me.LabelCompany.Location = New System.Drawing.Point(400, 245)
        Me.LabelCompany.Name = "LabelCompany"
        Me.LabelCompany.TabIndex = 3
        Me.LabelCompany.Text = "Company:"
        '
        'TextCompany
        '
        Me.TextCompany.Location = New System.Drawing.Point(480, 242)
        Me.TextCompany.Name = "TextCompany"
        Me.TextCompany.Size = New System.Drawing.Size(288, 20)
        Me.TextCompany.TabIndex = 4
        '
        'LabelAddress1
        '
        Me.LabelAddress1.AutoSize = True
        Me.LabelAddress1.Location = New System.Drawing.Point(12, 271)
        Me.LabelAddress1.Name = "LabelAddress1"
        Me.LabelAddress1.TabIndex = 5
        Me.LabelAddress1.Text = "Address 1:"
        '
        'TextAddress1
        '
        Me.TextAddress1.Location = New System.Drawing.Point(92, 268)
        Me.TextAddress1.Name = "TextAddress1"
        Me.TextAddress1.Size = New System.Drawing.Size(288, 20)
        Me.TextAddress1.TabIndex = 6
        '
        'LabelAddress2
        '
        Me.LabelAddress2.AutoSize = True
        Me.LabelAddress2.Location = New System.Drawing.Point(400, 271)
        Me.LabelAddress2.Name = "LabelAddress2"
        Me.LabelAddress2.TabIndex = 7
        Me.LabelAddress2.Text = "Address 2:"
        '
        'TextAddress2
        '
        Me.TextAddress2.Location = New System.Drawing.Point(480, 268)
        Me.TextAddress2.Name = "TextAddress2"
        Me.TextAddress2.Size = New System.Drawing.Size(288, 20)
        Me.TextAddress2.TabIndex = 8
        '
        'LabelCity
        '
        Me.LabelCity.AutoSize = True
        Me.LabelCity.Location = New System.Drawing.Point(12, 297)
        Me.LabelCity.Name = "LabelCity"
        Me.LabelCity.TabIndex = 9
        Me.LabelCity.Text = "City:"
        '
        'TextCity
        '
        Me.TextCity.Location = New System.Drawing.Point(92, 294)
        Me.TextCity.Name = "TextCity"
        Me.TextCity.Size = New System.Drawing.Size(288, 20)
        Me.TextCity.TabIndex = 10
        '
        'LabelState
        '
        Me.LabelState.AutoSize = True
        Me.LabelState.Location = New System.Drawing.Point(400, 297)
        Me.LabelState.Name = "LabelState"
        Me.LabelState.TabIndex = 11
        Me.LabelState.Text = "State:"
        '
        'TextState
        '
        Me.TextState.Location = New System.Drawing.Point(480, 294)
        Me.TextState.Name = "TextState"
        Me.TextState.Size = New System.Drawing.Size(288, 20)
        Me.TextState.TabIndex = 12
        '
        'LabelZip
        '
        Me.LabelZip.AutoSize = True
        Me.LabelZip.Location = New System.Drawing.Point(12, 323)
        Me.LabelZip.Name = "LabelZip"
        Me.LabelZip.TabIndex = 13
        Me.LabelZip.Text = "Zip:"
        '
        'TextZip
        '
        Me.TextZip.Location = New System.Drawing.Point(92, 320)
        Me.TextZip.Name = "TextZip"
        Me.TextZip.Size = New System.Drawing.Size(288, 20)
        Me.TextZip.TabIndex = 14
        '
        'LabelPhone
        '
        Me.LabelPhone.AutoSize = True
        Me.LabelPhone.Location = New System.Drawing.Point(400, 323)
        Me.LabelPhone.Name = "LabelPhone"
        Me.LabelPhone.TabIndex = 15
        Me.LabelPhone.Text = "Phone:"
        '
        'TextPhone
        '
        Me.TextPhone.Location = New System.Drawing.Point(480, 320)
        Me.TextPhone.Name = "TextPhone"
        Me.TextPhone.Size = New System.Drawing.Size(288, 20)
        Me.TextPhone.TabIndex = 16
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(12, 352)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAdd.TabIndex = 17
        Me.ButtonAdd.Text = "Add"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(93, 352)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDelete.TabIndex = 18
        Me.ButtonDelete.Text = "Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(626, 392)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 19
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(707, 392)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 20
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'SetupBillThru
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(800, 427)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.TextPhone)
        Me.Controls.Add(Me.LabelPhone)
        Me.Controls.Add(Me.TextZip)
        Me.Controls.Add(Me.LabelZip)
        Me.Controls.Add(Me.TextState)
        Me.Controls.Add(Me.LabelState)
        Me.Controls.Add(Me.TextCity)
        Me.Controls.Add(Me.LabelCity)
        Me.Controls.Add(Me.TextAddress2)
        Me.Controls.Add(Me.LabelAddress2)
        Me.Controls.Add(Me.TextAddress1)
        Me.Controls.Add(Me.LabelAddress1)
        Me.Controls.Add(Me.TextCompany)
        Me.Controls.Add(Me.LabelCompany)
        Me.Controls.Add(Me.TextBillThru)
        Me.Controls.Add(Me.LabelBillThru)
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
        Me.PerformLayout()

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
    Friend WithEvents LabelBillThru As System.Windows.Forms.Label
    Friend WithEvents TextBillThru As System.Windows.Forms.TextBox
    Friend WithEvents LabelCompany As System.Windows.Forms.Label
    Friend WithEvents TextCompany As System.Windows.Forms.TextBox
    Friend WithEvents LabelAddress1 As System.Windows.Forms.Label
    Friend WithEvents TextAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelAddress2 As System.Windows.Forms.Label
    Friend WithEvents TextAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents LabelCity As System.Windows.Forms.Label
    Friend WithEvents TextCity As System.Windows.Forms.TextBox
    Friend WithEvents LabelState As System.Windows.Forms.Label
    Friend WithEvents TextState As System.Windows.Forms.TextBox
    Friend WithEvents LabelZip As System.Windows.Forms.Label
    Friend WithEvents TextZip As System.Windows.Forms.TextBox
    Friend WithEvents LabelPhone As System.Windows.Forms.Label
    Friend WithEvents TextPhone As System.Windows.Forms.TextBox
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
