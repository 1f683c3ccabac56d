' Handles the planning form's buttons: adding product and starter items to the plan, running a
' blend from twelve recommendation boxes, clearing farm, field and price level choices, and
' closing. Both add handlers call AddItem, reset their inputs, then run CalcBlenderAdjustments,
' CalcTotals, CalcPrice and CalcTotalPrice in that order. Clearing the price level runs only the
' last three. The Account and PlanID setters only store into acct and pid, and ButtonCalc sets
' blendtype and formula before calling CalculateBlend. The add and calc handlers pass exceptions
' to Helpers.ShowEx instead of letting them escape.
Imports System.Deployment.Application
Imports System.Data.OleDb
Imports System.Math
Imports MySql.Data.MySqlClient
Imports System.Xml.Serialization

Partial Public Class FarmPlanning
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Write-only: the setter just stores the value in acct, so there is no way to read it back
    ''' through this property.
    ''' </summary>
    Public WriteOnly Property Account() As Long
        Set(ByVal value As Long)
            acct = value
        End Set
    End Property

    Public WriteOnly Property PlanID() As Integer
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

    ''' <summary>
    ''' A numeric rate and a numeric quantity each add their own row, so filling both adds the item
    ''' twice. One row carries the rate and its unit, the other the quantity with no unit. For
    ''' example, rate "5" with a blank quantity adds one row with rate 5 and quantity 0.
    ''' </summary>
    Private Sub ButtonAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddItem.Click
        Dim calcreq As Boolean
        Try
            If ComboAddItem.SelectedIndex < 0 Then
                MessageBox.Show("Please select a valid item.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' Exit Try skips the input reset and the recalculations, so what the user typed
                ' stays in place.
                Exit Try
            End If

            If IsNumeric(TextRate.Text) Then
                AddItem(ComboAddItem.SelectedValue, ComboItemStage.Text, CDbl(TextRate.Text), 0, ComboRateUOM.SelectedValue, False, 0)
                calcreq = True
            End If

            If IsNumeric(TextQuantity.Text) Then
                AddItem(ComboAddItem.SelectedValue, ComboItemStage.Text, 0, CDbl(TextQuantity.Text), Nothing, False, 0)
                calcreq = True
            End If

            ' calcreq is False only when neither box held a number. The item is then still listed,
            ' with zero rate and quantity.
            If calcreq = False Then ' No quantity or rate, just the item
                AddItem(ComboAddItem.SelectedValue, ComboItemStage.Text, 0, 0, Nothing, False, 0)
            End If

            ComboAddItem.SelectedIndex = -1
            ComboRateUOM.SelectedIndex = -1
            LabelQtyUOM.Text = Nothing
            TextQuantity.Text = Nothing
            TextRate.Text = Nothing

            ' The recalculations run after AddItem, so the new row is counted in the totals and
            ' prices.
            CalcBlenderAdjustments()
            CalcTotals()
            CalcPrice()
            CalcTotalPrice()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' An empty selection or a non-numeric rate exits without any message. Starter rows are always
    ''' recorded in LBS with the starter flag set. CalcNeedsAfterCredits runs before the blender
    ''' adjustments.
    ''' </summary>
    Private Sub ButtonAddStarter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddStarter.Click
        Try
            If ComboStarter.SelectedIndex < 0 Or Not IsNumeric(TextStarterRate.Text) Then Exit Try
            AddItem(ComboStarter.SelectedValue, ComboStarterStage.Text, CDbl(TextStarterRate.Text), 0, "LBS", True, 0)
            CalcNeedsAfterCredits()
            TextStarterRate.Text = Nothing
            ComboStarter.SelectedIndex = -1
            CalcBlenderAdjustments()
            CalcTotals()
            CalcPrice()
            CalcTotalPrice()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub ButtonCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCalc.Click
        Try
            ' Per the message, index 2 means blending by guaranteed analysis, which needs a
            ' numeric pounds-per-acre value before anything is calculated.
            If ComboBlended.SelectedIndex = 2 And Not IsNumeric(TextPoundsPerAcre.Text) Then
                MessageBox.Show("LBS/acre is required when blending by guaranteed analysis.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
                TextPoundsPerAcre.Focus()
                Exit Sub
            End If

            ' A blank box counts as 0. Non-numeric text such as "abc" makes CDbl throw, so the
            ' error goes to ShowEx and CalculateBlend never runs.
            Dim rec0 As Double
            If TextRec0.Text = Nothing Then
                rec0 = 0
            Else
                rec0 = CDbl(TextRec0.Text)
            End If
            Dim rec1 As Double
            If TextRec1.Text = Nothing Then
                rec1 = 0
            Else
                rec1 = CDbl(TextRec1.Text)
            End If
            Dim rec2 As Double
            If TextRec2.Text = Nothing Then
                rec2 = 0
            Else
                rec2 = CDbl(TextRec2.Text)
            End If
            Dim rec3 As Double
            If TextRec3.Text = Nothing Then
                rec3 = 0
            Else
                rec3 = CDbl(TextRec3.Text)
            End If
            Dim rec4 As Double
            If TextRec4.Text = Nothing Then
                rec4 = 0
            Else
                rec4 = CDbl(TextRec4.Text)
            End If
            Dim rec5 As Double
            If TextRec5.Text = Nothing Then
                rec5 = 0
            Else
                rec5 = CDbl(TextRec5.Text)
            End If
            Dim rec6 As Double
            If TextRec6.Text = Nothing Then
                rec6 = 0
            Else
                rec6 = CDbl(TextRec6.Text)
            End If
            Dim rec7 As Double
            If TextRec7.Text = Nothing Then
                rec7 = 0
            Else
                rec7 = CDbl(TextRec7.Text)
            End If
            Dim rec8 As Double
            If TextRec8.Text = Nothing Then
                rec8 = 0
            Else
                rec8 = CDbl(TextRec8.Text)
            End If
            Dim rec9 As Double
            If TextRec9.Text = Nothing Then
                rec9 = 0
            Else
                rec9 = CDbl(TextRec9.Text)
            End If
            Dim rec10 As Double
            If TextRec10.Text = Nothing Then
                rec10 = 0
            Else
                rec10 = CDbl(TextRec10.Text)
            End If
            Dim rec11 As Double
            If TextRec11.Text = Nothing Then
                rec11 = 0
            Else
                rec11 = CDbl(TextRec11.Text)
            End If

            ' Index 0, 1 and 2 map to "U", "P" and "A". An index of -1 matches no case, so
            ' blendtype keeps its earlier value.
            Select Case ComboBlended.SelectedIndex
                Case 0
                    blendtype = "U"
                Case 1
                    blendtype = "P"
                Case 2
                    blendtype = "A"
            End Select
            formula = ComboFormula.SelectedValue

            CalculateBlend(rec0, rec1, rec2, rec3, rec4, rec5, rec6, rec7, rec8, rec9, rec10, rec11)

            ' After a successful calculation the form moves to the second tab. It does not move if
            ' an exception was thrown.
            TabControl1.SelectedIndex = 1

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub ButtonClearFarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearFarm.Click
        ComboFarm.SelectedIndex = -1
    End Sub
    Private Sub ButtonClearField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearField.Click
        ComboField.SelectedIndex = -1
        TextAcres.Text = Nothing
        ' Clearing the field sets acres to 1, not 0.
        acres = 1
    End Sub
    ''' <summary>
    ''' This handler has no Try block, so an exception from the recalculations is not routed to
    ''' ShowEx. It also skips CalcBlenderAdjustments.
    ''' </summary>
    Private Sub ButtonClearPriceLevel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearPriceLevel.Click
        ComboPriceLevel.SelectedIndex = -1
        CalcTotals()
        CalcPrice()
        CalcTotalPrice()
    End Sub
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

End Class
