<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SystemTestForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SystemTestForm))
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonGenerate = New System.Windows.Forms.Button()
        Me.ComboTank = New System.Windows.Forms.ComboBox()
        Me.Tank_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.data = New BelmeNia.data()
        Me.ButtonLookupAccount = New System.Windows.Forms.Button()
        Me.ComboAccount = New System.Windows.Forms.ComboBox()
        Me.Account_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Account_masterTableAdapter = New BelmeNia.dataTableAdapters.account_masterTableAdapter()
        Me.Tank_masterTableAdapter = New BelmeNia.dataTableAdapters.tank_masterTableAdapter()
        Me.ErrPro = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.Tank_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Account_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(207, 104)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 32
        Me.ButtonClose.Text = "&Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonGenerate
        '
        Me.ButtonGenerate.Enabled = False
        Me.ButtonGenerate.Location = New System.Drawing.Point(7, 104)
        Me.ButtonGenerate.Name = "ButtonGenerate"
        Me.ButtonGenerate.Size = New System.Drawing.Size(126, 23)
        Me.ButtonGenerate.TabIndex = 31
        Me.ButtonGenerate.Text = "&Generate Form"
        Me.ButtonGenerate.UseVisualStyleBackColor = True
        '
        'ComboTank
        '
        Me.ComboTank.BackColor = System.Drawing.SystemColors.Window
        Me.ComboTank.DataSource = Me.Tank_masterBindingSource
        Me.ComboTank.DisplayMember = "tm_lookup"
        Me.ComboTank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTank.FormattingEnabled = True
        Me.ComboTank.Location = New System.Drawing.Point(7, 39)
        Me.ComboTank.Name = "ComboTank"
        Me.ComboTank.Size = New System.Drawing.Size(248, 21)
        Me.ComboTank.TabIndex = 29
        Me.ComboTank.ValueMember = "tm_tank"
        '
        'Tank_masterBindingSource
        '
        Me.Tank_masterBindingSource.DataMember = "tank_master"
        Me.Tank_masterBindingSource.DataSource = Me.data
        '
        'data
        '
        Me.data.DataSetName = "data"
        Me.data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ButtonLookupAccount
        '
        Me.ButtonLookupAccount.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonLookupAccount.Image = CType(resources.GetObject("ButtonLookupAccount.Image"), System.Drawing.Image)
        Me.ButtonLookupAccount.Location = New System.Drawing.Point(261, 12)
        Me.ButtonLookupAccount.Name = "ButtonLookupAccount"
        Me.ButtonLookupAccount.Size = New System.Drawing.Size(21, 21)
        Me.ButtonLookupAccount.TabIndex = 28
        Me.ButtonLookupAccount.TabStop = False
        Me.ButtonLookupAccount.UseVisualStyleBackColor = True
        '
        'ComboAccount
        '
        Me.ComboAccount.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboAccount.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboAccount.DataSource = Me.Account_masterBindingSource
        Me.ComboAccount.DisplayMember = "am_display"
        Me.ComboAccount.FormattingEnabled = True
        Me.ComboAccount.Location = New System.Drawing.Point(7, 12)
        Me.ComboAccount.Name = "ComboAccount"
        Me.ComboAccount.Size = New System.Drawing.Size(248, 21)
        Me.ComboAccount.TabIndex = 27
        Me.ComboAccount.ValueMember = "am_account"
        '
        'Account_masterBindingSource
        '
        Me.Account_masterBindingSource.DataMember = "account_master"
        Me.Account_masterBindingSource.DataSource = Me.data
        '
        'Account_masterTableAdapter
        '
        Me.Account_masterTableAdapter.ClearBeforeFill = True
        '
        'Tank_masterTableAdapter
        '
        Me.Tank_masterTableAdapter.ClearBeforeFill = True
        '
        'ErrPro
        '
        Me.ErrPro.ContainerControl = Me
        '
        'SystemTestForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(289, 138)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonGenerate)
        Me.Controls.Add(Me.ComboTank)
        Me.Controls.Add(Me.ButtonLookupAccount)
        Me.Controls.Add(Me.ComboAccount)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SystemTestForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "System Test Form"
        CType(Me.Tank_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Account_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonGenerate As System.Windows.Forms.Button
    Friend WithEvents ComboTank As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonLookupAccount As System.Windows.Forms.Button
    Friend WithEvents ComboAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Account_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents data As BelmeNia.data
    Friend WithEvents Account_masterTableAdapter As BelmeNia.dataTableAdapters.account_masterTableAdapter
    Friend WithEvents Tank_masterTableAdapter As BelmeNia.dataTableAdapters.tank_masterTableAdapter
    Friend WithEvents Tank_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ErrPro As System.Windows.Forms.ErrorProvider
End Class
