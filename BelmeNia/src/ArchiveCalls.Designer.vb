<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ArchiveCalls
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ArchiveCalls))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioArchive = New System.Windows.Forms.RadioButton
        Me.RadioRestore = New System.Windows.Forms.RadioButton
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.DateTimeArchive = New System.Windows.Forms.DateTimePicker
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioRestore)
        Me.GroupBox1.Controls.Add(Me.RadioArchive)
        Me.GroupBox1.Location = New System.Drawing.Point(267, 69)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(130, 72)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Archive Option"
        '
        'RadioArchive
        '
        Me.RadioArchive.AutoSize = True
        Me.RadioArchive.Location = New System.Drawing.Point(6, 19)
        Me.RadioArchive.Name = "RadioArchive"
        Me.RadioArchive.Size = New System.Drawing.Size(109, 17)
        Me.RadioArchive.TabIndex = 0
        Me.RadioArchive.TabStop = True
        Me.RadioArchive.Text = "Archive Fuel Calls"
        Me.RadioArchive.UseVisualStyleBackColor = True
        '
        'RadioRestore
        '
        Me.RadioRestore.AutoSize = True
        Me.RadioRestore.Location = New System.Drawing.Point(6, 42)
        Me.RadioRestore.Name = "RadioRestore"
        Me.RadioRestore.Size = New System.Drawing.Size(110, 17)
        Me.RadioRestore.TabIndex = 1
        Me.RadioRestore.TabStop = True
        Me.RadioRestore.Text = "Restore Fuel Calls"
        Me.RadioRestore.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(241, 202)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(322, 202)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Close"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(249, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Choose date and archive option below"
        '
        'DateTimeArchive
        '
        Me.DateTimeArchive.Location = New System.Drawing.Point(18, 69)
        Me.DateTimeArchive.MinDate = New Date(1990, 1, 1, 0, 0, 0, 0)
        Me.DateTimeArchive.Name = "DateTimeArchive"
        Me.DateTimeArchive.Size = New System.Drawing.Size(200, 20)
        Me.DateTimeArchive.TabIndex = 5
        '
        'ArchiveCalls
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 252)
        Me.Controls.Add(Me.DateTimeArchive)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ArchiveCalls"
        Me.Text = "Archive Fuel Calls"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioRestore As System.Windows.Forms.RadioButton
    Friend WithEvents RadioArchive As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DateTimeArchive As System.Windows.Forms.DateTimePicker

End Class
