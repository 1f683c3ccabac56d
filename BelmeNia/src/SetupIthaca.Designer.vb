<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupIthaca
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetupIthaca))
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.GroupGPS1 = New System.Windows.Forms.GroupBox()
        Me.LinkTestGPSPort = New System.Windows.Forms.LinkLabel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboIthacaComm = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupGPS1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(280, 111)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 3
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'GroupGPS1
        '
        Me.GroupGPS1.Controls.Add(Me.LinkTestGPSPort)
        Me.GroupGPS1.Controls.Add(Me.Label22)
        Me.GroupGPS1.Controls.Add(Me.ComboIthacaComm)
        Me.GroupGPS1.Controls.Add(Me.PictureBox1)
        Me.GroupGPS1.Location = New System.Drawing.Point(12, 12)
        Me.GroupGPS1.Name = "GroupGPS1"
        Me.GroupGPS1.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupGPS1.Size = New System.Drawing.Size(343, 85)
        Me.GroupGPS1.TabIndex = 2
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
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(65, 27)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(61, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Comm Port:"
        '
        'ComboIthacaComm
        '
        Me.ComboIthacaComm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboIthacaComm.FormattingEnabled = True
        Me.ComboIthacaComm.Location = New System.Drawing.Point(132, 24)
        Me.ComboIthacaComm.Name = "ComboIthacaComm"
        Me.ComboIthacaComm.Size = New System.Drawing.Size(94, 21)
        Me.ComboIthacaComm.TabIndex = 1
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
        'SetupIthaca
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 146)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupGPS1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetupIthaca"
        Me.Text = "ithaca Setup"
        Me.GroupGPS1.ResumeLayout(False)
        Me.GroupGPS1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents GroupGPS1 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkTestGPSPort As System.Windows.Forms.LinkLabel
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboIthacaComm As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
