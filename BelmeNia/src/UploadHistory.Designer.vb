<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UploadHistory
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
        Me.DataGridHistory = New System.Windows.Forms.DataGridView()
        Me.ColumnInvoice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnAccount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDriver = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonClose = New System.Windows.Forms.Button()
        CType(Me.DataGridHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridHistory
        '
        Me.DataGridHistory.AllowUserToAddRows = False
        Me.DataGridHistory.AllowUserToDeleteRows = False
        Me.DataGridHistory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridHistory.AutoGenerateColumns = False
        Me.DataGridHistory.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnInvoice, Me.ColumnAccount, Me.ColumnDate, Me.ColumnAmount, Me.ColumnDriver, Me.ColumnSent})
        Me.DataGridHistory.Location = New System.Drawing.Point(12, 12)
        Me.DataGridHistory.Name = "DataGridHistory"
        Me.DataGridHistory.ReadOnly = True
        Me.DataGridHistory.Size = New System.Drawing.Size(610, 300)
        Me.DataGridHistory.TabIndex = 0
        '
        'ColumnInvoice
        '
        Me.ColumnInvoice.DataPropertyName = "ih_invoice"
        Me.ColumnInvoice.HeaderText = "Invoice"
        Me.ColumnInvoice.Name = "ColumnInvoice"
        Me.ColumnInvoice.ReadOnly = True
        '
        'ColumnAccount
        '
        Me.ColumnAccount.DataPropertyName = "ih_account"
        Me.ColumnAccount.HeaderText = "Account"
        Me.ColumnAccount.Name = "ColumnAccount"
        Me.ColumnAccount.ReadOnly = True
        '
        'ColumnDate
        '
        Me.ColumnDate.DataPropertyName = "ih_invdate"
        Me.ColumnDate.HeaderText = "Date"
        Me.ColumnDate.Name = "ColumnDate"
        Me.ColumnDate.ReadOnly = True
        '
        'ColumnAmount
        '
        Me.ColumnAmount.DataPropertyName = "ih_amount"
        Me.ColumnAmount.HeaderText = "Amount"
        Me.ColumnAmount.Name = "ColumnAmount"
        Me.ColumnAmount.ReadOnly = True
        '
        'ColumnDriver
        '
        Me.ColumnDriver.DataPropertyName = "ih_driver"
        Me.ColumnDriver.HeaderText = "Driver"
        Me.ColumnDriver.Name = "ColumnDriver"
        Me.ColumnDriver.ReadOnly = True
        Me.ColumnDriver.Width = 60
        '
        'ColumnSent
        '
        Me.ColumnSent.DataPropertyName = "ih_updated"
        Me.ColumnSent.HeaderText = "Sent"
        Me.ColumnSent.Name = "ColumnSent"
        Me.ColumnSent.ReadOnly = True
        Me.ColumnSent.Width = 140
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.Location = New System.Drawing.Point(547, 322)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 1
        Me.ButtonClose.Text = "&Close"
        '
        'UploadHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 357)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.DataGridHistory)
        Me.Name = "UploadHistory"
        Me.Text = "Upload History"
        CType(Me.DataGridHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridHistory As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnInvoice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnAccount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDriver As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnSent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonClose As System.Windows.Forms.Button

End Class
