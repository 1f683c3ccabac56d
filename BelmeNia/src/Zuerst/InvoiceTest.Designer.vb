Imports BelmeNia
Namespace Global.Zuerst
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvoiceTest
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
        Me.ButtonPrint = New System.Windows.Forms.Button()
        Me.TextCustomer = New System.Windows.Forms.TextBox()
        Me.TextInvoice = New System.Windows.Forms.TextBox()
        Me.DateTimeInvdate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioBoth = New System.Windows.Forms.RadioButton()
        Me.Radio2UP = New System.Windows.Forms.RadioButton()
        Me.Radio1UP = New System.Windows.Forms.RadioButton()
        Me.CheckPayment = New System.Windows.Forms.CheckBox()
        Me.CheckLoadSlip = New System.Windows.Forms.CheckBox()
        Me.Check2up = New System.Windows.Forms.CheckBox()
        Me.RadioThermal = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonPrint
        '
        Me.ButtonPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonPrint.Location = New System.Drawing.Point(86, 278)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(92, 43)
        Me.ButtonPrint.TabIndex = 7
        Me.ButtonPrint.Text = "Print"
        Me.ButtonPrint.UseVisualStyleBackColor = True
        '
        'TextCustomer
        '
        Me.TextCustomer.Location = New System.Drawing.Point(97, 20)
        Me.TextCustomer.Name = "TextCustomer"
        Me.TextCustomer.Size = New System.Drawing.Size(100, 20)
        Me.TextCustomer.TabIndex = 0
        '
        'TextInvoice
        '
        Me.TextInvoice.Location = New System.Drawing.Point(97, 65)
        Me.TextInvoice.Name = "TextInvoice"
        Me.TextInvoice.Size = New System.Drawing.Size(100, 20)
        Me.TextInvoice.TabIndex = 1
        '
        'DateTimeInvdate
        '
        Me.DateTimeInvdate.CustomFormat = "MM/dd/yyyy"
        Me.DateTimeInvdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimeInvdate.Location = New System.Drawing.Point(97, 109)
        Me.DateTimeInvdate.Name = "DateTimeInvdate"
        Me.DateTimeInvdate.Size = New System.Drawing.Size(81, 20)
        Me.DateTimeInvdate.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Customer"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Invoice"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Invoice Date"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioThermal)
        Me.GroupBox1.Controls.Add(Me.RadioBoth)
        Me.GroupBox1.Controls.Add(Me.Radio2UP)
        Me.GroupBox1.Controls.Add(Me.Radio1UP)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 145)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(132, 121)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Invoice Print Options"
        '
        'RadioBoth
        '
        Me.RadioBoth.AutoSize = True
        Me.RadioBoth.Location = New System.Drawing.Point(6, 65)
        Me.RadioBoth.Name = "RadioBoth"
        Me.RadioBoth.Size = New System.Drawing.Size(85, 17)
        Me.RadioBoth.TabIndex = 33
        Me.RadioBoth.Text = "1 UP && 2 UP"
        Me.RadioBoth.UseVisualStyleBackColor = True
        '
        'Radio2UP
        '
        Me.Radio2UP.AutoSize = True
        Me.Radio2UP.Location = New System.Drawing.Point(6, 42)
        Me.Radio2UP.Name = "Radio2UP"
        Me.Radio2UP.Size = New System.Drawing.Size(49, 17)
        Me.Radio2UP.TabIndex = 32
        Me.Radio2UP.Text = "2 UP"
        Me.Radio2UP.UseVisualStyleBackColor = True
        '
        'Radio1UP
        '
        Me.Radio1UP.AutoSize = True
        Me.Radio1UP.Checked = True
        Me.Radio1UP.Location = New System.Drawing.Point(6, 19)
        Me.Radio1UP.Name = "Radio1UP"
        Me.Radio1UP.Size = New System.Drawing.Size(49, 17)
        Me.Radio1UP.TabIndex = 31
        Me.Radio1UP.TabStop = True
        Me.Radio1UP.Text = "1 UP"
        Me.Radio1UP.UseVisualStyleBackColor = True
        '
        'CheckPayment
        '
        Me.CheckPayment.AutoSize = True
        Me.CheckPayment.Location = New System.Drawing.Point(170, 165)
        Me.CheckPayment.Name = "CheckPayment"
        Me.CheckPayment.Size = New System.Drawing.Size(67, 17)
        Me.CheckPayment.TabIndex = 4
        Me.CheckPayment.Text = "Payment"
        Me.CheckPayment.UseVisualStyleBackColor = True
        '
        'CheckLoadSlip
        '
        Me.CheckLoadSlip.AutoSize = True
        Me.CheckLoadSlip.Location = New System.Drawing.Point(170, 188)
        Me.CheckLoadSlip.Name = "CheckLoadSlip"
        Me.CheckLoadSlip.Size = New System.Drawing.Size(84, 17)
        Me.CheckLoadSlip.TabIndex = 5
        Me.CheckLoadSlip.Text = "Loading Slip"
        Me.CheckLoadSlip.UseVisualStyleBackColor = True
        '
        'Check2up
        '
        Me.Check2up.AutoSize = True
        Me.Check2up.Location = New System.Drawing.Point(170, 210)
        Me.Check2up.Name = "Check2up"
        Me.Check2up.Size = New System.Drawing.Size(72, 17)
        Me.Check2up.TabIndex = 6
        Me.Check2up.Text = "New 2UP"
        Me.Check2up.UseVisualStyleBackColor = True
        '
        'RadioThermal
        '
        Me.RadioThermal.AutoSize = True
        Me.RadioThermal.Location = New System.Drawing.Point(6, 88)
        Me.RadioThermal.Name = "RadioThermal"
        Me.RadioThermal.Size = New System.Drawing.Size(63, 17)
        Me.RadioThermal.TabIndex = 34
        Me.RadioThermal.Text = "Thermal"
        Me.RadioThermal.UseVisualStyleBackColor = True
        '
        'InvoiceTest
        '
        Me.AcceptButton = Me.ButtonPrint
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(267, 333)
        Me.ControlBox = False
        Me.Controls.Add(Me.Check2up)
        Me.Controls.Add(Me.CheckLoadSlip)
        Me.Controls.Add(Me.CheckPayment)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DateTimeInvdate)
        Me.Controls.Add(Me.TextInvoice)
        Me.Controls.Add(Me.TextCustomer)
        Me.Controls.Add(Me.ButtonPrint)
        Me.Name = "InvoiceTest"
        Me.Text = "Invoice Test"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonPrint As Button
    Friend WithEvents TextCustomer As TextBox
    Friend WithEvents TextInvoice As TextBox
    Friend WithEvents DateTimeInvdate As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RadioBoth As RadioButton
    Friend WithEvents Radio2UP As RadioButton
    Friend WithEvents Radio1UP As RadioButton
    Friend WithEvents CheckPayment As CheckBox
    Friend WithEvents CheckLoadSlip As CheckBox
    Friend WithEvents Check2up As CheckBox
    Friend WithEvents RadioThermal As RadioButton
End Class
End Namespace
