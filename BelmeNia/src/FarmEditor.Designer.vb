<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FarmEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FarmEditor))
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.TextCounty = New System.Windows.Forms.TextBox()
        Me.TextDirections = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextDesc = New System.Windows.Forms.TextBox()
        Me.TextFarm = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextTownship = New System.Windows.Forms.TextBox()
        Me.TextRange = New System.Windows.Forms.TextBox()
        Me.TextSection = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ErrPro = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(304, 203)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 15
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(223, 203)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 14
        Me.ButtonSave.Text = "&Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'TextCounty
        '
        Me.TextCounty.Location = New System.Drawing.Point(81, 90)
        Me.TextCounty.MaxLength = 20
        Me.TextCounty.Name = "TextCounty"
        Me.TextCounty.Size = New System.Drawing.Size(75, 20)
        Me.TextCounty.TabIndex = 7
        '
        'TextDirections
        '
        Me.TextDirections.Location = New System.Drawing.Point(81, 64)
        Me.TextDirections.MaxLength = 50
        Me.TextDirections.Name = "TextDirections"
        Me.TextDirections.Size = New System.Drawing.Size(298, 20)
        Me.TextDirections.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Description:"
        '
        'TextDesc
        '
        Me.TextDesc.Location = New System.Drawing.Point(81, 38)
        Me.TextDesc.MaxLength = 60
        Me.TextDesc.Name = "TextDesc"
        Me.TextDesc.Size = New System.Drawing.Size(298, 20)
        Me.TextDesc.TabIndex = 3
        '
        'TextFarm
        '
        Me.TextFarm.Location = New System.Drawing.Point(81, 12)
        Me.TextFarm.MaxLength = 6
        Me.TextFarm.Name = "TextFarm"
        Me.TextFarm.Size = New System.Drawing.Size(42, 20)
        Me.TextFarm.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Farm:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Directions:"
        '
        'TextTownship
        '
        Me.TextTownship.Location = New System.Drawing.Point(81, 116)
        Me.TextTownship.MaxLength = 20
        Me.TextTownship.Name = "TextTownship"
        Me.TextTownship.Size = New System.Drawing.Size(75, 20)
        Me.TextTownship.TabIndex = 9
        '
        'TextRange
        '
        Me.TextRange.Location = New System.Drawing.Point(81, 142)
        Me.TextRange.MaxLength = 20
        Me.TextRange.Name = "TextRange"
        Me.TextRange.Size = New System.Drawing.Size(75, 20)
        Me.TextRange.TabIndex = 11
        '
        'TextSection
        '
        Me.TextSection.Location = New System.Drawing.Point(81, 168)
        Me.TextSection.MaxLength = 20
        Me.TextSection.Name = "TextSection"
        Me.TextSection.Size = New System.Drawing.Size(75, 20)
        Me.TextSection.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "County:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Township:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Range:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 171)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Section:"
        '
        'ErrPro
        '
        Me.ErrPro.ContainerControl = Me
        '
        'FarmEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(391, 237)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextSection)
        Me.Controls.Add(Me.TextRange)
        Me.Controls.Add(Me.TextTownship)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextCounty)
        Me.Controls.Add(Me.TextDirections)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextDesc)
        Me.Controls.Add(Me.TextFarm)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FarmEditor"
        Me.Text = "Farm Editor"
        CType(Me.ErrPro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents TextCounty As System.Windows.Forms.TextBox
    Friend WithEvents TextDirections As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextDesc As System.Windows.Forms.TextBox
    Friend WithEvents TextFarm As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextTownship As System.Windows.Forms.TextBox
    Friend WithEvents TextRange As System.Windows.Forms.TextBox
    Friend WithEvents TextSection As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ErrPro As System.Windows.Forms.ErrorProvider
End Class
