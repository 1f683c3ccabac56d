<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EODReportSelection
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EODReportSelection))
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.CheckDailyRecap = New System.Windows.Forms.CheckBox()
        Me.CheckDriverActivity = New System.Windows.Forms.CheckBox()
        Me.CheckInvoiceDetail = New System.Windows.Forms.CheckBox()
        Me.CheckVehicleInspection = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckSaveReports = New System.Windows.Forms.CheckBox()
        Me.TextSavePath = New System.Windows.Forms.TextBox()
        Me.ButtonBrowse = New System.Windows.Forms.Button()
        Me.CheckInventory = New System.Windows.Forms.CheckBox()
        Me.CheckeCountShift = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(227, 337)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 22)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "Save"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(308, 337)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 22)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'CheckDailyRecap
        '
        Me.CheckDailyRecap.AutoSize = True
        Me.CheckDailyRecap.Location = New System.Drawing.Point(124, 93)
        Me.CheckDailyRecap.Name = "CheckDailyRecap"
        Me.CheckDailyRecap.Size = New System.Drawing.Size(84, 17)
        Me.CheckDailyRecap.TabIndex = 2
        Me.CheckDailyRecap.Text = "Daily Recap"
        Me.CheckDailyRecap.UseVisualStyleBackColor = True
        '
        'CheckDriverActivity
        '
        Me.CheckDriverActivity.AutoSize = True
        Me.CheckDriverActivity.Location = New System.Drawing.Point(124, 116)
        Me.CheckDriverActivity.Name = "CheckDriverActivity"
        Me.CheckDriverActivity.Size = New System.Drawing.Size(91, 17)
        Me.CheckDriverActivity.TabIndex = 3
        Me.CheckDriverActivity.Text = "Driver Activity"
        Me.CheckDriverActivity.UseVisualStyleBackColor = True
        '
        'CheckInvoiceDetail
        '
        Me.CheckInvoiceDetail.AutoSize = True
        Me.CheckInvoiceDetail.Location = New System.Drawing.Point(124, 139)
        Me.CheckInvoiceDetail.Name = "CheckInvoiceDetail"
        Me.CheckInvoiceDetail.Size = New System.Drawing.Size(91, 17)
        Me.CheckInvoiceDetail.TabIndex = 4
        Me.CheckInvoiceDetail.Text = "Invoice Detail"
        Me.CheckInvoiceDetail.UseVisualStyleBackColor = True
        '
        'CheckVehicleInspection
        '
        Me.CheckVehicleInspection.AutoSize = True
        Me.CheckVehicleInspection.Location = New System.Drawing.Point(124, 162)
        Me.CheckVehicleInspection.Name = "CheckVehicleInspection"
        Me.CheckVehicleInspection.Size = New System.Drawing.Size(113, 17)
        Me.CheckVehicleInspection.TabIndex = 5
        Me.CheckVehicleInspection.Text = "Vehicle Inspection"
        Me.CheckVehicleInspection.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(82, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Select reports to run for EOD"
        '
        'CheckSaveReports
        '
        Me.CheckSaveReports.AutoSize = True
        Me.CheckSaveReports.Location = New System.Drawing.Point(27, 255)
        Me.CheckSaveReports.Name = "CheckSaveReports"
        Me.CheckSaveReports.Size = New System.Drawing.Size(91, 17)
        Me.CheckSaveReports.TabIndex = 7
        Me.CheckSaveReports.Text = "Save Reports"
        Me.CheckSaveReports.UseVisualStyleBackColor = True
        '
        'TextSavePath
        '
        Me.TextSavePath.Location = New System.Drawing.Point(36, 278)
        Me.TextSavePath.Name = "TextSavePath"
        Me.TextSavePath.Size = New System.Drawing.Size(315, 20)
        Me.TextSavePath.TabIndex = 8
        '
        'ButtonBrowse
        '
        Me.ButtonBrowse.Location = New System.Drawing.Point(357, 275)
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.Size = New System.Drawing.Size(26, 23)
        Me.ButtonBrowse.TabIndex = 9
        Me.ButtonBrowse.Text = "..."
        Me.ButtonBrowse.UseVisualStyleBackColor = True
        '
        'CheckInventory
        '
        Me.CheckInventory.AutoSize = True
        Me.CheckInventory.Location = New System.Drawing.Point(124, 185)
        Me.CheckInventory.Name = "CheckInventory"
        Me.CheckInventory.Size = New System.Drawing.Size(135, 17)
        Me.CheckInventory.TabIndex = 10
        Me.CheckInventory.Text = "Inventory Management"
        Me.CheckInventory.UseVisualStyleBackColor = True
        '
        'CheckeCountShift
        '
        Me.CheckeCountShift.AutoSize = True
        Me.CheckeCountShift.Location = New System.Drawing.Point(124, 208)
        Me.CheckeCountShift.Name = "CheckeCountShift"
        Me.CheckeCountShift.Size = New System.Drawing.Size(122, 17)
        Me.CheckeCountShift.TabIndex = 11
        Me.CheckeCountShift.Text = "e:Count Shift Report"
        Me.CheckeCountShift.UseVisualStyleBackColor = True
        '
        'EODReportSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(408, 385)
        Me.Controls.Add(Me.CheckeCountShift)
        Me.Controls.Add(Me.CheckInventory)
        Me.Controls.Add(Me.ButtonBrowse)
        Me.Controls.Add(Me.TextSavePath)
        Me.Controls.Add(Me.CheckSaveReports)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CheckVehicleInspection)
        Me.Controls.Add(Me.CheckInvoiceDetail)
        Me.Controls.Add(Me.CheckDriverActivity)
        Me.Controls.Add(Me.CheckDailyRecap)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EODReportSelection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EOD Report Selection"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonOK As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents CheckDailyRecap As CheckBox
    Friend WithEvents CheckDriverActivity As CheckBox
    Friend WithEvents CheckInvoiceDetail As CheckBox
    Friend WithEvents CheckVehicleInspection As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CheckSaveReports As CheckBox
    Friend WithEvents TextSavePath As TextBox
    Friend WithEvents ButtonBrowse As Button
    Friend WithEvents CheckInventory As CheckBox
    Friend WithEvents CheckeCountShift As CheckBox
End Class
