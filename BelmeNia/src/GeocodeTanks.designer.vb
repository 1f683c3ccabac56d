<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GeocodeTanks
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
        Me.ButtonGeocode = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonMap = New System.Windows.Forms.Button
        Me.Tank_masterTableAdapter = New BelmeNia.dataTableAdapters.tank_masterTableAdapter
        Me.TextUrl = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'ButtonGeocode
        '
        Me.ButtonGeocode.Location = New System.Drawing.Point(115, 25)
        Me.ButtonGeocode.Name = "ButtonGeocode"
        Me.ButtonGeocode.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGeocode.TabIndex = 0
        Me.ButtonGeocode.Text = "&Geocode"
        Me.ButtonGeocode.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 77)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(299, 23)
        Me.ProgressBar1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Ready"
        '
        'ButtonMap
        '
        Me.ButtonMap.Location = New System.Drawing.Point(221, 25)
        Me.ButtonMap.Name = "ButtonMap"
        Me.ButtonMap.Size = New System.Drawing.Size(75, 23)
        Me.ButtonMap.TabIndex = 5
        Me.ButtonMap.Text = "&Map"
        Me.ButtonMap.UseVisualStyleBackColor = True
        '
        'Tank_masterTableAdapter
        '
        Me.Tank_masterTableAdapter.ClearBeforeFill = True
        '
        'TextUrl
        '
        Me.TextUrl.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.TextUrl.Location = New System.Drawing.Point(115, 118)
        Me.TextUrl.Name = "TextUrl"
        Me.TextUrl.Size = New System.Drawing.Size(142, 20)
        Me.TextUrl.TabIndex = 6
        '
        'GeocodeTanks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(349, 179)
        Me.Controls.Add(Me.TextUrl)
        Me.Controls.Add(Me.ButtonMap)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.ButtonGeocode)
        Me.Name = "GeocodeTanks"
        Me.Text = "GeocodeTanks"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Tank_masterTableAdapter As BelmeNia.dataTableAdapters.tank_masterTableAdapter
    Friend WithEvents ButtonGeocode As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonMap As System.Windows.Forms.Button
    Friend WithEvents TextUrl As System.Windows.Forms.TextBox
End Class
