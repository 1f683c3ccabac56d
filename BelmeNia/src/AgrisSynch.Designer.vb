<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AgrisSynch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AgrisSynch))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.CheckMerge = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonBrowseExport = New System.Windows.Forms.Button
        Me.TextFileExport = New System.Windows.Forms.TextBox
        Me.ButtonExport = New System.Windows.Forms.Button
        Me.GroupStatusUp = New System.Windows.Forms.GroupBox
        Me.LabelStatusUp = New System.Windows.Forms.Label
        Me.ProgressUp = New System.Windows.Forms.ProgressBar
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.DateTimeUpload = New System.Windows.Forms.DateTimePicker
        Me.RadioUploadDate = New System.Windows.Forms.RadioButton
        Me.RadioUploadSince = New System.Windows.Forms.RadioButton
        Me.RadioUploadAll = New System.Windows.Forms.RadioButton
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.RadioImportGeneral = New System.Windows.Forms.RadioButton
        Me.RadioImportContract = New System.Windows.Forms.RadioButton
        Me.RadioImportAll = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonBrowseImport = New System.Windows.Forms.Button
        Me.TextFileImport = New System.Windows.Forms.TextBox
        Me.ButtonImport = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LabelStatusDown = New System.Windows.Forms.Label
        Me.ProgressDown = New System.Windows.Forms.ProgressBar
        Me.ButtonDone = New System.Windows.Forms.Button
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupStatusUp.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(474, 313)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.CheckMerge)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.ButtonBrowseExport)
        Me.TabPage1.Controls.Add(Me.TextFileExport)
        Me.TabPage1.Controls.Add(Me.ButtonExport)
        Me.TabPage1.Controls.Add(Me.GroupStatusUp)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.DateTimeUpload)
        Me.TabPage1.Controls.Add(Me.RadioUploadDate)
        Me.TabPage1.Controls.Add(Me.RadioUploadSince)
        Me.TabPage1.Controls.Add(Me.RadioUploadAll)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(8)
        Me.TabPage1.Size = New System.Drawing.Size(466, 287)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Export"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'CheckMerge
        '
        Me.CheckMerge.AutoSize = True
        Me.CheckMerge.Checked = True
        Me.CheckMerge.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckMerge.Location = New System.Drawing.Point(103, 174)
        Me.CheckMerge.Name = "CheckMerge"
        Me.CheckMerge.Size = New System.Drawing.Size(136, 17)
        Me.CheckMerge.TabIndex = 16
        Me.CheckMerge.Text = "Mark tickets as merged"
        Me.CheckMerge.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Export file name"
        '
        'ButtonBrowseExport
        '
        Me.ButtonBrowseExport.Location = New System.Drawing.Point(339, 142)
        Me.ButtonBrowseExport.Name = "ButtonBrowseExport"
        Me.ButtonBrowseExport.Size = New System.Drawing.Size(24, 23)
        Me.ButtonBrowseExport.TabIndex = 14
        Me.ButtonBrowseExport.Text = "..."
        Me.ButtonBrowseExport.UseVisualStyleBackColor = True
        '
        'TextFileExport
        '
        Me.TextFileExport.Location = New System.Drawing.Point(22, 144)
        Me.TextFileExport.Name = "TextFileExport"
        Me.TextFileExport.Size = New System.Drawing.Size(311, 20)
        Me.TextFileExport.TabIndex = 13
        '
        'ButtonExport
        '
        Me.ButtonExport.Location = New System.Drawing.Point(22, 170)
        Me.ButtonExport.Name = "ButtonExport"
        Me.ButtonExport.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExport.TabIndex = 11
        Me.ButtonExport.Text = "&Export"
        Me.ButtonExport.UseVisualStyleBackColor = True
        '
        'GroupStatusUp
        '
        Me.GroupStatusUp.Controls.Add(Me.LabelStatusUp)
        Me.GroupStatusUp.Controls.Add(Me.ProgressUp)
        Me.GroupStatusUp.Location = New System.Drawing.Point(11, 199)
        Me.GroupStatusUp.Name = "GroupStatusUp"
        Me.GroupStatusUp.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupStatusUp.Size = New System.Drawing.Size(444, 77)
        Me.GroupStatusUp.TabIndex = 12
        Me.GroupStatusUp.TabStop = False
        Me.GroupStatusUp.Text = "Status"
        '
        'LabelStatusUp
        '
        Me.LabelStatusUp.AutoSize = True
        Me.LabelStatusUp.Location = New System.Drawing.Point(8, 27)
        Me.LabelStatusUp.Name = "LabelStatusUp"
        Me.LabelStatusUp.Size = New System.Drawing.Size(39, 13)
        Me.LabelStatusUp.TabIndex = 0
        Me.LabelStatusUp.Text = "Label1"
        '
        'ProgressUp
        '
        Me.ProgressUp.Location = New System.Drawing.Point(11, 43)
        Me.ProgressUp.Name = "ProgressUp"
        Me.ProgressUp.Size = New System.Drawing.Size(422, 23)
        Me.ProgressUp.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(407, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'DateTimeUpload
        '
        Me.DateTimeUpload.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimeUpload.Location = New System.Drawing.Point(22, 88)
        Me.DateTimeUpload.Name = "DateTimeUpload"
        Me.DateTimeUpload.Size = New System.Drawing.Size(89, 20)
        Me.DateTimeUpload.TabIndex = 7
        '
        'RadioUploadDate
        '
        Me.RadioUploadDate.AutoSize = True
        Me.RadioUploadDate.Location = New System.Drawing.Point(22, 42)
        Me.RadioUploadDate.Name = "RadioUploadDate"
        Me.RadioUploadDate.Size = New System.Drawing.Size(200, 17)
        Me.RadioUploadDate.TabIndex = 5
        Me.RadioUploadDate.TabStop = True
        Me.RadioUploadDate.Text = "Only Unmerged Tickets Created on..."
        Me.RadioUploadDate.UseVisualStyleBackColor = True
        '
        'RadioUploadSince
        '
        Me.RadioUploadSince.AutoSize = True
        Me.RadioUploadSince.Location = New System.Drawing.Point(22, 65)
        Me.RadioUploadSince.Name = "RadioUploadSince"
        Me.RadioUploadSince.Size = New System.Drawing.Size(165, 17)
        Me.RadioUploadSince.TabIndex = 6
        Me.RadioUploadSince.TabStop = True
        Me.RadioUploadSince.Text = "All Unmerged Tickets Since..."
        Me.RadioUploadSince.UseVisualStyleBackColor = True
        '
        'RadioUploadAll
        '
        Me.RadioUploadAll.AutoSize = True
        Me.RadioUploadAll.Checked = True
        Me.RadioUploadAll.Location = New System.Drawing.Point(22, 11)
        Me.RadioUploadAll.Name = "RadioUploadAll"
        Me.RadioUploadAll.Size = New System.Drawing.Size(126, 17)
        Me.RadioUploadAll.TabIndex = 4
        Me.RadioUploadAll.TabStop = True
        Me.RadioUploadAll.Text = "All Unmerged Tickets"
        Me.RadioUploadAll.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.RadioImportGeneral)
        Me.TabPage2.Controls.Add(Me.RadioImportContract)
        Me.TabPage2.Controls.Add(Me.RadioImportAll)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.ButtonBrowseImport)
        Me.TabPage2.Controls.Add(Me.TextFileImport)
        Me.TabPage2.Controls.Add(Me.ButtonImport)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(8)
        Me.TabPage2.Size = New System.Drawing.Size(466, 287)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Import"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'RadioImportGeneral
        '
        Me.RadioImportGeneral.AutoSize = True
        Me.RadioImportGeneral.Location = New System.Drawing.Point(22, 42)
        Me.RadioImportGeneral.Name = "RadioImportGeneral"
        Me.RadioImportGeneral.Size = New System.Drawing.Size(311, 17)
        Me.RadioImportGeneral.TabIndex = 23
        Me.RadioImportGeneral.TabStop = True
        Me.RadioImportGeneral.Text = "Import General Data (Accounts, Items, Tanks, NO Contracts)"
        Me.RadioImportGeneral.UseVisualStyleBackColor = True
        '
        'RadioImportContract
        '
        Me.RadioImportContract.AutoSize = True
        Me.RadioImportContract.Location = New System.Drawing.Point(22, 65)
        Me.RadioImportContract.Name = "RadioImportContract"
        Me.RadioImportContract.Size = New System.Drawing.Size(147, 17)
        Me.RadioImportContract.TabIndex = 24
        Me.RadioImportContract.TabStop = True
        Me.RadioImportContract.Text = "Import Only Contract Data"
        Me.RadioImportContract.UseVisualStyleBackColor = True
        '
        'RadioImportAll
        '
        Me.RadioImportAll.AutoSize = True
        Me.RadioImportAll.Checked = True
        Me.RadioImportAll.Location = New System.Drawing.Point(22, 11)
        Me.RadioImportAll.Name = "RadioImportAll"
        Me.RadioImportAll.Size = New System.Drawing.Size(94, 17)
        Me.RadioImportAll.TabIndex = 22
        Me.RadioImportAll.TabStop = True
        Me.RadioImportAll.Text = "Import All Data"
        Me.RadioImportAll.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 128)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Import Database"
        '
        'ButtonBrowseImport
        '
        Me.ButtonBrowseImport.Location = New System.Drawing.Point(339, 142)
        Me.ButtonBrowseImport.Name = "ButtonBrowseImport"
        Me.ButtonBrowseImport.Size = New System.Drawing.Size(24, 23)
        Me.ButtonBrowseImport.TabIndex = 20
        Me.ButtonBrowseImport.Text = "..."
        Me.ButtonBrowseImport.UseVisualStyleBackColor = True
        '
        'TextFileImport
        '
        Me.TextFileImport.Location = New System.Drawing.Point(22, 144)
        Me.TextFileImport.Name = "TextFileImport"
        Me.TextFileImport.Size = New System.Drawing.Size(311, 20)
        Me.TextFileImport.TabIndex = 19
        Me.TextFileImport.Text = "Z:\jdoe\fuelsys\fuelfiles.mdb"
        '
        'ButtonImport
        '
        Me.ButtonImport.Location = New System.Drawing.Point(22, 170)
        Me.ButtonImport.Name = "ButtonImport"
        Me.ButtonImport.Size = New System.Drawing.Size(75, 23)
        Me.ButtonImport.TabIndex = 17
        Me.ButtonImport.Text = "&Import"
        Me.ButtonImport.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelStatusDown)
        Me.GroupBox1.Controls.Add(Me.ProgressDown)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 199)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox1.Size = New System.Drawing.Size(444, 77)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Status"
        '
        'LabelStatusDown
        '
        Me.LabelStatusDown.AutoSize = True
        Me.LabelStatusDown.Location = New System.Drawing.Point(8, 27)
        Me.LabelStatusDown.Name = "LabelStatusDown"
        Me.LabelStatusDown.Size = New System.Drawing.Size(39, 13)
        Me.LabelStatusDown.TabIndex = 0
        Me.LabelStatusDown.Text = "Label1"
        '
        'ProgressDown
        '
        Me.ProgressDown.Location = New System.Drawing.Point(11, 43)
        Me.ProgressDown.Name = "ProgressDown"
        Me.ProgressDown.Size = New System.Drawing.Size(422, 23)
        Me.ProgressDown.TabIndex = 1
        '
        'ButtonDone
        '
        Me.ButtonDone.Location = New System.Drawing.Point(411, 331)
        Me.ButtonDone.Name = "ButtonDone"
        Me.ButtonDone.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDone.TabIndex = 1
        Me.ButtonDone.Text = "&Done"
        Me.ButtonDone.UseVisualStyleBackColor = True
        '
        'SaveFileDialog
        '
        '
        'OpenFileDialog
        '
        '
        'AgrisSynch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(498, 366)
        Me.Controls.Add(Me.ButtonDone)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AgrisSynch"
        Me.Text = "AgrisSynch"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupStatusUp.ResumeLayout(False)
        Me.GroupStatusUp.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ButtonDone As System.Windows.Forms.Button
    Friend WithEvents DateTimeUpload As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioUploadDate As System.Windows.Forms.RadioButton
    Friend WithEvents RadioUploadSince As System.Windows.Forms.RadioButton
    Friend WithEvents RadioUploadAll As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonExport As System.Windows.Forms.Button
    Friend WithEvents GroupStatusUp As System.Windows.Forms.GroupBox
    Friend WithEvents LabelStatusUp As System.Windows.Forms.Label
    Friend WithEvents ProgressUp As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonBrowseExport As System.Windows.Forms.Button
    Friend WithEvents TextFileExport As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents CheckMerge As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonBrowseImport As System.Windows.Forms.Button
    Friend WithEvents TextFileImport As System.Windows.Forms.TextBox
    Friend WithEvents ButtonImport As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelStatusDown As System.Windows.Forms.Label
    Friend WithEvents ProgressDown As System.Windows.Forms.ProgressBar
    Friend WithEvents RadioImportGeneral As System.Windows.Forms.RadioButton
    Friend WithEvents RadioImportContract As System.Windows.Forms.RadioButton
    Friend WithEvents RadioImportAll As System.Windows.Forms.RadioButton
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
End Class
