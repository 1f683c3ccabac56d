<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TankMaintenance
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TankMaintenance))
        Me.ButtonLookupAccount = New System.Windows.Forms.Button
        Me.ComboAccount = New System.Windows.Forms.ComboBox
        Me.Account_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.data = New BelmeNia.data
        Me.Account_masterTableAdapter = New BelmeNia.dataTableAdapters.account_masterTableAdapter
        Me.Tank_masterTableAdapter = New BelmeNia.dataTableAdapters.tank_masterTableAdapter
        Me.ComboTank = New System.Windows.Forms.ComboBox
        Me.Tank_masterBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ButtonTankCheck = New System.Windows.Forms.Button
        Me.ErrPro = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ButtonEditTank = New System.Windows.Forms.Button
        Me.ButtonClose = New System.Windows.Forms.Button
        CType(Me.Account_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tank_masterBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonLookupAccount
        '
        Me.ButtonLookupAccount.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonLookupAccount.Image = CType(resources.GetObject("ButtonLookupAccount.Image"), System.Drawing.Image)
        Me.ButtonLookupAccount.Location = New System.Drawing.Point(266, 21)
        Me.ButtonLookupAccount.Name = "ButtonLookupAccount"
        Me.ButtonLookupAccount.Size = New System.Drawing.Size(21, 21)
        Me.ButtonLookupAccount.TabIndex = 2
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
        Me.ComboAccount.Location = New System.Drawing.Point(12, 21)
        Me.ComboAccount.Name = "ComboAccount"
        Me.ComboAccount.Size = New System.Drawing.Size(248, 21)
        Me.ComboAccount.TabIndex = 1
        Me.ComboAccount.ValueMember = "am_account"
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
        'Account_masterTableAdapter
        '
        Me.Account_masterTableAdapter.ClearBeforeFill = True
        '
        'Tank_masterTableAdapter
        '
        Me.Tank_masterTableAdapter.ClearBeforeFill = True
        '
        'ComboTank
        '
        Me.ComboTank.BackColor = System.Drawing.SystemColors.Window
        Me.ComboTank.DataSource = Me.Tank_masterBindingSource
        Me.ComboTank.DisplayMember = "tm_lookup"
        Me.ComboTank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTank.FormattingEnabled = True
        Me.ComboTank.Location = New System.Drawing.Point(12, 48)
        Me.ComboTank.Name = "ComboTank"
        Me.ComboTank.Size = New System.Drawing.Size(248, 21)
        Me.ComboTank.TabIndex = 4
        Me.ComboTank.ValueMember = "tm_tank"
        '
        'Tank_masterBindingSource
        '
        Me.Tank_masterBindingSource.DataMember = "tank_master"
        Me.Tank_masterBindingSource.DataSource = Me.data
        '
        'ButtonTankCheck
        '
        Me.ButtonTankCheck.Enabled = False
        Me.ButtonTankCheck.Location = New System.Drawing.Point(12, 113)
        Me.ButtonTankCheck.Name = "ButtonTankCheck"
        Me.ButtonTankCheck.Size = New System.Drawing.Size(94, 23)
        Me.ButtonTankCheck.TabIndex = 25
        Me.ButtonTankCheck.Text = "&Tank Check"
        Me.ButtonTankCheck.UseVisualStyleBackColor = True
        '
        'ErrPro
        '
        Me.ErrPro.ContainerControl = Me
        '
        'ButtonEditTank
        '
        Me.ButtonEditTank.Enabled = False
        Me.ButtonEditTank.Location = New System.Drawing.Point(12, 84)
        Me.ButtonEditTank.Name = "ButtonEditTank"
        Me.ButtonEditTank.Size = New System.Drawing.Size(94, 23)
        Me.ButtonEditTank.TabIndex = 5
        Me.ButtonEditTank.Text = "&Edit Tank"
        Me.ButtonEditTank.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(212, 113)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 26
        Me.ButtonClose.Text = "&Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'TankMaintenance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(299, 148)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonEditTank)
        Me.Controls.Add(Me.ButtonTankCheck)
        Me.Controls.Add(Me.ComboTank)
        Me.Controls.Add(Me.ButtonLookupAccount)
        Me.Controls.Add(Me.ComboAccount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TankMaintenance"
        Me.ShowInTaskbar = False
        Me.Text = "Tank Maintenance"
        CType(Me.Account_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tank_masterBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonLookupAccount As System.Windows.Forms.Button
    Friend WithEvents ComboAccount As System.Windows.Forms.ComboBox
    Friend WithEvents data As BelmeNia.data
    Friend WithEvents Account_masterTableAdapter As BelmeNia.dataTableAdapters.account_masterTableAdapter
    Friend WithEvents Tank_masterTableAdapter As BelmeNia.dataTableAdapters.tank_masterTableAdapter
    Friend WithEvents ComboTank As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonTankCheck As System.Windows.Forms.Button
    Friend WithEvents Tank_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Account_masterBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ErrPro As System.Windows.Forms.ErrorProvider
    Friend WithEvents ButtonEditTank As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
