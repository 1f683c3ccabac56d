<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateAvailable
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UpdateAvailable))
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.ButtonContinue = New System.Windows.Forms.Button()
    Me.ButtonUpdate = New System.Windows.Forms.Button()
    Me.WebBrowser = New System.Windows.Forms.WebBrowser()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.ButtonUploadTickets = New System.Windows.Forms.Button()
    Me.PanelTop = New System.Windows.Forms.Panel()
    Me.LabelVersion = New System.Windows.Forms.Label()
    Me.PanelBottom = New System.Windows.Forms.Panel()
    Me.PanelMain = New System.Windows.Forms.Panel()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.PanelTop.SuspendLayout()
    Me.PanelBottom.SuspendLayout()
    Me.PanelMain.SuspendLayout()
    Me.SuspendLayout()
    '
    'PictureBox1
    '
    Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
    Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
    Me.PictureBox1.TabIndex = 0
    Me.PictureBox1.TabStop = False
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(75, 12)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(309, 26)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "A newer version of BelmeNia has been detected." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Please up" & _
        "grade your software as soon as possible."
    '
    'ButtonContinue
    '
    Me.ButtonContinue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ButtonContinue.Location = New System.Drawing.Point(547, 14)
    Me.ButtonContinue.Name = "ButtonContinue"
    Me.ButtonContinue.Size = New System.Drawing.Size(75, 23)
    Me.ButtonContinue.TabIndex = 3
    Me.ButtonContinue.Text = "&Close"
    Me.ButtonContinue.UseVisualStyleBackColor = True
    '
    'ButtonUpdate
    '
    Me.ButtonUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.ButtonUpdate.Location = New System.Drawing.Point(12, 14)
    Me.ButtonUpdate.Name = "ButtonUpdate"
    Me.ButtonUpdate.Size = New System.Drawing.Size(172, 23)
    Me.ButtonUpdate.TabIndex = 7
    Me.ButtonUpdate.Text = "&Download Updates"
    Me.ButtonUpdate.UseVisualStyleBackColor = True
    '
    'WebBrowser
    '
    Me.WebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
    Me.WebBrowser.Location = New System.Drawing.Point(0, 0)
    Me.WebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
    Me.WebBrowser.Name = "WebBrowser"
    Me.WebBrowser.Size = New System.Drawing.Size(634, 298)
    Me.WebBrowser.TabIndex = 9
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(75, 47)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(409, 13)
    Me.Label3.TabIndex = 13
    Me.Label3.Text = "We recommend that you upload your unsent tickets before you download the update."
    '
    'ButtonUploadTickets
    '
    Me.ButtonUploadTickets.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.ButtonUploadTickets.Location = New System.Drawing.Point(547, 65)
    Me.ButtonUploadTickets.Name = "ButtonUploadTickets"
    Me.ButtonUploadTickets.Size = New System.Drawing.Size(75, 23)
    Me.ButtonUploadTickets.TabIndex = 14
    Me.ButtonUploadTickets.Text = "&Upload"
    Me.ButtonUploadTickets.UseVisualStyleBackColor = True
    '
    'PanelTop
    '
    Me.PanelTop.Controls.Add(Me.LabelVersion)
    Me.PanelTop.Controls.Add(Me.PictureBox1)
    Me.PanelTop.Controls.Add(Me.Label1)
    Me.PanelTop.Controls.Add(Me.ButtonUploadTickets)
    Me.PanelTop.Controls.Add(Me.Label3)
    Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
    Me.PanelTop.Location = New System.Drawing.Point(0, 0)
    Me.PanelTop.Name = "PanelTop"
    Me.PanelTop.Size = New System.Drawing.Size(634, 101)
    Me.PanelTop.TabIndex = 16
    '
    'LabelVersion
    '
    Me.LabelVersion.AutoSize = True
    Me.LabelVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelVersion.ForeColor = System.Drawing.Color.Firebrick
    Me.LabelVersion.Location = New System.Drawing.Point(12, 75)
    Me.LabelVersion.Name = "LabelVersion"
    Me.LabelVersion.Size = New System.Drawing.Size(80, 13)
    Me.LabelVersion.TabIndex = 15
    Me.LabelVersion.Text = "LabelVersion"
    '
    'PanelBottom
    '
    Me.PanelBottom.Controls.Add(Me.ButtonUpdate)
    Me.PanelBottom.Controls.Add(Me.ButtonContinue)
    Me.PanelBottom.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.PanelBottom.Location = New System.Drawing.Point(0, 399)
    Me.PanelBottom.Name = "PanelBottom"
    Me.PanelBottom.Size = New System.Drawing.Size(634, 49)
    Me.PanelBottom.TabIndex = 17
    '
    'PanelMain
    '
    Me.PanelMain.Controls.Add(Me.WebBrowser)
    Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
    Me.PanelMain.Location = New System.Drawing.Point(0, 101)
    Me.PanelMain.Name = "PanelMain"
    Me.PanelMain.Size = New System.Drawing.Size(634, 298)
    Me.PanelMain.TabIndex = 18
    '
    'UpdateAvailable
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.ClientSize = New System.Drawing.Size(634, 448)
    Me.Controls.Add(Me.PanelMain)
    Me.Controls.Add(Me.PanelBottom)
    Me.Controls.Add(Me.PanelTop)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "UpdateAvailable"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "BelmeNia Update"
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.PanelTop.ResumeLayout(False)
    Me.PanelTop.PerformLayout()
    Me.PanelBottom.ResumeLayout(False)
    Me.PanelMain.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents ButtonContinue As System.Windows.Forms.Button
  Friend WithEvents ButtonUpdate As System.Windows.Forms.Button
  Friend WithEvents WebBrowser As System.Windows.Forms.WebBrowser
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents ButtonUploadTickets As System.Windows.Forms.Button
  Friend WithEvents PanelTop As System.Windows.Forms.Panel
  Friend WithEvents PanelBottom As System.Windows.Forms.Panel
  Friend WithEvents PanelMain As System.Windows.Forms.Panel
  Friend WithEvents LabelVersion As System.Windows.Forms.Label
End Class
