<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class newLCSetup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CheckNewLC = New System.Windows.Forms.CheckBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.GroupLC = New System.Windows.Forms.GroupBox()
        Me.GroupLCThermal = New System.Windows.Forms.GroupBox()
        Me.CheckLCThermal = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextThermalLineFeeds = New System.Windows.Forms.TextBox()
        Me.TextThermalCopies = New System.Windows.Forms.TextBox()
        Me.CheckOkidata = New System.Windows.Forms.CheckBox()
        Me.CheckPrintCompany = New System.Windows.Forms.CheckBox()
        Me.ButtonConfigureLC = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboLCQty = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ComboLCMeters = New System.Windows.Forms.ComboBox()
        Me.CheckLCPrint = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextCPUSpeed = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboTimeout = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboRetries = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboTXEnabled = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBaudSearch = New System.Windows.Forms.ComboBox()
        Me.LinkTestMidcomPort = New System.Windows.Forms.LinkLabel()
        Me.ComboMidcomComm = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ComboMidcomBaud = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupLC.SuspendLayout()
        Me.GroupLCThermal.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckNewLC
        '
        Me.CheckNewLC.AutoSize = True
        Me.CheckNewLC.Location = New System.Drawing.Point(295, 175)
        Me.CheckNewLC.Name = "CheckNewLC"
        Me.CheckNewLC.Size = New System.Drawing.Size(64, 17)
        Me.CheckNewLC.TabIndex = 11
        Me.CheckNewLC.Text = "New LC"
        Me.CheckNewLC.UseVisualStyleBackColor = True
        Me.CheckNewLC.Visible = False
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(733, 181)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 10
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'GroupLC
        '
        Me.GroupLC.Controls.Add(Me.GroupLCThermal)
        Me.GroupLC.Controls.Add(Me.CheckOkidata)
        Me.GroupLC.Controls.Add(Me.CheckNewLC)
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
        Me.GroupLC.TabIndex = 9
        Me.GroupLC.TabStop = False
        Me.GroupLC.Text = "Settings"
        '
        'GroupLCThermal
        '
        Me.GroupLCThermal.Controls.Add(Me.CheckLCThermal)
        Me.GroupLCThermal.Controls.Add(Me.Label6)
        Me.GroupLCThermal.Controls.Add(Me.Label7)
        Me.GroupLCThermal.Controls.Add(Me.TextThermalLineFeeds)
        Me.GroupLCThermal.Controls.Add(Me.TextThermalCopies)
        Me.GroupLCThermal.Enabled = False
        Me.GroupLCThermal.Location = New System.Drawing.Point(194, 20)
        Me.GroupLCThermal.Name = "GroupLCThermal"
        Me.GroupLCThermal.Size = New System.Drawing.Size(148, 101)
        Me.GroupLCThermal.TabIndex = 12
        Me.GroupLCThermal.TabStop = False
        Me.GroupLCThermal.Text = "LC Thermal Settings"
        '
        'CheckLCThermal
        '
        Me.CheckLCThermal.AutoSize = True
        Me.CheckLCThermal.Location = New System.Drawing.Point(24, 23)
        Me.CheckLCThermal.Name = "CheckLCThermal"
        Me.CheckLCThermal.Size = New System.Drawing.Size(119, 17)
        Me.CheckLCThermal.TabIndex = 13
        Me.CheckLCThermal.Text = "Use Thermal Printer"
        Me.CheckLCThermal.UseVisualStyleBackColor = True
        Me.CheckLCThermal.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(21, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Line Feeds:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(21, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Copies:"
        '
        'TextThermalLineFeeds
        '
        Me.TextThermalLineFeeds.Location = New System.Drawing.Point(89, 69)
        Me.TextThermalLineFeeds.Name = "TextThermalLineFeeds"
        Me.TextThermalLineFeeds.Size = New System.Drawing.Size(53, 20)
        Me.TextThermalLineFeeds.TabIndex = 12
        Me.TextThermalLineFeeds.Text = "2"
        '
        'TextThermalCopies
        '
        Me.TextThermalCopies.Location = New System.Drawing.Point(89, 43)
        Me.TextThermalCopies.Name = "TextThermalCopies"
        Me.TextThermalCopies.Size = New System.Drawing.Size(53, 20)
        Me.TextThermalCopies.TabIndex = 11
        Me.TextThermalCopies.Text = "1"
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
        Me.ButtonConfigureLC.Text = "Test Nodes"
        Me.ButtonConfigureLC.UseVisualStyleBackColor = True
        Me.ButtonConfigureLC.Visible = False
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextCPUSpeed)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ComboTimeout)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ComboRetries)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.ComboTXEnabled)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboBaudSearch)
        Me.GroupBox1.Controls.Add(Me.LinkTestMidcomPort)
        Me.GroupBox1.Controls.Add(Me.ComboMidcomComm)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.ComboMidcomBaud)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Location = New System.Drawing.Point(388, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 145)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "New Settings"
        '
        'TextCPUSpeed
        '
        Me.TextCPUSpeed.Location = New System.Drawing.Point(289, 103)
        Me.TextCPUSpeed.MaxLength = 5
        Me.TextCPUSpeed.Name = "TextCPUSpeed"
        Me.TextCPUSpeed.ReadOnly = True
        Me.TextCPUSpeed.Size = New System.Drawing.Size(40, 20)
        Me.TextCPUSpeed.TabIndex = 27
        Me.TextCPUSpeed.Text = "2096"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(188, 107)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "CPU Speed (Mhz):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Timeout (ms):"
        '
        'ComboTimeout
        '
        Me.ComboTimeout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTimeout.FormattingEnabled = True
        Me.ComboTimeout.Items.AddRange(New Object() {"", "80", "100", "200"})
        Me.ComboTimeout.Location = New System.Drawing.Point(88, 100)
        Me.ComboTimeout.Name = "ComboTimeout"
        Me.ComboTimeout.Size = New System.Drawing.Size(94, 21)
        Me.ComboTimeout.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(188, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Retries:"
        '
        'ComboRetries
        '
        Me.ComboRetries.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRetries.FormattingEnabled = True
        Me.ComboRetries.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.ComboRetries.Location = New System.Drawing.Point(265, 72)
        Me.ComboRetries.Name = "ComboRetries"
        Me.ComboRetries.Size = New System.Drawing.Size(94, 21)
        Me.ComboRetries.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(188, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Tx Enable:"
        '
        'ComboTXEnabled
        '
        Me.ComboTXEnabled.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTXEnabled.FormattingEnabled = True
        Me.ComboTXEnabled.Items.AddRange(New Object() {"None", "!RTS", "RTS", "!DTR", "DTR", "!RTS!DTR", "RTSDTR"})
        Me.ComboTXEnabled.Location = New System.Drawing.Point(265, 43)
        Me.ComboTXEnabled.Name = "ComboTXEnabled"
        Me.ComboTXEnabled.Size = New System.Drawing.Size(94, 21)
        Me.ComboTXEnabled.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Baud Search:"
        '
        'ComboBaudSearch
        '
        Me.ComboBaudSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBaudSearch.FormattingEnabled = True
        Me.ComboBaudSearch.Items.AddRange(New Object() {"No", "Yes"})
        Me.ComboBaudSearch.Location = New System.Drawing.Point(88, 73)
        Me.ComboBaudSearch.Name = "ComboBaudSearch"
        Me.ComboBaudSearch.Size = New System.Drawing.Size(94, 21)
        Me.ComboBaudSearch.TabIndex = 19
        '
        'LinkTestMidcomPort
        '
        Me.LinkTestMidcomPort.AutoSize = True
        Me.LinkTestMidcomPort.Location = New System.Drawing.Point(188, 22)
        Me.LinkTestMidcomPort.Name = "LinkTestMidcomPort"
        Me.LinkTestMidcomPort.Size = New System.Drawing.Size(102, 13)
        Me.LinkTestMidcomPort.TabIndex = 15
        Me.LinkTestMidcomPort.TabStop = True
        Me.LinkTestMidcomPort.Text = "Test Port Availability"
        '
        'ComboMidcomComm
        '
        Me.ComboMidcomComm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMidcomComm.FormattingEnabled = True
        Me.ComboMidcomComm.Location = New System.Drawing.Point(88, 19)
        Me.ComboMidcomComm.Name = "ComboMidcomComm"
        Me.ComboMidcomComm.Size = New System.Drawing.Size(94, 21)
        Me.ComboMidcomComm.TabIndex = 14
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(11, 49)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(61, 13)
        Me.Label26.TabIndex = 16
        Me.Label26.Text = "Baud Rate:"
        '
        'ComboMidcomBaud
        '
        Me.ComboMidcomBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMidcomBaud.FormattingEnabled = True
        Me.ComboMidcomBaud.Location = New System.Drawing.Point(88, 46)
        Me.ComboMidcomBaud.Name = "ComboMidcomBaud"
        Me.ComboMidcomBaud.Size = New System.Drawing.Size(94, 21)
        Me.ComboMidcomBaud.TabIndex = 17
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(11, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(61, 13)
        Me.Label27.TabIndex = 13
        Me.Label27.Text = "Comm Port:"
        '
        'newLCSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(823, 228)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupLC)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "newLCSetup"
        Me.Text = "New LC Setup"
        Me.GroupLC.ResumeLayout(False)
        Me.GroupLC.PerformLayout()
        Me.GroupLCThermal.ResumeLayout(False)
        Me.GroupLCThermal.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CheckNewLC As CheckBox
    Friend WithEvents ButtonOK As Button
    Friend WithEvents GroupLC As GroupBox
    Friend WithEvents CheckOkidata As CheckBox
    Friend WithEvents CheckPrintCompany As CheckBox
    Friend WithEvents ButtonConfigureLC As Button
    Friend WithEvents Label28 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents ComboLCQty As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents ComboLCMeters As ComboBox
    Friend WithEvents CheckLCPrint As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents LinkTestMidcomPort As LinkLabel
    Friend WithEvents ComboMidcomComm As ComboBox
    Friend WithEvents Label26 As Label
    Friend WithEvents ComboMidcomBaud As ComboBox
    Friend WithEvents Label27 As Label
    Friend WithEvents TextCPUSpeed As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboTimeout As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboRetries As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboTXEnabled As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBaudSearch As ComboBox
    Friend WithEvents GroupLCThermal As GroupBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TextThermalLineFeeds As TextBox
    Friend WithEvents TextThermalCopies As TextBox
    Friend WithEvents CheckLCThermal As CheckBox
End Class
