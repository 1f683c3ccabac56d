Imports BelmeNia
Namespace Global.Zuerst
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.Data = New System.Data.DataSet()
        Me.file_master = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataGridFiles = New System.Windows.Forms.DataGridView()
        Me.fm_filename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fm_version = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fm_assembly = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.PictureBox = New System.Windows.Forms.PictureBox()
        Me.LabelTitle = New System.Windows.Forms.Label()
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.LabelCopyright = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LabelMSD = New System.Windows.Forms.Label()
        Me.LabelVoD = New System.Windows.Forms.Label()
        Me.LabelCapacity = New System.Windows.Forms.Label()
        Me.LabelAccuracy = New System.Windows.Forms.Label()
        Me.LabelCoC = New System.Windows.Forms.Label()
        Me.LabelSerial = New System.Windows.Forms.Label()
        Me.LabelModel = New System.Windows.Forms.Label()
        Me.LabelManufacturerID = New System.Windows.Forms.Label()
        Me.LabelScaleInterface = New System.Windows.Forms.Label()
        Me.LabelCLC = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Scale_interfacesTableAdapter = New DataCache.LSDTableAdapters.scale_interfacesTableAdapter()
        Me.LSD = New DataCache.LSD()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.LabelLastUpdate = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.file_master, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridFiles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LSD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Data
        '
        Me.Data.DataSetName = "Data"
        Me.Data.Tables.AddRange(New System.Data.DataTable() {Me.file_master})
        '
        'file_master
        '
        Me.file_master.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3})
        Me.file_master.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"fm_filename"}, True)})
        Me.file_master.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1}
        Me.file_master.TableName = "file_master"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.ColumnName = "fm_filename"
        Me.DataColumn1.DefaultValue = ""
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "fm_version"
        Me.DataColumn2.DefaultValue = ""
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "fm_assembly"
        Me.DataColumn3.DefaultValue = ""
        '
        'DataGridFiles
        '
        Me.DataGridFiles.AllowUserToAddRows = False
        Me.DataGridFiles.AllowUserToDeleteRows = False
        Me.DataGridFiles.AutoGenerateColumns = False
        Me.DataGridFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridFiles.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fm_filename, Me.fm_version, Me.fm_assembly})
        Me.DataGridFiles.DataMember = "file_master"
        Me.DataGridFiles.DataSource = Me.Data
        Me.DataGridFiles.Location = New System.Drawing.Point(12, 12)
        Me.DataGridFiles.Name = "DataGridFiles"
        Me.DataGridFiles.ReadOnly = True
        Me.DataGridFiles.RowHeadersVisible = False
        Me.DataGridFiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridFiles.Size = New System.Drawing.Size(410, 176)
        Me.DataGridFiles.TabIndex = 5
        '
        'fm_filename
        '
        Me.fm_filename.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.fm_filename.DataPropertyName = "fm_filename"
        Me.fm_filename.HeaderText = "File"
        Me.fm_filename.Name = "fm_filename"
        Me.fm_filename.ReadOnly = True
        '
        'fm_version
        '
        Me.fm_version.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.fm_version.DataPropertyName = "fm_version"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.fm_version.DefaultCellStyle = DataGridViewCellStyle5
        Me.fm_version.FillWeight = 50.0!
        Me.fm_version.HeaderText = "Version"
        Me.fm_version.Name = "fm_version"
        Me.fm_version.ReadOnly = True
        '
        'fm_assembly
        '
        Me.fm_assembly.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.fm_assembly.DataPropertyName = "fm_assembly"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.fm_assembly.DefaultCellStyle = DataGridViewCellStyle6
        Me.fm_assembly.FillWeight = 50.0!
        Me.fm_assembly.HeaderText = "Assembly"
        Me.fm_assembly.Name = "fm_assembly"
        Me.fm_assembly.ReadOnly = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(378, 392)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 8
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'PictureBox
        '
        Me.PictureBox.Image = My.Resources.Resources.ASI_Small
        Me.PictureBox.Location = New System.Drawing.Point(12, 21)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(162, 50)
        Me.PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox.TabIndex = 2
        Me.PictureBox.TabStop = False
        '
        'LabelTitle
        '
        Me.LabelTitle.AutoSize = True
        Me.LabelTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTitle.Location = New System.Drawing.Point(189, 12)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Size = New System.Drawing.Size(158, 25)
        Me.LabelTitle.TabIndex = 0
        Me.LabelTitle.Text = "BelmeNia"
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = True
        Me.LabelVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersion.Location = New System.Drawing.Point(191, 46)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(80, 24)
        Me.LabelVersion.TabIndex = 1
        Me.LabelVersion.Text = "Version:"
        '
        'LabelCopyright
        '
        Me.LabelCopyright.AutoSize = True
        Me.LabelCopyright.Location = New System.Drawing.Point(246, 101)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(82, 13)
        Me.LabelCopyright.TabIndex = 2
        Me.LabelCopyright.Text = "© COPYRIGHT"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 345)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(346, 70)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = resources.GetString("Label2.Text")
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Grain Scale Interface:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Manufacturer ID:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Model Designation:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(114, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Serial Number && Prefix:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 79)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Certificate of Conformance:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Accuracy Class:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 105)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Nominal Capacity:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 118)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Value of Division:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 131)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(129, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Maximum Scale Divisions:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LabelMSD
        '
        Me.LabelMSD.AutoSize = True
        Me.LabelMSD.Location = New System.Drawing.Point(189, 131)
        Me.LabelMSD.Name = "LabelMSD"
        Me.LabelMSD.Size = New System.Drawing.Size(22, 13)
        Me.LabelMSD.TabIndex = 26
        Me.LabelMSD.Text = "NA"
        '
        'LabelVoD
        '
        Me.LabelVoD.AutoSize = True
        Me.LabelVoD.Location = New System.Drawing.Point(189, 118)
        Me.LabelVoD.Name = "LabelVoD"
        Me.LabelVoD.Size = New System.Drawing.Size(22, 13)
        Me.LabelVoD.TabIndex = 25
        Me.LabelVoD.Text = "NA"
        '
        'LabelCapacity
        '
        Me.LabelCapacity.AutoSize = True
        Me.LabelCapacity.Location = New System.Drawing.Point(189, 105)
        Me.LabelCapacity.Name = "LabelCapacity"
        Me.LabelCapacity.Size = New System.Drawing.Size(22, 13)
        Me.LabelCapacity.TabIndex = 24
        Me.LabelCapacity.Text = "NA"
        '
        'LabelAccuracy
        '
        Me.LabelAccuracy.AutoSize = True
        Me.LabelAccuracy.Location = New System.Drawing.Point(189, 92)
        Me.LabelAccuracy.Name = "LabelAccuracy"
        Me.LabelAccuracy.Size = New System.Drawing.Size(22, 13)
        Me.LabelAccuracy.TabIndex = 23
        Me.LabelAccuracy.Text = "NA"
        '
        'LabelCoC
        '
        Me.LabelCoC.AutoSize = True
        Me.LabelCoC.Location = New System.Drawing.Point(189, 79)
        Me.LabelCoC.Name = "LabelCoC"
        Me.LabelCoC.Size = New System.Drawing.Size(22, 13)
        Me.LabelCoC.TabIndex = 22
        Me.LabelCoC.Text = "NA"
        '
        'LabelSerial
        '
        Me.LabelSerial.AutoSize = True
        Me.LabelSerial.Location = New System.Drawing.Point(189, 66)
        Me.LabelSerial.Name = "LabelSerial"
        Me.LabelSerial.Size = New System.Drawing.Size(22, 13)
        Me.LabelSerial.TabIndex = 21
        Me.LabelSerial.Text = "NA"
        '
        'LabelModel
        '
        Me.LabelModel.AutoSize = True
        Me.LabelModel.Location = New System.Drawing.Point(189, 53)
        Me.LabelModel.Name = "LabelModel"
        Me.LabelModel.Size = New System.Drawing.Size(22, 13)
        Me.LabelModel.TabIndex = 20
        Me.LabelModel.Text = "NA"
        '
        'LabelManufacturerID
        '
        Me.LabelManufacturerID.AutoSize = True
        Me.LabelManufacturerID.Location = New System.Drawing.Point(189, 40)
        Me.LabelManufacturerID.Name = "LabelManufacturerID"
        Me.LabelManufacturerID.Size = New System.Drawing.Size(22, 13)
        Me.LabelManufacturerID.TabIndex = 19
        Me.LabelManufacturerID.Text = "NA"
        '
        'LabelScaleInterface
        '
        Me.LabelScaleInterface.AutoSize = True
        Me.LabelScaleInterface.Location = New System.Drawing.Point(189, 18)
        Me.LabelScaleInterface.Name = "LabelScaleInterface"
        Me.LabelScaleInterface.Size = New System.Drawing.Size(116, 13)
        Me.LabelScaleInterface.TabIndex = 27
        Me.LabelScaleInterface.Text = "Installed / Not Installed"
        '
        'LabelCLC
        '
        Me.LabelCLC.AutoSize = True
        Me.LabelCLC.Location = New System.Drawing.Point(189, 144)
        Me.LabelCLC.Name = "LabelCLC"
        Me.LabelCLC.Size = New System.Drawing.Size(22, 13)
        Me.LabelCLC.TabIndex = 29
        Me.LabelCLC.Text = "NA"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 144)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(30, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "CLC:"
        '
        'Scale_interfacesTableAdapter
        '
        Me.Scale_interfacesTableAdapter.ClearBeforeFill = True
        '
        'LSD
        '
        Me.LSD.DataSetName = "LSD"
        Me.LSD.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(11, 104)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(442, 238)
        Me.TabControl1.TabIndex = 30
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridFiles)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(9)
        Me.TabPage1.Size = New System.Drawing.Size(434, 212)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Product Versions"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.LabelCLC)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.LabelCoC)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.LabelAccuracy)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.LabelSerial)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.LabelCapacity)
        Me.TabPage2.Controls.Add(Me.LabelManufacturerID)
        Me.TabPage2.Controls.Add(Me.LabelScaleInterface)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.LabelModel)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.LabelVoD)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.LabelMSD)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(9)
        Me.TabPage2.Size = New System.Drawing.Size(434, 212)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "W&M Compliance"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'LabelLastUpdate
        '
        Me.LabelLastUpdate.AutoSize = True
        Me.LabelLastUpdate.Location = New System.Drawing.Point(12, 88)
        Me.LabelLastUpdate.Name = "LabelLastUpdate"
        Me.LabelLastUpdate.Size = New System.Drawing.Size(77, 13)
        Me.LabelLastUpdate.TabIndex = 31
        Me.LabelLastUpdate.Text = "Last Updated: "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(398, 359)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 13)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "X"
        '
        'About
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(466, 435)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelLastUpdate)
        Me.Controls.Add(Me.LabelCopyright)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelVersion)
        Me.Controls.Add(Me.LabelTitle)
        Me.Controls.Add(Me.PictureBox)
        Me.Controls.Add(Me.ButtonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.file_master, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridFiles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LSD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Data As DataSet
    Friend WithEvents file_master As DataTable
    Friend WithEvents DataColumn1 As DataColumn
    Friend WithEvents DataColumn2 As DataColumn
    Friend WithEvents DataGridFiles As DataGridView
    Friend WithEvents ButtonOK As Button
    Friend WithEvents PictureBox As PictureBox
    Friend WithEvents LabelTitle As Label
    Friend WithEvents LabelVersion As Label
    Friend WithEvents LabelCopyright As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents LabelMSD As Label
    Friend WithEvents LabelVoD As Label
    Friend WithEvents LabelCapacity As Label
    Friend WithEvents LabelAccuracy As Label
    Friend WithEvents LabelCoC As Label
    Friend WithEvents LabelSerial As Label
    Friend WithEvents LabelModel As Label
    Friend WithEvents LabelManufacturerID As Label
    Friend WithEvents LabelScaleInterface As Label
    Friend WithEvents LabelCLC As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents DataColumn3 As DataColumn
    Friend WithEvents fm_filename As DataGridViewTextBoxColumn
    Friend WithEvents fm_version As DataGridViewTextBoxColumn
    Friend WithEvents fm_assembly As DataGridViewTextBoxColumn
    Friend WithEvents Scale_interfacesTableAdapter As DataCache.LSDTableAdapters.scale_interfacesTableAdapter
    Friend WithEvents LSD As DataCache.LSD
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents LabelLastUpdate As Label
    Friend WithEvents Label1 As Label
End Class
End Namespace
