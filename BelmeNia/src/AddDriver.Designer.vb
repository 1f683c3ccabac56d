<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddDriver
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
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.DriverInfo = New System.Data.DataSet
        Me.di = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataColumn2 = New System.Data.DataColumn
        Me.DataColumn3 = New System.Data.DataColumn
        Me.ComboDriver = New System.Windows.Forms.ComboBox
        CType(Me.DriverInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.di, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(12, 84)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(76, 20)
        Me.OK_Button.TabIndex = 1
        Me.OK_Button.Text = "&OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(94, 83)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(81, 21)
        Me.Cancel_Button.TabIndex = 2
        Me.Cancel_Button.Text = "&Cancel"
        '
        'DriverInfo
        '
        Me.DriverInfo.DataSetName = "NewDataSet"
        Me.DriverInfo.Tables.AddRange(New System.Data.DataTable() {Me.di})
        '
        'di
        '
        Me.di.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3})
        Me.di.TableName = "di"
        '
        'DataColumn1
        '
        Me.DataColumn1.Caption = "Driver Number"
        Me.DataColumn1.ColumnName = "Driver"
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "Driver Name"
        Me.DataColumn2.ColumnName = "Name"
        '
        'DataColumn3
        '
        Me.DataColumn3.Caption = "Lookup"
        Me.DataColumn3.ColumnName = "Lookup"
        '
        'ComboDriver
        '
        Me.ComboDriver.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboDriver.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboDriver.DataSource = Me.di
        Me.ComboDriver.DisplayMember = "Lookup"
        Me.ComboDriver.FormattingEnabled = True
        Me.ComboDriver.Location = New System.Drawing.Point(31, 29)
        Me.ComboDriver.Name = "ComboDriver"
        Me.ComboDriver.Size = New System.Drawing.Size(121, 21)
        Me.ComboDriver.TabIndex = 3
        Me.ComboDriver.ValueMember = "Driver"
        '
        'AddDriver
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(190, 134)
        Me.Controls.Add(Me.ComboDriver)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddDriver"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AddDriver"
        CType(Me.DriverInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.di, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents DriverInfo As System.Data.DataSet
    Friend WithEvents di As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents ComboDriver As System.Windows.Forms.ComboBox
End Class
