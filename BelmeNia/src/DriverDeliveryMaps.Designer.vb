<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DriverDeliveryMaps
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
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.ButtonOpen = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ListViewMaps = New System.Windows.Forms.ListView()
        Me.Sequence = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.FileName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TimeStamp = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(409, 416)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 8
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(328, 416)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDelete.TabIndex = 7
        Me.ButtonDelete.Text = "Delete File"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'ButtonOpen
        '
        Me.ButtonOpen.Location = New System.Drawing.Point(247, 416)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOpen.TabIndex = 6
        Me.ButtonOpen.Text = "Open File"
        Me.ButtonOpen.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(166, 416)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAdd.TabIndex = 5
        Me.ButtonAdd.Text = "Add File"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ListViewMaps
        '
        Me.ListViewMaps.AllowDrop = True
        Me.ListViewMaps.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Sequence, Me.FileName, Me.TimeStamp})
        Me.ListViewMaps.FullRowSelect = True
        Me.ListViewMaps.Location = New System.Drawing.Point(12, 12)
        Me.ListViewMaps.MultiSelect = False
        Me.ListViewMaps.Name = "ListViewMaps"
        Me.ListViewMaps.Size = New System.Drawing.Size(658, 384)
        Me.ListViewMaps.TabIndex = 9
        Me.ListViewMaps.UseCompatibleStateImageBehavior = False
        Me.ListViewMaps.View = System.Windows.Forms.View.Details
        '
        'Sequence
        '
        Me.Sequence.Text = "Seq"
        Me.Sequence.Width = 45
        '
        'FileName
        '
        Me.FileName.Text = "File Name"
        Me.FileName.Width = 150
        '
        'TimeStamp
        '
        Me.TimeStamp.Text = "Added"
        Me.TimeStamp.Width = 200
        '
        'DriverDeliveryMaps
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 461)
        Me.Controls.Add(Me.ListViewMaps)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonOpen)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Name = "DriverDeliveryMaps"
        Me.Text = "DriverMaps"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ListViewMaps As System.Windows.Forms.ListView
    Friend WithEvents Sequence As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents TimeStamp As System.Windows.Forms.ColumnHeader
End Class
