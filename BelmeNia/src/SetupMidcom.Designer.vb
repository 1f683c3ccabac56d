<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupMidcom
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetupMidcom))
        Me.GroupMidcom2 = New System.Windows.Forms.GroupBox()
        Me.CheckSendMeterBlock = New System.Windows.Forms.CheckBox()
        Me.CheckSlimBillTo = New System.Windows.Forms.CheckBox()
        Me.CheckMidcomPA15 = New System.Windows.Forms.CheckBox()
        Me.CheckMidcomPrintSiteAddress = New System.Windows.Forms.CheckBox()
        Me.CheckLogMidcomData = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboInterface = New System.Windows.Forms.ComboBox()
        Me.CheckMidcomPrint = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ComboMidcomQty = New System.Windows.Forms.ComboBox()
        Me.CheckMidcomPrintLineItems = New System.Windows.Forms.CheckBox()
        Me.CheckMidcomPrintAddress = New System.Windows.Forms.CheckBox()
        Me.CheckMidcomPrintCompany = New System.Windows.Forms.CheckBox()
        Me.GroupMidcom1 = New System.Windows.Forms.GroupBox()
        Me.LinkTestMidcomPort = New System.Windows.Forms.LinkLabel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextMidcomBuffer = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ComboMidcomBaud = New System.Windows.Forms.ComboBox()
        Me.ComboMidcomComm = New System.Windows.Forms.ComboBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.CheckDeliveryValidation = New System.Windows.Forms.CheckBox()
        Me.GroupMidcom2.SuspendLayout()
        Me.GroupMidcom1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupMidcom2
        '
        Me.GroupMidcom2.Controls.Add(Me.CheckDeliveryValidation)
        Me.GroupMidcom2.Controls.Add(Me.CheckSendMeterBlock)
        Me.GroupMidcom2.Controls.Add(Me.CheckSlimBillTo)
        Me.GroupMidcom2.Controls.Add(Me.CheckMidcomPA15)
        Me.GroupMidcom2.Controls.Add(Me.CheckMidcomPrintSiteAddress)
        Me.GroupMidcom2.Controls.Add(Me.CheckLogMidcomData)
        Me.GroupMidcom2.Controls.Add(Me.Label1)
        Me.GroupMidcom2.Controls.Add(Me.ComboInterface)
        Me.GroupMidcom2.Controls.Add(Me.CheckMidcomPrint)
        Me.GroupMidcom2.Controls.Add(Me.Label36)
        Me.GroupMidcom2.Controls.Add(Me.ComboMidcomQty)
        Me.GroupMidcom2.Controls.Add(Me.CheckMidcomPrintLineItems)
        Me.GroupMidcom2.Controls.Add(Me.CheckMidcomPrintAddress)
        Me.GroupMidcom2.Controls.Add(Me.CheckMidcomPrintCompany)
        Me.GroupMidcom2.Location = New System.Drawing.Point(12, 122)
        Me.GroupMidcom2.Name = "GroupMidcom2"
        Me.GroupMidcom2.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupMidcom2.Size = New System.Drawing.Size(345, 282)
        Me.GroupMidcom2.TabIndex = 1
        Me.GroupMidcom2.TabStop = False
        Me.GroupMidcom2.Text = "Settings"
        '
        'CheckSendMeterBlock
        '
        Me.CheckSendMeterBlock.AutoSize = True
        Me.CheckSendMeterBlock.Location = New System.Drawing.Point(169, 203)
        Me.CheckSendMeterBlock.Name = "CheckSendMeterBlock"
        Me.CheckSendMeterBlock.Size = New System.Drawing.Size(157, 17)
        Me.CheckSendMeterBlock.TabIndex = 12
        Me.CheckSendMeterBlock.Text = "Send Meter Block to iSeries"
        Me.CheckSendMeterBlock.UseVisualStyleBackColor = True
        Me.CheckSendMeterBlock.Visible = False
        '
        'CheckSlimBillTo
        '
        Me.CheckSlimBillTo.AutoSize = True
        Me.CheckSlimBillTo.Location = New System.Drawing.Point(11, 180)
        Me.CheckSlimBillTo.Name = "CheckSlimBillTo"
        Me.CheckSlimBillTo.Size = New System.Drawing.Size(189, 17)
        Me.CheckSlimBillTo.TabIndex = 11
        Me.CheckSlimBillTo.Text = "Print Summarized Delivery Address"
        Me.CheckSlimBillTo.UseVisualStyleBackColor = True
        '
        'CheckMidcomPA15
        '
        Me.CheckMidcomPA15.AutoSize = True
        Me.CheckMidcomPA15.Location = New System.Drawing.Point(169, 228)
        Me.CheckMidcomPA15.Name = "CheckMidcomPA15"
        Me.CheckMidcomPA15.Size = New System.Drawing.Size(92, 17)
        Me.CheckMidcomPA15.TabIndex = 10
        Me.CheckMidcomPA15.Text = "Midcom PA15"
        Me.CheckMidcomPA15.UseVisualStyleBackColor = True
        Me.CheckMidcomPA15.Visible = False
        '
        'CheckMidcomPrintSiteAddress
        '
        Me.CheckMidcomPrintSiteAddress.AutoSize = True
        Me.CheckMidcomPrintSiteAddress.Location = New System.Drawing.Point(11, 203)
        Me.CheckMidcomPrintSiteAddress.Name = "CheckMidcomPrintSiteAddress"
        Me.CheckMidcomPrintSiteAddress.Size = New System.Drawing.Size(109, 17)
        Me.CheckMidcomPrintSiteAddress.TabIndex = 9
        Me.CheckMidcomPrintSiteAddress.Text = "Print Site Address"
        Me.CheckMidcomPrintSiteAddress.UseVisualStyleBackColor = True
        '
        'CheckLogMidcomData
        '
        Me.CheckLogMidcomData.AutoSize = True
        Me.CheckLogMidcomData.Location = New System.Drawing.Point(11, 228)
        Me.CheckLogMidcomData.Name = "CheckLogMidcomData"
        Me.CheckLogMidcomData.Size = New System.Drawing.Size(110, 17)
        Me.CheckLogMidcomData.TabIndex = 8
        Me.CheckLogMidcomData.Text = "Log Midcom Data"
        Me.CheckLogMidcomData.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Model:"
        '
        'ComboInterface
        '
        Me.ComboInterface.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboInterface.FormattingEnabled = True
        Me.ComboInterface.Items.AddRange(New Object() {"Smartlink", "MID:COM 8000", "eCount"})
        Me.ComboInterface.Location = New System.Drawing.Point(132, 24)
        Me.ComboInterface.Name = "ComboInterface"
        Me.ComboInterface.Size = New System.Drawing.Size(94, 21)
        Me.ComboInterface.TabIndex = 1
        '
        'CheckMidcomPrint
        '
        Me.CheckMidcomPrint.AutoSize = True
        Me.CheckMidcomPrint.Location = New System.Drawing.Point(11, 87)
        Me.CheckMidcomPrint.Name = "CheckMidcomPrint"
        Me.CheckMidcomPrint.Size = New System.Drawing.Size(128, 17)
        Me.CheckMidcomPrint.TabIndex = 4
        Me.CheckMidcomPrint.Text = "Use MID:COM Printer"
        Me.CheckMidcomPrint.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(11, 54)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(76, 13)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Quantity Type:"
        '
        'ComboMidcomQty
        '
        Me.ComboMidcomQty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMidcomQty.FormattingEnabled = True
        Me.ComboMidcomQty.Items.AddRange(New Object() {"Gross", "Net"})
        Me.ComboMidcomQty.Location = New System.Drawing.Point(132, 51)
        Me.ComboMidcomQty.Name = "ComboMidcomQty"
        Me.ComboMidcomQty.Size = New System.Drawing.Size(94, 21)
        Me.ComboMidcomQty.TabIndex = 3
        '
        'CheckMidcomPrintLineItems
        '
        Me.CheckMidcomPrintLineItems.AutoSize = True
        Me.CheckMidcomPrintLineItems.Location = New System.Drawing.Point(11, 156)
        Me.CheckMidcomPrintLineItems.Name = "CheckMidcomPrintLineItems"
        Me.CheckMidcomPrintLineItems.Size = New System.Drawing.Size(268, 17)
        Me.CheckMidcomPrintLineItems.TabIndex = 7
        Me.CheckMidcomPrintLineItems.Text = "Print line item detail (description, quantity, unit price)"
        Me.CheckMidcomPrintLineItems.UseVisualStyleBackColor = True
        '
        'CheckMidcomPrintAddress
        '
        Me.CheckMidcomPrintAddress.AutoSize = True
        Me.CheckMidcomPrintAddress.Location = New System.Drawing.Point(11, 133)
        Me.CheckMidcomPrintAddress.Name = "CheckMidcomPrintAddress"
        Me.CheckMidcomPrintAddress.Size = New System.Drawing.Size(285, 17)
        Me.CheckMidcomPrintAddress.TabIndex = 6
        Me.CheckMidcomPrintAddress.Text = "Print customer name in header (account always shows)"
        Me.CheckMidcomPrintAddress.UseVisualStyleBackColor = True
        '
        'CheckMidcomPrintCompany
        '
        Me.CheckMidcomPrintCompany.AutoSize = True
        Me.CheckMidcomPrintCompany.Location = New System.Drawing.Point(11, 110)
        Me.CheckMidcomPrintCompany.Name = "CheckMidcomPrintCompany"
        Me.CheckMidcomPrintCompany.Size = New System.Drawing.Size(230, 17)
        Me.CheckMidcomPrintCompany.TabIndex = 5
        Me.CheckMidcomPrintCompany.Text = "Print company name and address in header"
        Me.CheckMidcomPrintCompany.UseVisualStyleBackColor = True
        '
        'GroupMidcom1
        '
        Me.GroupMidcom1.Controls.Add(Me.LinkTestMidcomPort)
        Me.GroupMidcom1.Controls.Add(Me.Label25)
        Me.GroupMidcom1.Controls.Add(Me.TextMidcomBuffer)
        Me.GroupMidcom1.Controls.Add(Me.Label26)
        Me.GroupMidcom1.Controls.Add(Me.Label27)
        Me.GroupMidcom1.Controls.Add(Me.ComboMidcomBaud)
        Me.GroupMidcom1.Controls.Add(Me.ComboMidcomComm)
        Me.GroupMidcom1.Controls.Add(Me.PictureBox2)
        Me.GroupMidcom1.Location = New System.Drawing.Point(12, 12)
        Me.GroupMidcom1.Name = "GroupMidcom1"
        Me.GroupMidcom1.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupMidcom1.Size = New System.Drawing.Size(345, 104)
        Me.GroupMidcom1.TabIndex = 0
        Me.GroupMidcom1.TabStop = False
        Me.GroupMidcom1.Text = "Settings"
        '
        'LinkTestMidcomPort
        '
        Me.LinkTestMidcomPort.AutoSize = True
        Me.LinkTestMidcomPort.Location = New System.Drawing.Point(232, 27)
        Me.LinkTestMidcomPort.Name = "LinkTestMidcomPort"
        Me.LinkTestMidcomPort.Size = New System.Drawing.Size(102, 13)
        Me.LinkTestMidcomPort.TabIndex = 2
        Me.LinkTestMidcomPort.TabStop = True
        Me.LinkTestMidcomPort.Text = "Test Port Availability"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(65, 81)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(61, 13)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Buffer Size:"
        '
        'TextMidcomBuffer
        '
        Me.TextMidcomBuffer.Location = New System.Drawing.Point(132, 78)
        Me.TextMidcomBuffer.Name = "TextMidcomBuffer"
        Me.TextMidcomBuffer.Size = New System.Drawing.Size(45, 20)
        Me.TextMidcomBuffer.TabIndex = 6
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(65, 54)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(61, 13)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "Baud Rate:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(65, 27)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(61, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Comm Port:"
        '
        'ComboMidcomBaud
        '
        Me.ComboMidcomBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMidcomBaud.FormattingEnabled = True
        Me.ComboMidcomBaud.Location = New System.Drawing.Point(132, 51)
        Me.ComboMidcomBaud.Name = "ComboMidcomBaud"
        Me.ComboMidcomBaud.Size = New System.Drawing.Size(94, 21)
        Me.ComboMidcomBaud.TabIndex = 4
        '
        'ComboMidcomComm
        '
        Me.ComboMidcomComm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMidcomComm.FormattingEnabled = True
        Me.ComboMidcomComm.Location = New System.Drawing.Point(132, 24)
        Me.ComboMidcomComm.Name = "ComboMidcomComm"
        Me.ComboMidcomComm.Size = New System.Drawing.Size(94, 21)
        Me.ComboMidcomComm.TabIndex = 1
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(11, 24)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(282, 410)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'CheckDeliveryValidation
        '
        Me.CheckDeliveryValidation.AutoSize = True
        Me.CheckDeliveryValidation.Location = New System.Drawing.Point(11, 254)
        Me.CheckDeliveryValidation.Name = "CheckDeliveryValidation"
        Me.CheckDeliveryValidation.Size = New System.Drawing.Size(149, 17)
        Me.CheckDeliveryValidation.TabIndex = 13
        Me.CheckDeliveryValidation.Text = "Prompt Delivery Validation"
        Me.CheckDeliveryValidation.UseVisualStyleBackColor = True
        '
        'SetupMidcom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(369, 440)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupMidcom2)
        Me.Controls.Add(Me.GroupMidcom1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetupMidcom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MID:COM Setup"
        Me.GroupMidcom2.ResumeLayout(False)
        Me.GroupMidcom2.PerformLayout()
        Me.GroupMidcom1.ResumeLayout(False)
        Me.GroupMidcom1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupMidcom2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckMidcomPrint As System.Windows.Forms.CheckBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents ComboMidcomQty As System.Windows.Forms.ComboBox
    Friend WithEvents CheckMidcomPrintLineItems As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMidcomPrintAddress As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMidcomPrintCompany As System.Windows.Forms.CheckBox
    Friend WithEvents GroupMidcom1 As System.Windows.Forms.GroupBox
    Friend WithEvents LinkTestMidcomPort As System.Windows.Forms.LinkLabel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TextMidcomBuffer As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ComboMidcomBaud As System.Windows.Forms.ComboBox
    Friend WithEvents ComboMidcomComm As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboInterface As System.Windows.Forms.ComboBox
    Friend WithEvents CheckLogMidcomData As System.Windows.Forms.CheckBox
    Friend WithEvents CheckMidcomPrintSiteAddress As CheckBox
    Friend WithEvents CheckMidcomPA15 As CheckBox
    Friend WithEvents CheckSlimBillTo As CheckBox
    Friend WithEvents CheckSendMeterBlock As CheckBox
    Friend WithEvents CheckDeliveryValidation As CheckBox
End Class
