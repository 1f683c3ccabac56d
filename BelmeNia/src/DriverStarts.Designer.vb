<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DriverStarts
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
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.DataGridDStarts = New System.Windows.Forms.DataGridView()
        Me.DriverDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.seq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LatDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LongDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DS = New System.Data.DataSet()
        Me.DT = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.ST = New System.Data.DataTable()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.DataColumn6 = New System.Data.DataColumn()
        Me.DataColumn7 = New System.Data.DataColumn()
        Me.ComboDriver = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.DataGridDStarts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ST, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(335, 320)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(416, 320)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'DataGridDStarts
        '
        Me.DataGridDStarts.AllowUserToDeleteRows = False
        Me.DataGridDStarts.AllowUserToResizeColumns = False
        Me.DataGridDStarts.AllowUserToResizeRows = False
        Me.DataGridDStarts.AutoGenerateColumns = False
        Me.DataGridDStarts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridDStarts.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DriverDataGridViewTextBoxColumn, Me.seq, Me.LatDataGridViewTextBoxColumn, Me.LongDataGridViewTextBoxColumn, Me.DescriptionDataGridViewTextBoxColumn})
        Me.DataGridDStarts.DataMember = "ST"
        Me.DataGridDStarts.DataSource = Me.DS
        Me.DataGridDStarts.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridDStarts.Location = New System.Drawing.Point(12, 70)
        Me.DataGridDStarts.Name = "DataGridDStarts"
        Me.DataGridDStarts.Size = New System.Drawing.Size(479, 224)
        Me.DataGridDStarts.TabIndex = 2
        '
        'DriverDataGridViewTextBoxColumn
        '
        Me.DriverDataGridViewTextBoxColumn.DataPropertyName = "driver"
        Me.DriverDataGridViewTextBoxColumn.HeaderText = "Driver"
        Me.DriverDataGridViewTextBoxColumn.Name = "DriverDataGridViewTextBoxColumn"
        Me.DriverDataGridViewTextBoxColumn.Visible = False
        '
        'seq
        '
        Me.seq.DataPropertyName = "seq"
        Me.seq.HeaderText = "Sequence"
        Me.seq.Name = "seq"
        '
        'LatDataGridViewTextBoxColumn
        '
        Me.LatDataGridViewTextBoxColumn.DataPropertyName = "lat"
        Me.LatDataGridViewTextBoxColumn.HeaderText = "Latitude"
        Me.LatDataGridViewTextBoxColumn.Name = "LatDataGridViewTextBoxColumn"
        '
        'LongDataGridViewTextBoxColumn
        '
        Me.LongDataGridViewTextBoxColumn.DataPropertyName = "long"
        Me.LongDataGridViewTextBoxColumn.HeaderText = "Longitude"
        Me.LongDataGridViewTextBoxColumn.Name = "LongDataGridViewTextBoxColumn"
        '
        'DescriptionDataGridViewTextBoxColumn
        '
        Me.DescriptionDataGridViewTextBoxColumn.DataPropertyName = "description"
        Me.DescriptionDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.Name = "DescriptionDataGridViewTextBoxColumn"
        '
        'DS
        '
        Me.DS.DataSetName = "NewDataSet"
        Me.DS.Tables.AddRange(New System.Data.DataTable() {Me.DT, Me.ST})
        '
        'DT
        '
        Me.DT.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2})
        Me.DT.TableName = "dt"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "driver"
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "DriverName"
        '
        'ST
        '
        Me.ST.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7})
        Me.ST.TableName = "ST"
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "driver"
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "lat"
        '
        'DataColumn5
        '
        Me.DataColumn5.ColumnName = "long"
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "description"
        '
        'DataColumn7
        '
        Me.DataColumn7.Caption = "seq"
        Me.DataColumn7.ColumnName = "seq"
        '
        'ComboDriver
        '
        Me.ComboDriver.DataSource = Me.DT
        Me.ComboDriver.DisplayMember = "DriverName"
        Me.ComboDriver.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDriver.FormattingEnabled = True
        Me.ComboDriver.Location = New System.Drawing.Point(97, 25)
        Me.ComboDriver.Name = "ComboDriver"
        Me.ComboDriver.Size = New System.Drawing.Size(121, 21)
        Me.ComboDriver.TabIndex = 3
        Me.ComboDriver.ValueMember = "driver"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(52, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Driver"
        '
        'DriverStarts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 359)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboDriver)
        Me.Controls.Add(Me.DataGridDStarts)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Name = "DriverStarts"
        Me.Text = "Driver Waypoints"
        CType(Me.DataGridDStarts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ST, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents DataGridDStarts As System.Windows.Forms.DataGridView
    Friend WithEvents ComboDriver As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DS As System.Data.DataSet
    Friend WithEvents DT As System.Data.DataTable
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents ST As System.Data.DataTable
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents DataColumn6 As System.Data.DataColumn
    Friend WithEvents DriverDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents seq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LatDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LongDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataColumn7 As System.Data.DataColumn
End Class
