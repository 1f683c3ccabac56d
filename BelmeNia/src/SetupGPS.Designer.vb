<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupGPS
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetupGPS))
        Me.GroupGPS2 = New System.Windows.Forms.GroupBox()
        Me.TextOutput = New System.Windows.Forms.TextBox()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonOpen = New System.Windows.Forms.Button()
        Me.GroupGPS1 = New System.Windows.Forms.GroupBox()
        Me.LinkTestGPSPort = New System.Windows.Forms.LinkLabel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextGPSBuffer = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboGPSBaud = New System.Windows.Forms.ComboBox()
        Me.ComboGPSComm = New System.Windows.Forms.ComboBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.CheckDebug = New System.Windows.Forms.CheckBox()
        Me.GroupGPS2.SuspendLayout()
        Me.GroupGPS1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupGPS2
        '
        Me.GroupGPS2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupGPS2.Controls.Add(Me.TextOutput)
        Me.GroupGPS2.Controls.Add(Me.ButtonClose)
        Me.GroupGPS2.Controls.Add(Me.ButtonOpen)
        Me.GroupGPS2.Location = New System.Drawing.Point(12, 134)
        Me.GroupGPS2.Name = "GroupGPS2"
        Me.GroupGPS2.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupGPS2.Size = New System.Drawing.Size(345, 125)
        Me.GroupGPS2.TabIndex = 3
        Me.GroupGPS2.TabStop = False
        Me.GroupGPS2.Text = "Test Connection"
        '
        'TextOutput
        '
        Me.TextOutput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TextOutput.BackColor = System.Drawing.Color.Gray
        Me.TextOutput.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextOutput.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextOutput.Location = New System.Drawing.Point(11, 24)
        Me.TextOutput.Multiline = True
        Me.TextOutput.Name = "TextOutput"
        Me.TextOutput.Size = New System.Drawing.Size(321, 61)
        Me.TextOutput.TabIndex = 0
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.Location = New System.Drawing.Point(92, 91)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "&Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonOpen
        '
        Me.ButtonOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonOpen.Location = New System.Drawing.Point(11, 91)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOpen.TabIndex = 1
        Me.ButtonOpen.Text = "&Open"
        Me.ButtonOpen.UseVisualStyleBackColor = True
        '
        'GroupGPS1
        '
        Me.GroupGPS1.Controls.Add(Me.LinkTestGPSPort)
        Me.GroupGPS1.Controls.Add(Me.Label24)
        Me.GroupGPS1.Controls.Add(Me.TextGPSBuffer)
        Me.GroupGPS1.Controls.Add(Me.Label23)
        Me.GroupGPS1.Controls.Add(Me.Label22)
        Me.GroupGPS1.Controls.Add(Me.ComboGPSBaud)
        Me.GroupGPS1.Controls.Add(Me.ComboGPSComm)
        Me.GroupGPS1.Controls.Add(Me.PictureBox1)
        Me.GroupGPS1.Location = New System.Drawing.Point(12, 12)
        Me.GroupGPS1.Name = "GroupGPS1"
        Me.GroupGPS1.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupGPS1.Size = New System.Drawing.Size(345, 116)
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
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(65, 81)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(61, 13)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "Buffer Size:"
        '
        'TextGPSBuffer
        '
        Me.TextGPSBuffer.Location = New System.Drawing.Point(132, 78)
        Me.TextGPSBuffer.Name = "TextGPSBuffer"
        Me.TextGPSBuffer.Size = New System.Drawing.Size(45, 20)
        Me.TextGPSBuffer.TabIndex = 6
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
        'ComboGPSBaud
        '
        Me.ComboGPSBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGPSBaud.FormattingEnabled = True
        Me.ComboGPSBaud.Location = New System.Drawing.Point(132, 51)
        Me.ComboGPSBaud.Name = "ComboGPSBaud"
        Me.ComboGPSBaud.Size = New System.Drawing.Size(94, 21)
        Me.ComboGPSBaud.TabIndex = 4
        '
        'ComboGPSComm
        '
        Me.ComboGPSComm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGPSComm.FormattingEnabled = True
        Me.ComboGPSComm.Location = New System.Drawing.Point(132, 24)
        Me.ComboGPSComm.Name = "ComboGPSComm"
        Me.ComboGPSComm.Size = New System.Drawing.Size(94, 21)
        Me.ComboGPSComm.TabIndex = 1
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
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(282, 265)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 4
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'Timer
        '
        Me.Timer.Interval = 2000
        '
        'CheckDebug
        '
        Me.CheckDebug.AutoSize = True
        Me.CheckDebug.Location = New System.Drawing.Point(12, 271)
        Me.CheckDebug.Name = "CheckDebug"
        Me.CheckDebug.Size = New System.Drawing.Size(83, 17)
        Me.CheckDebug.TabIndex = 5
        Me.CheckDebug.Text = "Debug GPS"
        Me.CheckDebug.UseVisualStyleBackColor = True
        '
        'SetupGPS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(369, 300)
        Me.Controls.Add(Me.CheckDebug)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupGPS2)
        Me.Controls.Add(Me.GroupGPS1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetupGPS"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GPS Setup"
        Me.GroupGPS2.ResumeLayout(False)
        Me.GroupGPS2.PerformLayout()
        Me.GroupGPS1.ResumeLayout(False)
        Me.GroupGPS1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupGPS2 As System.Windows.Forms.GroupBox
    Friend WithEvents TextOutput As System.Windows.Forms.TextBox
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
    Friend WithEvents GroupGPS1 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkTestGPSPort As System.Windows.Forms.LinkLabel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextGPSBuffer As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents ComboGPSBaud As System.Windows.Forms.ComboBox
    Friend WithEvents ComboGPSComm As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents CheckDebug As System.Windows.Forms.CheckBox
End Class
