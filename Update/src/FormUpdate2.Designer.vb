<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormUpdate2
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
        Me.PanelWeb = New System.Windows.Forms.Panel()
        Me.WebBrowser = New System.Windows.Forms.WebBrowser()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.DataSet = New System.Data.DataSet()
        Me.update_master = New System.Data.DataTable()
        Me.DataColumn1 = New System.Data.DataColumn()
        Me.DataColumn2 = New System.Data.DataColumn()
        Me.DataColumn3 = New System.Data.DataColumn()
        Me.DataColumn4 = New System.Data.DataColumn()
        Me.update_scripts = New System.Data.DataTable()
        Me.DataColumn5 = New System.Data.DataColumn()
        Me.DataColumn6 = New System.Data.DataColumn()
        Me.DataColumn7 = New System.Data.DataColumn()
        Me.ButtonUpdate = New System.Windows.Forms.Button()
        Me.ButtonImportSQL = New System.Windows.Forms.Button()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.LabelIV = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PanelWeb.SuspendLayout()
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.update_master, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.update_scripts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelWeb
        '
        Me.PanelWeb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelWeb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelWeb.Controls.Add(Me.WebBrowser)
        Me.PanelWeb.Location = New System.Drawing.Point(12, 12)
        Me.PanelWeb.Name = "PanelWeb"
        Me.PanelWeb.Size = New System.Drawing.Size(628, 299)
        Me.PanelWeb.TabIndex = 1
        '
        'WebBrowser
        '
        Me.WebBrowser.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.WebBrowser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.Size = New System.Drawing.Size(626, 297)
        Me.WebBrowser.TabIndex = 0
        Me.WebBrowser.Url = New System.Uri("http://docs.example/ead_updates.htm", System.UriKind.Absolute)
        '
        'LabelStatus
        '
        Me.LabelStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelStatus.AutoSize = True
        Me.LabelStatus.BackColor = System.Drawing.Color.Transparent
        Me.LabelStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.LabelStatus.ForeColor = System.Drawing.Color.Black
        Me.LabelStatus.Location = New System.Drawing.Point(18, 343)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(38, 13)
        Me.LabelStatus.TabIndex = 3
        Me.LabelStatus.Text = "Ready"
        '
        'ProgressBar
        '
        Me.ProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar.Location = New System.Drawing.Point(12, 317)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(628, 23)
        Me.ProgressBar.TabIndex = 2
        '
        'DataSet
        '
        Me.DataSet.DataSetName = "DataSet"
        Me.DataSet.Tables.AddRange(New System.Data.DataTable() {Me.update_master, Me.update_scripts})
        '
        'update_master
        '
        Me.update_master.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4})
        Me.update_master.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"um_package", "um_uid"}, True)})
        Me.update_master.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2}
        Me.update_master.TableName = "update_master"
        '
        'DataColumn1
        '
        Me.DataColumn1.AllowDBNull = False
        Me.DataColumn1.ColumnName = "um_package"
        '
        'DataColumn2
        '
        Me.DataColumn2.AllowDBNull = False
        Me.DataColumn2.ColumnName = "um_uid"
        Me.DataColumn2.DataType = GetType(Integer)
        '
        'DataColumn3
        '
        Me.DataColumn3.ColumnName = "um_filename"
        Me.DataColumn3.DefaultValue = ""
        '
        'DataColumn4
        '
        Me.DataColumn4.ColumnName = "um_filesize"
        Me.DataColumn4.DataType = GetType(Integer)
        Me.DataColumn4.DefaultValue = 0
        '
        'update_scripts
        '
        Me.update_scripts.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn5, Me.DataColumn6, Me.DataColumn7})
        Me.update_scripts.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"us_package", "us_uid"}, True)})
        Me.update_scripts.PrimaryKey = New System.Data.DataColumn() {Me.DataColumn5, Me.DataColumn6}
        Me.update_scripts.TableName = "update_scripts"
        '
        'DataColumn5
        '
        Me.DataColumn5.AllowDBNull = False
        Me.DataColumn5.ColumnName = "us_package"
        '
        'DataColumn6
        '
        Me.DataColumn6.AllowDBNull = False
        Me.DataColumn6.ColumnName = "us_uid"
        Me.DataColumn6.DataType = GetType(Integer)
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "us_sql"
        Me.DataColumn7.DefaultValue = ""
        '
        'ButtonUpdate
        '
        Me.ButtonUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonUpdate.Location = New System.Drawing.Point(484, 354)
        Me.ButtonUpdate.Name = "ButtonUpdate"
        Me.ButtonUpdate.Size = New System.Drawing.Size(156, 52)
        Me.ButtonUpdate.TabIndex = 0
        Me.ButtonUpdate.Text = "&Update (Release)"
        Me.ButtonUpdate.UseVisualStyleBackColor = True
        '
        'ButtonImportSQL
        '
        Me.ButtonImportSQL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonImportSQL.Location = New System.Drawing.Point(484, 412)
        Me.ButtonImportSQL.Name = "ButtonImportSQL"
        Me.ButtonImportSQL.Size = New System.Drawing.Size(156, 23)
        Me.ButtonImportSQL.TabIndex = 15
        Me.ButtonImportSQL.Text = "&Import SQL"
        Me.ButtonImportSQL.UseVisualStyleBackColor = True
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "SQL Scripts|*.sql"
        '
        'LabelIV
        '
        Me.LabelIV.AutoSize = True
        Me.LabelIV.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIV.Location = New System.Drawing.Point(18, 393)
        Me.LabelIV.Name = "LabelIV"
        Me.LabelIV.Size = New System.Drawing.Size(57, 20)
        Me.LabelIV.TabIndex = 16
        Me.LabelIV.Text = "Label1"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.check
        Me.PictureBox1.Location = New System.Drawing.Point(462, 354)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'FormUpdate2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(652, 447)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LabelIV)
        Me.Controls.Add(Me.ButtonImportSQL)
        Me.Controls.Add(Me.ButtonUpdate)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.PanelWeb)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormUpdate2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormUpdate2"
        Me.PanelWeb.ResumeLayout(False)
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.update_master, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.update_scripts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelWeb As Panel
    Friend WithEvents WebBrowser As WebBrowser
    Friend WithEvents LabelStatus As Label
    Friend WithEvents ProgressBar As ProgressBar
    Friend WithEvents DataSet As DataSet
    Friend WithEvents update_master As DataTable
    Friend WithEvents DataColumn1 As DataColumn
    Friend WithEvents DataColumn2 As DataColumn
    Friend WithEvents DataColumn3 As DataColumn
    Friend WithEvents DataColumn4 As DataColumn
    Friend WithEvents update_scripts As DataTable
    Friend WithEvents DataColumn5 As DataColumn
    Friend WithEvents DataColumn6 As DataColumn
    Friend WithEvents DataColumn7 As DataColumn
    Friend WithEvents ButtonUpdate As Button
    Friend WithEvents ButtonImportSQL As Button
    Friend WithEvents OpenFileDialog As OpenFileDialog
    Friend WithEvents LabelIV As Label
    Friend WithEvents PictureBox1 As PictureBox
End Class
