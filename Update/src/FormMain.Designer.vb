<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
    Me.Label1 = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label3 = New System.Windows.Forms.Label
    Me.LabelIV = New System.Windows.Forms.Label
    Me.LabelCV = New System.Windows.Forms.Label
    Me.LabelSize = New System.Windows.Forms.Label
    Me.ButtonUpdate = New System.Windows.Forms.Button
    Me.ProgressTransfer = New System.Windows.Forms.ProgressBar
    Me.LabelStatus = New System.Windows.Forms.Label
    Me.ButtonImportSQL = New System.Windows.Forms.Button
    Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
    Me.CheckTest = New System.Windows.Forms.CheckBox
    Me.ButtonGetDB = New System.Windows.Forms.Button
    Me.Picture = New System.Windows.Forms.PictureBox
    Me.CheckCustTest = New System.Windows.Forms.CheckBox
    CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(78, 18)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(87, 13)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Installed Version:"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(78, 40)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(82, 13)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "Current Version:"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(78, 62)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(49, 13)
    Me.Label3.TabIndex = 2
    Me.Label3.Text = "File Size:"
    '
    'LabelIV
    '
    Me.LabelIV.AutoSize = True
    Me.LabelIV.Location = New System.Drawing.Point(185, 18)
    Me.LabelIV.Name = "LabelIV"
    Me.LabelIV.Size = New System.Drawing.Size(39, 13)
    Me.LabelIV.TabIndex = 3
    Me.LabelIV.Text = "Label4"
    '
    'LabelCV
    '
    Me.LabelCV.AutoSize = True
    Me.LabelCV.Location = New System.Drawing.Point(185, 40)
    Me.LabelCV.Name = "LabelCV"
    Me.LabelCV.Size = New System.Drawing.Size(39, 13)
    Me.LabelCV.TabIndex = 4
    Me.LabelCV.Text = "Label4"
    '
    'LabelSize
    '
    Me.LabelSize.AutoSize = True
    Me.LabelSize.Location = New System.Drawing.Point(185, 62)
    Me.LabelSize.Name = "LabelSize"
    Me.LabelSize.Size = New System.Drawing.Size(39, 13)
    Me.LabelSize.TabIndex = 5
    Me.LabelSize.Text = "Label4"
    '
    'ButtonUpdate
    '
    Me.ButtonUpdate.Enabled = False
    Me.ButtonUpdate.Location = New System.Drawing.Point(322, 18)
    Me.ButtonUpdate.Name = "ButtonUpdate"
    Me.ButtonUpdate.Size = New System.Drawing.Size(148, 35)
    Me.ButtonUpdate.TabIndex = 6
    Me.ButtonUpdate.Text = "&Get Update"
    Me.ButtonUpdate.UseVisualStyleBackColor = True
    '
    'ProgressTransfer
    '
    Me.ProgressTransfer.Location = New System.Drawing.Point(12, 89)
    Me.ProgressTransfer.Name = "ProgressTransfer"
    Me.ProgressTransfer.Size = New System.Drawing.Size(458, 23)
    Me.ProgressTransfer.TabIndex = 7
    '
    'LabelStatus
    '
    Me.LabelStatus.AutoSize = True
    Me.LabelStatus.Location = New System.Drawing.Point(12, 115)
    Me.LabelStatus.Name = "LabelStatus"
    Me.LabelStatus.Size = New System.Drawing.Size(38, 13)
    Me.LabelStatus.TabIndex = 8
    Me.LabelStatus.Text = "Ready"
    '
    'ButtonImportSQL
    '
    Me.ButtonImportSQL.Location = New System.Drawing.Point(322, 150)
    Me.ButtonImportSQL.Name = "ButtonImportSQL"
    Me.ButtonImportSQL.Size = New System.Drawing.Size(148, 23)
    Me.ButtonImportSQL.TabIndex = 10
    Me.ButtonImportSQL.Text = "&Import SQL"
    Me.ButtonImportSQL.UseVisualStyleBackColor = True
    '
    'OpenFileDialog
    '
    Me.OpenFileDialog.FileName = "OpenFileDialog1"
    '
    'CheckTest
    '
    Me.CheckTest.AutoSize = True
    Me.CheckTest.Location = New System.Drawing.Point(12, 154)
    Me.CheckTest.Name = "CheckTest"
    Me.CheckTest.Size = New System.Drawing.Size(142, 17)
    Me.CheckTest.TabIndex = 11
    Me.CheckTest.Text = "Check for test updates..."
    Me.CheckTest.UseVisualStyleBackColor = True
    Me.CheckTest.Visible = False
    '
    'ButtonGetDB
    '
    Me.ButtonGetDB.Location = New System.Drawing.Point(322, 121)
    Me.ButtonGetDB.Name = "ButtonGetDB"
    Me.ButtonGetDB.Size = New System.Drawing.Size(148, 23)
    Me.ButtonGetDB.TabIndex = 12
    Me.ButtonGetDB.Text = "Get &DB File"
    Me.ButtonGetDB.UseVisualStyleBackColor = True
    Me.ButtonGetDB.Visible = False
    '
    'Picture
    '
    Me.Picture.Image = My.Resources.Resources.about1
    Me.Picture.Location = New System.Drawing.Point(15, 18)
    Me.Picture.Name = "Picture"
    Me.Picture.Size = New System.Drawing.Size(48, 48)
    Me.Picture.TabIndex = 9
    Me.Picture.TabStop = False
    '
    'CheckCustTest
    '
    Me.CheckCustTest.AutoSize = True
    Me.CheckCustTest.Location = New System.Drawing.Point(12, 177)
    Me.CheckCustTest.Name = "CheckCustTest"
    Me.CheckCustTest.Size = New System.Drawing.Size(188, 17)
    Me.CheckCustTest.TabIndex = 13
    Me.CheckCustTest.Text = "Check for customer test updates..."
    Me.CheckCustTest.UseVisualStyleBackColor = True
    Me.CheckCustTest.Visible = False
    '
    'FormMain
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(482, 204)
    Me.Controls.Add(Me.CheckCustTest)
    Me.Controls.Add(Me.ButtonGetDB)
    Me.Controls.Add(Me.CheckTest)
    Me.Controls.Add(Me.ButtonImportSQL)
    Me.Controls.Add(Me.Picture)
    Me.Controls.Add(Me.LabelStatus)
    Me.Controls.Add(Me.ProgressTransfer)
    Me.Controls.Add(Me.ButtonUpdate)
    Me.Controls.Add(Me.LabelSize)
    Me.Controls.Add(Me.LabelCV)
    Me.Controls.Add(Me.LabelIV)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FormMain"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Form1"
    CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents LabelIV As System.Windows.Forms.Label
  Friend WithEvents LabelCV As System.Windows.Forms.Label
  Friend WithEvents LabelSize As System.Windows.Forms.Label
  Friend WithEvents ButtonUpdate As System.Windows.Forms.Button
  Friend WithEvents ProgressTransfer As System.Windows.Forms.ProgressBar
  Friend WithEvents LabelStatus As System.Windows.Forms.Label
  Friend WithEvents Picture As System.Windows.Forms.PictureBox
  Friend WithEvents ButtonImportSQL As System.Windows.Forms.Button
  Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
  Friend WithEvents CheckTest As System.Windows.Forms.CheckBox
  Friend WithEvents ButtonGetDB As System.Windows.Forms.Button
  Friend WithEvents CheckCustTest As System.Windows.Forms.CheckBox

End Class
