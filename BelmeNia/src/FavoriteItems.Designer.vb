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
        Me.LabelItem = New System.Windows.Forms.Label()
        Me.TextItem = New System.Windows.Forms.TextBox()
        Me.ButtonLookupItem = New System.Windows.Forms.Button()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        CType(Me.DataGridFavorites, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Item_favoritesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridFavorites
        '
        Me.DataGridFavorites.AllowUserToAddRows = False
        Me.DataGridFavorites.AllowUserToDeleteRows = False
        Me.DataGridFavorites.AutoGenerateColumns = False
        Me.DataGridFavorites.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridFavorites.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.if_item})
        Me.DataGridFavorites.DataSource = Me.Item_favoritesBindingSource
        Me.DataGridFavorites.Location = New System.Drawing.Point(12, 12)
        Me.DataGridFavorites.MultiSelect = False
        Me.DataGridFavorites.Name = "DataGridFavorites"
        Me.DataGridFavorites.ReadOnly = True
        Me.DataGridFavorites.RowHeadersVisible = False
        Me.DataGridFavorites.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridFavorites.Size = New System.Drawing.Size(236, 260)
        Me.DataGridFavorites.TabIndex = 0
        '
        'if_item
        '
        Me.if_item.DataPropertyName = "if_item"
        Me.if_item.HeaderText = "Item"
        Me.if_item.Name = "if_item"
        Me.if_item.ReadOnly = True
        Me.if_item.Width = 150
        '
        'Item_favoritesTableAdapter
        '
        Me.Item_favoritesTableAdapter.ClearBeforeFill = True
        '
        'LabelItem
        '
        Me.LabelItem.AutoSize = True
        Me.LabelItem.Location = New System.Drawing.Point(12, 285)
        Me.LabelItem.Name = "LabelItem"
        Me.LabelItem.TabIndex = 1
        Me.LabelItem.Text = "Item:"
        '
        'TextItem
        '
        Me.TextItem.Location = New System.Drawing.Point(92, 282)
        Me.TextItem.Name = "TextItem"
        Me.TextItem.Size = New System.Drawing.Size(130, 20)
        Me.TextItem.TabIndex = 2
        '
        'ButtonLookupItem
        '
        Me.ButtonLookupItem.Location = New System.Drawing.Point(226, 281)
        Me.ButtonLookupItem.Name = "ButtonLookupItem"
        Me.ButtonLookupItem.Size = New System.Drawing.Size(24, 22)
        Me.ButtonLookupItem.TabIndex = 3
        Me.ButtonLookupItem.Text = "..."
        Me.ButtonLookupItem.UseVisualStyleBackColor = True
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(12, 314)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAdd.TabIndex = 4
        Me.ButtonAdd.Text = "Add"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(93, 314)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDelete.TabIndex = 5
        Me.ButtonDelete.Text = "Delete"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(86, 354)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 6
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(167, 354)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 7
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FavoriteItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(260, 389)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonDelete)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.ButtonLookupItem)
        Me.Controls.Add(Me.TextItem)
        Me.Controls.Add(Me.LabelItem)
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
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridFavorites As System.Windows.Forms.DataGridView
    Friend WithEvents if_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Item_favoritesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Item_favoritesTableAdapter As BelmeNia.dataTableAdapters.item_favoritesTableAdapter
    Friend WithEvents LabelItem As System.Windows.Forms.Label
    Friend WithEvents TextItem As System.Windows.Forms.TextBox
    Friend WithEvents ButtonLookupItem As System.Windows.Forms.Button
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
