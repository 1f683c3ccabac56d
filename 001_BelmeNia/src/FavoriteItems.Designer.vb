<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FavoriteItems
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
        Me.components = New System.ComponentModel.Container()
        Me.DataGridFavorites = New System.Windows.Forms.DataGridView()
        Me.if_item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Item_favoritesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Item_favoritesTableAdapter = New BelmeNia.dataTableAdapters.item_favoritesTableAdapter()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        CType(Me.DataGridFavorites, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Item_favoritesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridFavorites
        '
        Me.DataGridFavorites.AutoGenerateColumns = False
        Me.DataGridFavorites.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridFavorites.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.if_item})
        Me.DataGridFavorites.DataSource = Me.Item_favoritesBindingSource
        Me.DataGridFavorites.Location = New System.Drawing.Point(12, 12)
        Me.DataGridFavorites.Name = "DataGridFavorites"
        Me.DataGridFavorites.Size = New System.Drawing.Size(236, 307)
        Me.DataGridFavorites.TabIndex = 0
        '
        'if_item
        '
        Me.if_item.DataPropertyName = "if_item"
        Me.if_item.HeaderText = "Item"
        Me.if_item.Name = "if_item"
        Me.if_item.Width = 150
        '
        'Item_favoritesTableAdapter
        '
        Me.Item_favoritesTableAdapter.ClearBeforeFill = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(86, 325)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(167, 325)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FavoriteItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(260, 360)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.DataGridFavorites)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FavoriteItems"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Favorite Items"
        CType(Me.DataGridFavorites, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Item_favoritesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridFavorites As System.Windows.Forms.DataGridView
    Friend WithEvents if_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Item_favoritesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Item_favoritesTableAdapter As BelmeNia.dataTableAdapters.item_favoritesTableAdapter
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
