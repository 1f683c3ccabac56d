<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupEpson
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetupEpson))
        Me.GroupGPS1 = New System.Windows.Forms.GroupBox()
        Me.LinkTestGPSPort = New System.Windows.Forms.LinkLabel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboEpsonBaud = New System.Windows.Forms.ComboBox()
        Me.ComboEpsonComm = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.CheckEpsonPrintCompany = New System.Windows.Forms.CheckBox()
        Me.GroupGPS1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupGPS1
        '
        Me.GroupGPS1.Controls.Add(Me.CheckEpsonPrintCompany)
        Me.GroupGPS1.Controls.Add(Me.LinkTestGPSPort)
        Me.GroupGPS1.Controls.Add(Me.Label23)
        Me.GroupGPS1.Controls.Add(Me.Label22)
        Me.GroupGPS1.Controls.Add(Me.ComboEpsonBaud)
        Me.GroupGPS1.Controls.Add(Me.ComboEpsonComm)
        Me.GroupGPS1.Controls.Add(Me.PictureBox1)
        Me.GroupGPS1.Location = New System.Drawing.Point(12, 12)
        Me.GroupGPS1.Name = "GroupGPS1"
        Me.GroupGPS1.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupGPS1.Size = New System.Drawing.Size(345, 120)
        Me.GroupGPS1.TabIndex = 0
        Me.GroupGPS1.TabStop = False
        Me.GroupGPS1.Text = "Settings"
        '
        'LinkTestGPSPort
        '
        Me.LinkTestGPSPort.AutoSize = True
        Me.LinkTestGPSPort.Location = New System.Drawing.Point(232, 27)
        Me.LinkTestGPSPort.Name = "LinkTestGPSPort"
        Me.LinkTestGPSPort.Size = New System.Drawing.Size(102, 13)
        Me.LinkTestGPSPort.TabIndex = 2
        Me.LinkTestGPSPort.TabStop = True
        Me.LinkTestGPSPort.Text = "Test Port Availability"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(65, 54)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(61, 13)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Baud Rate:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(65, 27)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Comm Port:"
        '
        'ComboEpsonBaud
        '
        Me.ComboEpsonBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEpsonBaud.FormattingEnabled = True
        Me.ComboEpsonBaud.Location = New System.Drawing.Point(132, 51)
        Me.ComboEpsonBaud.Name = "ComboEpsonBaud"
        Me.ComboEpsonBaud.Size = New System.Drawing.Size(94, 21)
        Me.ComboEpsonBaud.TabIndex = 4
        '
        'ComboEpsonComm
        '
        Me.ComboEpsonComm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboEpsonComm.FormattingEnabled = True
        Me.ComboEpsonComm.Location = New System.Drawing.Point(132, 24)
        Me.ComboEpsonComm.Name = "ComboEpsonComm"
        Me.ComboEpsonComm.Size = New System.Drawing.Size(94, 21)
        Me.ComboEpsonComm.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(11, 24)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(282, 138)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'CheckEpsonPrintCompany
        '
        Me.CheckEpsonPrintCompany.AutoSize = True
        Me.CheckEpsonPrintCompany.Location = New System.Drawing.Point(68, 92)
        Me.CheckEpsonPrintCompany.Name = "CheckEpsonPrintCompany"
        Me.CheckEpsonPrintCompany.Size = New System.Drawing.Size(230, 17)
        Me.CheckEpsonPrintCompany.TabIndex = 5
        Me.CheckEpsonPrintCompany.Text = "Print company name and address in header"
        Me.CheckEpsonPrintCompany.UseVisualStyleBackColor = True
        '
        'SetupEMH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(369, 173)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupGPS1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetupEMH"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Epson Setup"
        Me.GroupGPS1.ResumeLayout(False)
        Me.GroupGPS1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupGPS1 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkTestGPSPort As System.Windows.Forms.LinkLabel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboEpsonBaud As System.Windows.Forms.ComboBox
    Friend WithEvents ComboEpsonComm As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents CheckEpsonPrintCompany As System.Windows.Forms.CheckBox
End Class
