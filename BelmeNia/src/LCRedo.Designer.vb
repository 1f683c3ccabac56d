<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LCRedo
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextMeter1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextMeter2 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Meter 1"
        '
        'TextMeter1
        '
        Me.TextMeter1.ReadOnly = True
        Me.TextMeter1.Location = New System.Drawing.Point(70, 12)
        Me.TextMeter1.Name = "TextMeter1"
        Me.TextMeter1.Size = New System.Drawing.Size(90, 20)
        Me.TextMeter1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Meter 2"
        '
        'TextMeter2
        '
        Me.TextMeter2.ReadOnly = True
        Me.TextMeter2.Location = New System.Drawing.Point(70, 38)
        Me.TextMeter2.Name = "TextMeter2"
        Me.TextMeter2.Size = New System.Drawing.Size(90, 20)
        Me.TextMeter2.TabIndex = 3
        '
        'LCRedo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(176, 72)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "LC Meters"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextMeter1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextMeter2)
        Me.Name = "LCRedo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextMeter1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextMeter2 As System.Windows.Forms.TextBox
End Class
