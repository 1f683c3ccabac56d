<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DeliveryMaps
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.ListViewMaps = New System.Windows.Forms.ListView()
        Me.Sequence = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.FileName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'ListViewMaps
        '
        Me.ListViewMaps.AllowDrop = True
        Me.ListViewMaps.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Sequence, Me.FileName})
        Me.ListViewMaps.FullRowSelect = True
        Me.ListViewMaps.Location = New System.Drawing.Point(12, 12)
        Me.ListViewMaps.MultiSelect = False
        Me.ListViewMaps.Name = "ListViewMaps"
        Me.ListViewMaps.Size = New System.Drawing.Size(659, 391)
        Me.ListViewMaps.TabIndex = 10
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
        'DeliveryMaps
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(683, 427)
        Me.Controls.Add(Me.ListViewMaps)
        Me.Name = "DeliveryMaps"
        Me.Text = "Delivery Maps"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListViewMaps As System.Windows.Forms.ListView
    Friend WithEvents Sequence As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileName As System.Windows.Forms.ColumnHeader

#End Region

End Class
