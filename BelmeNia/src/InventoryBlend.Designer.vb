<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InventoryBlend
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
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBlend = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextRate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextQuantity = New System.Windows.Forms.TextBox()
        Me.LabelUnit = New System.Windows.Forms.Label()
        Me.ButtonSelect = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.data = New BelmeNia.data()
        Me.Inventory_blendsTableAdapter = New BelmeNia.dataTableAdapters.inventory_blendsTableAdapter()
        Me.Item_masterTableAdapter = New BelmeNia.dataTableAdapters.item_masterTableAdapter()
        Me.Item_balanceTableAdapter = New BelmeNia.dataTableAdapters.item_balanceTableAdapter()
        CType(Me.data, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Blend"
        '
        'ComboBlend
        '
        Me.ComboBlend.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBlend.FormattingEnabled = True
        Me.ComboBlend.Location = New System.Drawing.Point(80, 12)
        Me.ComboBlend.Name = "ComboBlend"
        Me.ComboBlend.Size = New System.Drawing.Size(260, 21)
        Me.ComboBlend.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Rate/Acre"
        '
        'TextRate
        '
        Me.TextRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextRate.Location = New System.Drawing.Point(80, 39)
        Me.TextRate.Name = "TextRate"
        Me.TextRate.Size = New System.Drawing.Size(80, 20)
        Me.TextRate.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Quantity"
        '
        'TextQuantity
        '
        Me.TextQuantity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TextQuantity.Location = New System.Drawing.Point(80, 66)
        Me.TextQuantity.Name = "TextQuantity"
        Me.TextQuantity.Size = New System.Drawing.Size(80, 20)
        Me.TextQuantity.TabIndex = 5
        '
        'LabelUnit
        '
        Me.LabelUnit.Location = New System.Drawing.Point(166, 69)
        Me.LabelUnit.Name = "LabelUnit"
        Me.LabelUnit.Size = New System.Drawing.Size(60, 13)
        Me.LabelUnit.TabIndex = 6
        '
        'ButtonSelect
        '
        Me.ButtonSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelect.Location = New System.Drawing.Point(184, 100)
        Me.ButtonSelect.Name = "ButtonSelect"
        Me.ButtonSelect.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSelect.TabIndex = 7
        Me.ButtonSelect.Text = "&OK"
        Me.ButtonSelect.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(265, 100)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 8
        Me.ButtonCancel.Text = "&Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'data
        '
        Me.data.DataSetName = "data"
        Me.data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Inventory_blendsTableAdapter
        '
        Me.Inventory_blendsTableAdapter.ClearBeforeFill = True
        '
        'Item_masterTableAdapter
        '
        Me.Item_masterTableAdapter.ClearBeforeFill = True
        '
        'Item_balanceTableAdapter
        '
        Me.Item_balanceTableAdapter.ClearBeforeFill = True
        '
        'InventoryBlend
        '
        Me.AcceptButton = Me.ButtonSelect
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(352, 135)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSelect)
        Me.Controls.Add(Me.LabelUnit)
        Me.Controls.Add(Me.TextQuantity)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextRate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBlend)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "InventoryBlend"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Inventory Blend"
        CType(Me.data, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBlend As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextRate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextQuantity As System.Windows.Forms.TextBox
    Friend WithEvents LabelUnit As System.Windows.Forms.Label
    Friend WithEvents ButtonSelect As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents data As BelmeNia.data
    Friend WithEvents Inventory_blendsTableAdapter As BelmeNia.dataTableAdapters.inventory_blendsTableAdapter
    Friend WithEvents Item_masterTableAdapter As BelmeNia.dataTableAdapters.item_masterTableAdapter
    Friend WithEvents Item_balanceTableAdapter As BelmeNia.dataTableAdapters.item_balanceTableAdapter
End Class

