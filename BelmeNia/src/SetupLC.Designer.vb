<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupLC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetupLC))
        Me.GroupLC = New System.Windows.Forms.GroupBox()
        Me.CheckOkidata = New System.Windows.Forms.CheckBox()
        Me.CheckPrintCompany = New System.Windows.Forms.CheckBox()
        Me.ButtonConfigureLC = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboLCQty = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ComboLCMeters = New System.Windows.Forms.ComboBox()
        Me.CheckLCPrint = New System.Windows.Forms.CheckBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.CheckNewLC = New System.Windows.Forms.CheckBox()
        Me.ButtonTest = New System.Windows.Forms.Button()
        Me.GroupLC.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupLC
        '
        Me.GroupLC.Controls.Add(Me.CheckOkidata)
        Me.GroupLC.Controls.Add(Me.CheckPrintCompany)
        Me.GroupLC.Controls.Add(Me.ButtonConfigureLC)
        Me.GroupLC.Controls.Add(Me.Label28)
        Me.GroupLC.Controls.Add(Me.Label14)
        Me.GroupLC.Controls.Add(Me.ComboLCQty)
        Me.GroupLC.Controls.Add(Me.Label13)
        Me.GroupLC.Controls.Add(Me.ComboLCMeters)
        Me.GroupLC.Controls.Add(Me.CheckLCPrint)
        Me.GroupLC.Location = New System.Drawing.Point(12, 12)
        Me.GroupLC.Name = "GroupLC"
        Me.GroupLC.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupLC.Size = New System.Drawing.Size(370, 203)
        Me.GroupLC.TabIndex = 1
        Me.GroupLC.TabStop = False
        Me.GroupLC.Text = "Settings"
        '
        'CheckOkidata
        '
        Me.CheckOkidata.AutoSize = True
        Me.CheckOkidata.Location = New System.Drawing.Point(135, 129)
        Me.CheckOkidata.Name = "CheckOkidata"
        Me.CheckOkidata.Size = New System.Drawing.Size(100, 17)
        Me.CheckOkidata.TabIndex = 8
        Me.CheckOkidata.Text = "OkiData ML18x"
        Me.CheckOkidata.UseVisualStyleBackColor = True
        Me.CheckOkidata.Visible = False
        '
        'CheckPrintCompany
        '
        Me.CheckPrintCompany.AutoSize = True
        Me.CheckPrintCompany.Location = New System.Drawing.Point(14, 175)
        Me.CheckPrintCompany.Name = "CheckPrintCompany"
        Me.CheckPrintCompany.Size = New System.Drawing.Size(230, 17)
        Me.CheckPrintCompany.TabIndex = 7
        Me.CheckPrintCompany.Text = "Print company name and address in header"
        Me.CheckPrintCompany.UseVisualStyleBackColor = True
        '
        'ButtonConfigureLC
        '
        Me.ButtonConfigureLC.Location = New System.Drawing.Point(93, 89)
        Me.ButtonConfigureLC.Name = "ButtonConfigureLC"
        Me.ButtonConfigureLC.Size = New System.Drawing.Size(75, 23)
        Me.ButtonConfigureLC.TabIndex = 6
        Me.ButtonConfigureLC.Text = "Configure"
        Me.ButtonConfigureLC.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.DimGray
        Me.Label28.Location = New System.Drawing.Point(11, 149)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(320, 13)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "If the LC Printer is unavailable, invoices will print to a system printer" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 54)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Quantity Type:"
        '
        'ComboLCQty
        '
        Me.ComboLCQty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLCQty.FormattingEnabled = True
        Me.ComboLCQty.Items.AddRange(New Object() {"Gross", "Net"})
        Me.ComboLCQty.Location = New System.Drawing.Point(93, 51)
        Me.ComboLCQty.Name = "ComboLCQty"
        Me.ComboLCQty.Size = New System.Drawing.Size(75, 21)
        Me.ComboLCQty.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(11, 27)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Meters:"
        '
        'ComboLCMeters
        '
        Me.ComboLCMeters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLCMeters.FormattingEnabled = True
        Me.ComboLCMeters.Items.AddRange(New Object() {"1", "2"})
        Me.ComboLCMeters.Location = New System.Drawing.Point(93, 24)
        Me.ComboLCMeters.Name = "ComboLCMeters"
        Me.ComboLCMeters.Size = New System.Drawing.Size(75, 21)
        Me.ComboLCMeters.TabIndex = 1
        '
        'CheckLCPrint
        '
        Me.CheckLCPrint.AutoSize = True
        Me.CheckLCPrint.Location = New System.Drawing.Point(14, 129)
        Me.CheckLCPrint.Name = "CheckLCPrint"
        Me.CheckLCPrint.Size = New System.Drawing.Size(94, 17)
        Me.CheckLCPrint.TabIndex = 4
        Me.CheckLCPrint.Text = "Use LC Printer"
        Me.CheckLCPrint.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(307, 221)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'CheckNewLC
        '
        Me.CheckNewLC.AutoSize = True
        Me.CheckNewLC.Location = New System.Drawing.Point(26, 225)
        Me.CheckNewLC.Name = "CheckNewLC"
        Me.CheckNewLC.Size = New System.Drawing.Size(64, 17)
        Me.CheckNewLC.TabIndex = 8
        Me.CheckNewLC.Text = "New LC"
        Me.CheckNewLC.UseVisualStyleBackColor = True
        Me.CheckNewLC.Visible = False
        '
        'ButtonTest
        '
        Me.ButtonTest.Location = New System.Drawing.Point(147, 221)
        Me.ButtonTest.Name = "ButtonTest"
        Me.ButtonTest.Size = New System.Drawing.Size(75, 23)
        Me.ButtonTest.TabIndex = 9
        Me.ButtonTest.Text = "&Test"
        Me.ButtonTest.UseVisualStyleBackColor = True
        Me.ButtonTest.Visible = False
        '
        'SetupLC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(394, 256)
        Me.Controls.Add(Me.ButtonTest)
        Me.Controls.Add(Me.CheckNewLC)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupLC)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetupLC"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LC Setup"
        Me.GroupLC.ResumeLayout(False)
        Me.GroupLC.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupLC As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonConfigureLC As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboLCQty As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboLCMeters As System.Windows.Forms.ComboBox
    Friend WithEvents CheckLCPrint As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents CheckPrintCompany As CheckBox
    Friend WithEvents CheckNewLC As CheckBox
    Friend WithEvents CheckOkidata As CheckBox
    Friend WithEvents ButtonTest As Button
End Class
