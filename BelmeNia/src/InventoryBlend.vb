''' <summary>
''' Picks a blend kept in inventory (the recipes of inventory_blends) and how much of it to make:
''' a rate per acre over Acres, or a quantity, in pounds for a dry blend and gallons for a liquid
''' one. Only the blends stocked at InventoryLocation are listed, unless AgronomyAllInvBlends is
''' set. On OK the blend is in BlendID, its kind in IsLiquidBlend and the amount in Quantity.
''' </summary>
Public Class InventoryBlend

    Private loc As Integer
    Private acrs As Double = 1
    Private qty As Double
    Private ReadOnly blendlist As New DataTable
    Private ReadOnly recipes As New data.inventory_blendsDataTable

    Public Property InventoryLocation() As Integer
        Get
            Return loc
        End Get
        Set(ByVal value As Integer)
            loc = value
        End Set
    End Property

    Public WriteOnly Property Acres() As Double
        Set(ByVal value As Double)
            acrs = value
        End Set
    End Property

    Public ReadOnly Property BlendID() As String
        Get
            Return CStr(ComboBlend.SelectedValue)
        End Get
    End Property

    ''' <summary>A blend sold by the gallon at the location is liquid.</summary>
    Public ReadOnly Property IsLiquidBlend() As Boolean
        Get
            Dim unit As String = CStr(blendlist.Rows(ComboBlend.SelectedIndex)("unit"))
            Return unit = "GA" Or unit = "GAL"
        End Get
    End Property

    Public ReadOnly Property Quantity() As Double
        Get
            Return qty
        End Get
    End Property

    Private Sub InventoryBlend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Inventory_blendsTableAdapter.Fill(recipes)
            Me.Item_masterTableAdapter.Fill(Me.data.item_master)
            Me.Item_balanceTableAdapter.Fill(Me.data.item_balance)
            blendlist.Columns.Add("blend")
            blendlist.Columns.Add("desc")
            blendlist.Columns.Add("unit")
            For Each r As data.inventory_blendsRow In recipes.Rows
                If blendlist.Select("blend = '" & Replace(r.ib_blend, "'", "''") & "'").Length = 0 Then
                    Dim bal As data.item_balanceRow = Me.data.item_balance.Rows.Find(New Object() {r.ib_blend, loc})
                    If bal IsNot Nothing Or My.Settings.AgronomyAllInvBlends Then
                        Dim item As data.item_masterRow = Me.data.item_master.Rows.Find(r.ib_blend)
                        blendlist.Rows.Add(r.ib_blend, If(item Is Nothing, r.ib_blend, item.im_desc), If(bal Is Nothing, "LBS", bal.ib_sunit))
                    End If
                End If
            Next
            ComboBlend.DisplayMember = "desc"
            ComboBlend.ValueMember = "blend"
            ComboBlend.DataSource = blendlist
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ComboBlend_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBlend.SelectedIndexChanged
        If ComboBlend.SelectedIndex >= 0 Then LabelUnit.Text = If(IsLiquidBlend, "GAL", "LBS")
    End Sub

    ''' <summary>
    ''' A rate is turned into the quantity for the acres.
    ''' </summary>
    Private Sub TextRate_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextRate.TextChanged
        If IsNumeric(TextRate.Text) Then TextQuantity.Text = CDbl(TextRate.Text) * acrs
    End Sub

    Private Sub ButtonSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        If ComboBlend.SelectedIndex < 0 Or Not IsNumeric(TextQuantity.Text) Then
            MessageBox.Show("Please choose a blend and the quantity to make.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        qty = CDbl(TextQuantity.Text)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
