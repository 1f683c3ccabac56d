<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupNeptune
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetupNeptune))
        Me.GroupGPS1 = New System.Windows.Forms.GroupBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.ComboNeptuneQty = New System.Windows.Forms.ComboBox
        Me.LinkTestGPSPort = New System.Windows.Forms.LinkLabel
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.ComboNeptuneBaud = New System.Windows.Forms.ComboBox
        Me.ComboNeptuneComm = New System.Windows.Forms.ComboBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.CheckNeptunePrintCompany = New System.Windows.Forms.CheckBox
        Me.GroupGPS1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupGPS1
        '
        Me.GroupGPS1.Controls.Add(Me.CheckNeptunePrintCompany)
        Me.GroupGPS1.Controls.Add(Me.Label36)
        Me.GroupGPS1.Controls.Add(Me.ComboNeptuneQty)
        Me.GroupGPS1.Controls.Add(Me.LinkTestGPSPort)
        Me.GroupGPS1.Controls.Add(Me.Label23)
        Me.GroupGPS1.Controls.Add(Me.Label22)
        Me.GroupGPS1.Controls.Add(Me.ComboNeptuneBaud)
        Me.GroupGPS1.Controls.Add(Me.ComboNeptuneComm)
        Me.GroupGPS1.Controls.Add(Me.PictureBox1)
        Me.GroupGPS1.Location = New System.Drawing.Point(12, 12)
        Me.GroupGPS1.Name = "GroupGPS1"
        Me.GroupGPS1.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupGPS1.Size = New System.Drawing.Size(365, 144)
        Me.GroupGPS1.TabIndex = 3
        Me.GroupGPS1.TabStop = False
        Me.GroupGPS1.Text = "Settings"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(65, 84)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(76, 13)
        Me.Label36.TabIndex = 5
        Me.Label36.Text = "Quantity Type:"
        '
        'ComboNeptuneQty
        '
        Me.ComboNeptuneQty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboNeptuneQty.FormattingEnabled = True
        Me.ComboNeptuneQty.Items.AddRange(New Object() {"Gross", "Net"})
        Me.ComboNeptuneQty.Location = New System.Drawing.Point(147, 78)
        Me.ComboNeptuneQty.Name = "ComboNeptuneQty"
        Me.ComboNeptuneQty.Size = New System.Drawing.Size(94, 21)
        Me.ComboNeptuneQty.TabIndex = 6
        '
        'LinkTestGPSPort
        '
        Me.LinkTestGPSPort.AutoSize = True
        Me.LinkTestGPSPort.Location = New System.Drawing.Point(254, 27)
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
        'ComboNeptuneBaud
        '
        Me.ComboNeptuneBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboNeptuneBaud.FormattingEnabled = True
        Me.ComboNeptuneBaud.Location = New System.Drawing.Point(147, 51)
        Me.ComboNeptuneBaud.Name = "ComboNeptuneBaud"
        Me.ComboNeptuneBaud.Size = New System.Drawing.Size(94, 21)
        Me.ComboNeptuneBaud.TabIndex = 4
        '
        'ComboNeptuneComm
        '
        Me.ComboNeptuneComm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboNeptuneComm.FormattingEnabled = True
        Me.ComboNeptuneComm.Location = New System.Drawing.Point(147, 24)
        Me.ComboNeptuneComm.Name = "ComboNeptuneComm"
        Me.ComboNeptuneComm.Size = New System.Drawing.Size(94, 21)
        Me.ComboNeptuneComm.TabIndex = 1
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
        Me.ButtonOK.Location = New System.Drawing.Point(302, 162)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 5
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'CheckNeptunePrintCompany
        '
        Me.CheckNeptunePrintCompany.AutoSize = True
        Me.CheckNeptunePrintCompany.Location = New System.Drawing.Point(68, 116)
        Me.CheckNeptunePrintCompany.Name = "CheckNeptunePrintCompany"
        Me.CheckNeptunePrintCompany.Size = New System.Drawing.Size(230, 17)
        Me.CheckNeptunePrintCompany.TabIndex = 7
        Me.CheckNeptunePrintCompany.Text = "Print company name and address in header"
        Me.CheckNeptunePrintCompany.UseVisualStyleBackColor = True
        '
        'SetupNeptune
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(390, 197)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupGPS1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetupNeptune"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Neptune Setup"
        Me.GroupGPS1.ResumeLayout(False)
        Me.GroupGPS1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupGPS1 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkTestGPSPort As System.Windows.Forms.LinkLabel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboNeptuneBaud As System.Windows.Forms.ComboBox
    Friend WithEvents ComboNeptuneComm As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents ComboNeptuneQty As System.Windows.Forms.ComboBox
    Friend WithEvents CheckNeptunePrintCompany As System.Windows.Forms.CheckBox
End Class
