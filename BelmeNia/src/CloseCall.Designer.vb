<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CloseCall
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CloseCall))
        Me.TextClosedBy = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextComments2 = New System.Windows.Forms.TextBox()
        Me.TextComments1 = New System.Windows.Forms.TextBox()
        Me.RadioDelivered = New System.Windows.Forms.RadioButton()
        Me.RadioInvoiced = New System.Windows.Forms.RadioButton()
        Me.RadioCanceled = New System.Windows.Forms.RadioButton()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextClosedBy
        '
        Me.TextClosedBy.Location = New System.Drawing.Point(12, 31)
        Me.TextClosedBy.MaxLength = 25
        Me.TextClosedBy.Name = "TextClosedBy"
        Me.TextClosedBy.Size = New System.Drawing.Size(99, 20)
        Me.TextClosedBy.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Closed By"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 63)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(93, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Closing Comments"
        '
        'TextComments2
        '
        Me.TextComments2.Location = New System.Drawing.Point(12, 105)
        Me.TextComments2.MaxLength = 50
        Me.TextComments2.Name = "TextComments2"
        Me.TextComments2.Size = New System.Drawing.Size(321, 20)
        Me.TextComments2.TabIndex = 4
        '
        'TextComments1
        '
        Me.TextComments1.Location = New System.Drawing.Point(12, 79)
        Me.TextComments1.MaxLength = 50
        Me.TextComments1.Name = "TextComments1"
        Me.TextComments1.Size = New System.Drawing.Size(321, 20)
        Me.TextComments1.TabIndex = 3
        '
        'RadioDelivered
        '
        Me.RadioDelivered.AutoSize = True
        Me.RadioDelivered.Checked = True
        Me.RadioDelivered.Location = New System.Drawing.Point(12, 140)
        Me.RadioDelivered.Name = "RadioDelivered"
        Me.RadioDelivered.Size = New System.Drawing.Size(70, 17)
        Me.RadioDelivered.TabIndex = 5
        Me.RadioDelivered.TabStop = True
        Me.RadioDelivered.Text = "Delivered"
        Me.RadioDelivered.UseVisualStyleBackColor = True
        '
        'RadioInvoiced
        '
        Me.RadioInvoiced.AutoSize = True
        Me.RadioInvoiced.Location = New System.Drawing.Point(88, 140)
        Me.RadioInvoiced.Name = "RadioInvoiced"
        Me.RadioInvoiced.Size = New System.Drawing.Size(66, 17)
        Me.RadioInvoiced.TabIndex = 6
        Me.RadioInvoiced.TabStop = True
        Me.RadioInvoiced.Text = "Invoiced"
        Me.RadioInvoiced.UseVisualStyleBackColor = True
        '
        'RadioCanceled
        '
        Me.RadioCanceled.AutoSize = True
        Me.RadioCanceled.Location = New System.Drawing.Point(160, 140)
        Me.RadioCanceled.Name = "RadioCanceled"
        Me.RadioCanceled.Size = New System.Drawing.Size(70, 17)
        Me.RadioCanceled.TabIndex = 7
        Me.RadioCanceled.TabStop = True
        Me.RadioCanceled.Text = "Canceled"
        Me.RadioCanceled.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(176, 170)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 8
        Me.ButtonOK.Text = "&OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(257, 170)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 9
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'CloseCall
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(344, 205)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.RadioCanceled)
        Me.Controls.Add(Me.RadioInvoiced)
        Me.Controls.Add(Me.RadioDelivered)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextComments2)
        Me.Controls.Add(Me.TextComments1)
        Me.Controls.Add(Me.TextClosedBy)
        Me.Controls.Add(Me.Label12)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CloseCall"
        Me.Text = "Close Call"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextClosedBy As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TextComments2 As System.Windows.Forms.TextBox
    Friend WithEvents TextComments1 As System.Windows.Forms.TextBox
    Friend WithEvents RadioDelivered As System.Windows.Forms.RadioButton
    Friend WithEvents RadioInvoiced As System.Windows.Forms.RadioButton
    Friend WithEvents RadioCanceled As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
