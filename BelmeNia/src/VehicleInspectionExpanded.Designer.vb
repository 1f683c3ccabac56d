<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VehicleInspectionExpanded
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
        Me.DataGridQuestions = New System.Windows.Forms.DataGridView()
        Me.ColumnID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnQuestion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnOK = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ColumnAnswer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextOdometer = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextRemarks = New System.Windows.Forms.TextBox()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        CType(Me.DataGridQuestions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridQuestions
        '
        Me.DataGridQuestions.AllowUserToAddRows = False
        Me.DataGridQuestions.AllowUserToDeleteRows = False
        Me.DataGridQuestions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridQuestions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnID, Me.ColumnQuestion, Me.ColumnOK, Me.ColumnAnswer})
        Me.DataGridQuestions.RowHeadersVisible = False
        Me.DataGridQuestions.Location = New System.Drawing.Point(12, 12)
        Me.DataGridQuestions.Name = "DataGridQuestions"
        Me.DataGridQuestions.Size = New System.Drawing.Size(580, 320)
        Me.DataGridQuestions.TabIndex = 0
        '
        'ColumnID
        '
        Me.ColumnID.HeaderText = "#"
        Me.ColumnID.ReadOnly = True
        Me.ColumnID.Width = 30
        Me.ColumnID.Name = "ColumnID"
        '
        'ColumnQuestion
        '
        Me.ColumnQuestion.HeaderText = "Question"
        Me.ColumnQuestion.ReadOnly = True
        Me.ColumnQuestion.Width = 330
        Me.ColumnQuestion.Name = "ColumnQuestion"
        '
        'ColumnOK
        '
        Me.ColumnOK.HeaderText = "OK"
        Me.ColumnOK.Width = 40
        Me.ColumnOK.Name = "ColumnOK"
        '
        'ColumnAnswer
        '
        Me.ColumnAnswer.HeaderText = "Answer"
        Me.ColumnAnswer.Width = 150
        Me.ColumnAnswer.Name = "ColumnAnswer"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 345)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Odometer"
        '
        'TextOdometer
        '
        Me.TextOdometer.Location = New System.Drawing.Point(90, 342)
        Me.TextOdometer.Name = "TextOdometer"
        Me.TextOdometer.Size = New System.Drawing.Size(100, 20)
        Me.TextOdometer.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 371)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Remarks"
        '
        'TextRemarks
        '
        Me.TextRemarks.Multiline = True
        Me.TextRemarks.Location = New System.Drawing.Point(90, 368)
        Me.TextRemarks.Name = "TextRemarks"
        Me.TextRemarks.Size = New System.Drawing.Size(500, 60)
        Me.TextRemarks.TabIndex = 8
        '
        'ButtonSave
        '
        Me.ButtonSave.UseVisualStyleBackColor = True
        Me.ButtonSave.Location = New System.Drawing.Point(434, 438)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 9
        Me.ButtonSave.Text = "&Save"
        '
        'ButtonClose
        '
        Me.ButtonClose.UseVisualStyleBackColor = True
        Me.ButtonClose.Location = New System.Drawing.Point(515, 438)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 10
        Me.ButtonClose.Text = "&Close"
        '
        'VehicleInspectionExpanded
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(604, 473)
        Me.Text = "Vehicle Inspection"
        Me.Controls.Add(Me.DataGridQuestions)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextOdometer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextRemarks)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonClose)
        Me.Name = "VehicleInspectionExpanded"
        CType(Me.DataGridQuestions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridQuestions As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnQuestion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnOK As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ColumnAnswer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextOdometer As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextRemarks As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
