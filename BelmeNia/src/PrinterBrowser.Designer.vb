<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrinterBrowser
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
        Me.ComboPrinter = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextMeterBlockLength = New System.Windows.Forms.TextBox
        Me.CheckBlaster = New System.Windows.Forms.CheckBox
        Me.CheckEOD = New System.Windows.Forms.CheckBox
        Me.CheckOmitPO = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'ComboPrinter
        '
        Me.ComboPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrinter.FormattingEnabled = True
        Me.ComboPrinter.Location = New System.Drawing.Point(12, 25)
        Me.ComboPrinter.Name = "ComboPrinter"
        Me.ComboPrinter.Size = New System.Drawing.Size(237, 21)
        Me.ComboPrinter.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Printer"
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(196, 68)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 3
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(277, 68)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Meter Block Length"
        '
        'TextMeterBlockLength
        '
        Me.TextMeterBlockLength.Location = New System.Drawing.Point(12, 71)
        Me.TextMeterBlockLength.MaxLength = 6
        Me.TextMeterBlockLength.Name = "TextMeterBlockLength"
        Me.TextMeterBlockLength.Size = New System.Drawing.Size(46, 20)
        Me.TextMeterBlockLength.TabIndex = 1
        '
        'CheckBlaster
        '
        Me.CheckBlaster.AutoSize = True
        Me.CheckBlaster.Location = New System.Drawing.Point(108, 74)
        Me.CheckBlaster.Name = "CheckBlaster"
        Me.CheckBlaster.Size = New System.Drawing.Size(58, 17)
        Me.CheckBlaster.TabIndex = 2
        Me.CheckBlaster.Text = "Blaster"
        Me.CheckBlaster.UseVisualStyleBackColor = True
        '
        'CheckEOD
        '
        Me.CheckEOD.AutoSize = True
        Me.CheckEOD.Location = New System.Drawing.Point(255, 8)
        Me.CheckEOD.Name = "CheckEOD"
        Me.CheckEOD.Size = New System.Drawing.Size(123, 17)
        Me.CheckEOD.TabIndex = 5
        Me.CheckEOD.Text = "No EOD To Thermal"
        Me.CheckEOD.UseVisualStyleBackColor = True
        '
        'CheckOmitPO
        '
        Me.CheckOmitPO.AutoSize = True
        Me.CheckOmitPO.Location = New System.Drawing.Point(255, 31)
        Me.CheckOmitPO.Name = "CheckOmitPO"
        Me.CheckOmitPO.Size = New System.Drawing.Size(121, 17)
        Me.CheckOmitPO.TabIndex = 30
        Me.CheckOmitPO.Text = "Omit PO on Thermal"
        Me.CheckOmitPO.UseVisualStyleBackColor = True
        '
        'PrinterBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(376, 97)
        Me.Controls.Add(Me.CheckOmitPO)
        Me.Controls.Add(Me.CheckEOD)
        Me.Controls.Add(Me.CheckBlaster)
        Me.Controls.Add(Me.TextMeterBlockLength)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboPrinter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrinterBrowser"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PrinterBrowser"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextMeterBlockLength As System.Windows.Forms.TextBox
    Friend WithEvents CheckBlaster As System.Windows.Forms.CheckBox
    Friend WithEvents CheckEOD As System.Windows.Forms.CheckBox
    Friend WithEvents CheckOmitPO As System.Windows.Forms.CheckBox
End Class
