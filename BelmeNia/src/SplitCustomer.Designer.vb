<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplitCustomer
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
        Me.LabelCustomer = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboTranCode = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboTranType = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboPayType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboTerm = New System.Windows.Forms.ComboBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelCustomer
        '
        Me.LabelCustomer.AutoSize = True
        Me.LabelCustomer.Location = New System.Drawing.Point(12, 12)
        Me.LabelCustomer.Name = "LabelCustomer"
        Me.LabelCustomer.TabIndex = 0
        Me.LabelCustomer.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Tran Code"
        '
        'ComboTranCode
        '
        Me.ComboTranCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTranCode.FormattingEnabled = True
        Me.ComboTranCode.Location = New System.Drawing.Point(90, 39)
        Me.ComboTranCode.Name = "ComboTranCode"
        Me.ComboTranCode.Size = New System.Drawing.Size(180, 21)
        Me.ComboTranCode.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Tran Type"
        '
        'ComboTranType
        '
        Me.ComboTranType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTranType.FormattingEnabled = True
        Me.ComboTranType.Location = New System.Drawing.Point(90, 66)
        Me.ComboTranType.Name = "ComboTranType"
        Me.ComboTranType.Size = New System.Drawing.Size(180, 21)
        Me.ComboTranType.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Pay Type"
        '
        'ComboPayType
        '
        Me.ComboPayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPayType.FormattingEnabled = True
        Me.ComboPayType.Location = New System.Drawing.Point(90, 93)
        Me.ComboPayType.Name = "ComboPayType"
        Me.ComboPayType.Size = New System.Drawing.Size(180, 21)
        Me.ComboPayType.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Terms"
        '
        'ComboTerm
        '
        Me.ComboTerm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTerm.FormattingEnabled = True
        Me.ComboTerm.Location = New System.Drawing.Point(90, 120)
        Me.ComboTerm.Name = "ComboTerm"
        Me.ComboTerm.Size = New System.Drawing.Size(180, 21)
        Me.ComboTerm.TabIndex = 8
        '
        'OK_Button
        '
        Me.OK_Button.UseVisualStyleBackColor = True
        Me.OK_Button.Location = New System.Drawing.Point(114, 154)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 23)
        Me.OK_Button.TabIndex = 9
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.UseVisualStyleBackColor = True
        Me.Cancel_Button.Location = New System.Drawing.Point(195, 154)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 23)
        Me.Cancel_Button.TabIndex = 10
        Me.Cancel_Button.Text = "Cancel"
        '
        'SplitCustomer
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(284, 189)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Split Customer"
        Me.Controls.Add(Me.LabelCustomer)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboTranCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboTranType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboPayType)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComboTerm)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Name = "SplitCustomer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelCustomer As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboTranCode As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboTranType As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboPayType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboTerm As System.Windows.Forms.ComboBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
