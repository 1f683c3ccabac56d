<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilterGroup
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
        Me.buttonOK = New System.Windows.Forms.Button
        Me.ListFilters = New System.Windows.Forms.ListBox
        Me.ButtonClear = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'buttonOK
        '
        Me.buttonOK.Location = New System.Drawing.Point(177, 266)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.Size = New System.Drawing.Size(75, 23)
        Me.buttonOK.TabIndex = 1
        Me.buttonOK.Text = "&OK"
        '
        'ListFilters
        '
        Me.ListFilters.FormattingEnabled = True
        Me.ListFilters.Location = New System.Drawing.Point(59, 41)
        Me.ListFilters.Name = "ListFilters"
        Me.ListFilters.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListFilters.Size = New System.Drawing.Size(193, 199)
        Me.ListFilters.TabIndex = 22
        '
        'ButtonClear
        '
        Me.ButtonClear.Location = New System.Drawing.Point(59, 266)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClear.TabIndex = 23
        Me.ButtonClear.Text = "&Clear List"
        '
        'FilterGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(302, 326)
        Me.Controls.Add(Me.ButtonClear)
        Me.Controls.Add(Me.ListFilters)
        Me.Controls.Add(Me.buttonOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FilterGroup"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filter Group"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents buttonOK As System.Windows.Forms.Button
    Friend WithEvents ListFilters As System.Windows.Forms.ListBox
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
End Class
