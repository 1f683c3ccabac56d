<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CallTransfer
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
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelCountUp = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelCountDown = New System.Windows.Forms.Label()
        Me.StraightLine1 = New LineControls.Microsoft.Samples.StraightLine()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelLastSync = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonDownload = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.Fuel_callsTableAdapter = New BelmeNia.dataTableAdapters.fuel_callsTableAdapter()
        Me.Fuel_callsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.data = New BelmeNia.data()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Fuel_callsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LabelCountUp)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.LabelCountDown)
        Me.GroupBox1.Controls.Add(Me.StraightLine1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.LabelLastSync)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ButtonDownload)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(8)
        Me.GroupBox1.Size = New System.Drawing.Size(301, 163)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fuel Calls Synchronization"
        '
        'LabelCountUp
        '
        Me.LabelCountUp.Location = New System.Drawing.Point(168, 72)
        Me.LabelCountUp.Name = "LabelCountUp"
        Me.LabelCountUp.Size = New System.Drawing.Size(122, 13)
        Me.LabelCountUp.TabIndex = 7
        Me.LabelCountUp.Text = "0"
        Me.LabelCountUp.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "TelroTo to iSeries:"
        '
        'LabelCountDown
        '
        Me.LabelCountDown.Location = New System.Drawing.Point(168, 94)
        Me.LabelCountDown.Name = "LabelCountDown"
        Me.LabelCountDown.Size = New System.Drawing.Size(122, 13)
        Me.LabelCountDown.TabIndex = 5
        Me.LabelCountDown.Text = "0"
        Me.LabelCountDown.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'StraightLine1
        '
        Me.StraightLine1.AntiAlias = True
        Me.StraightLine1.BackColor = System.Drawing.Color.Transparent
        Me.StraightLine1.ForeColor = System.Drawing.Color.DarkGray
        Me.StraightLine1.LineType = LineControls.Microsoft.Samples.StraightLineTypes.Sunken
        Me.StraightLine1.Location = New System.Drawing.Point(11, 46)
        Me.StraightLine1.Name = "StraightLine1"
        Me.StraightLine1.Size = New System.Drawing.Size(279, 23)
        Me.StraightLine1.TabIndex = 4
        Me.StraightLine1.Text = "StraightLine1"
        Me.StraightLine1.Thickness = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "iSeries to TelroTo:"
        '
        'LabelLastSync
        '
        Me.LabelLastSync.Location = New System.Drawing.Point(165, 30)
        Me.LabelLastSync.Name = "LabelLastSync"
        Me.LabelLastSync.Size = New System.Drawing.Size(125, 13)
        Me.LabelLastSync.TabIndex = 2
        Me.LabelLastSync.Text = "01/01/2006 00:00:00"
        Me.LabelLastSync.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Last Synchronized:"
        '
        'ButtonDownload
        '
        Me.ButtonDownload.Location = New System.Drawing.Point(11, 129)
        Me.ButtonDownload.Name = "ButtonDownload"
        Me.ButtonDownload.Size = New System.Drawing.Size(97, 23)
        Me.ButtonDownload.TabIndex = 0
        Me.ButtonDownload.Text = "&Synchronize"
        Me.ButtonDownload.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.Location = New System.Drawing.Point(237, 181)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "&Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'Fuel_callsTableAdapter
        '
        Me.Fuel_callsTableAdapter.ClearBeforeFill = True
        '
        'Fuel_callsBindingSource
        '
        Me.Fuel_callsBindingSource.DataMember = "fuel_calls"
        Me.Fuel_callsBindingSource.DataSource = Me.data
        '
        'data
        '
        Me.data.DataSetName = "data"
        Me.data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'CallTransfer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 216)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CallTransfer"
        Me.Text = "Fuel Calls Data Transfer"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Fuel_callsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.data, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelLastSync As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonDownload As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents StraightLine1 As LineControls.Microsoft.Samples.StraightLine
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelCountDown As System.Windows.Forms.Label
    Friend WithEvents LabelCountUp As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Fuel_callsTableAdapter As BelmeNia.dataTableAdapters.fuel_callsTableAdapter
    Friend WithEvents Fuel_callsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents data As BelmeNia.data
End Class
