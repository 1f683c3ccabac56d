' Fills the invoice entry controls from the in-memory data set when an item, price or tank is
' chosen. GetItemData looks up the item, sets up the tank-related controls, applies a discount
' code and computes a unit price with ItemPrice. It then binds ComboUPR either to the item's price
' levels or to a one-row table holding that price. GetPriceCode reprices from the selected tank's
' price code. GetTankInfo shows the tank's delivery history and resets the tankContract and
' isConsumptive fields that the form shares.
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Globalization
Imports System.Threading
Imports System.Drawing.Drawing2D
Imports System.Math
Imports BelmeNia.Helpers.Collection
Imports BelmeNia.Helpers

Partial Public Class RemoteInvoicing
    Inherits System.Windows.Forms.Form
#Region "   etc"

    ''' <summary>
    ''' The item is found by primary key. For an unknown item only the Finally block runs, and it
    ''' tries to select a price of 0.
    ''' </summary>
    Private Sub GetItemData(ByVal item As String, ByVal checkfordiscount As Boolean)
        Dim i As data.item_masterRow
        Dim ib As data.item_balanceRow
        Dim UPR As Double = 0

        Try
            i = Data.item_master.Rows.Find(item)
            If i IsNot Nothing Then

                ButtonAdd.Enabled = True


                ' While CheckOverrideTank is ticked, the tank, driver and percent-full controls
                ' keep whatever state they already have.
                If CheckOverrideTank.Checked = False Then
                    ' An im_energy of 1 enables the three controls, any other value disables them,
                    ' and a null value also disables them.
                    If Not (i.Isim_energyNull) Then
                        ComboTank.Enabled = i.im_energy = 1
                        TextDriver.Enabled = i.im_energy = 1
                        TextPercentFull.Enabled = i.im_energy = 1
                    Else

                        TextPercentFull.Enabled = False
                        ComboTank.Enabled = False
                        TextDriver.Enabled = False
                    End If

                End If

                ' The item's own discount code is applied first. A non-empty DiscountCode on a
                ' then overwrites it, so a's code wins.
                If checkfordiscount Then
                    If i.im_discount <> Nothing Then
                        ComboDiscounts.SelectedValue = CInt(i.im_discount)
                        Dim nd As New nDiscount(ComboDiscounts.SelectedValue, DateTimeInv.Value, DateTimeDue.Value, My.Settings.FirstDay)
                    Else
                        ComboDiscounts.SelectedIndex = -1
                        Dim nd As New nDiscount(ComboDiscounts.SelectedValue, DateTimeInv.Value, DateTimeDue.Value, My.Settings.FirstDay)
                    End If

                    If a IsNot Nothing Then
                        If a.DiscountCode <> Nothing Then
                            ComboDiscounts.SelectedValue = CInt(a.DiscountCode)

                            Dim nd As New nDiscount(ComboDiscounts.SelectedValue, DateTimeInv.Value, DateTimeDue.Value, My.Settings.FirstDay)
                        End If
                    End If
                End If

                ' A tank number is passed to ItemPrice only when the tank combo is enabled and has
                ' a selection; otherwise 0 is passed.
                If ComboTank.Enabled And ComboTank.SelectedIndex >= 0 Then

                    UPR = ItemPrice(item, ComboAccount.SelectedValue, CInt(ComboTank.SelectedValue), False)
                Else
                    UPR = ItemPrice(item, ComboAccount.SelectedValue, 0, False)
                End If

                ' When price levels are allowed and ItemPriceLevels returns rows, ComboUPR lists
                ' those levels. Otherwise it gets a single DT2 row holding UPR, so that selecting
                ' UPR in Finally finds a matching value.
                If My.Settings.AllowPriceLevelChanges Then
                    pl = CType(ItemPriceLevels(item, DS1.Tables("DT1")), DataTable)
                    If pl.Rows.Count > 0 Then
                        hasPriceLevels = True
                        ComboUPR.DataSource = pl
                        ComboUPR.DisplayMember = "pi_display"
                        ComboUPR.ValueMember = "pi_upr"
                    Else
                        hasPriceLevels = False
                        ' DT2 is cleared first so it never holds more than one price row.
                        DS1.Tables("DT2").Rows.Clear()
                        Dim nit1 As DataRow = DS1.Tables("DT2").NewRow
                        nit1("upr") = UPR

                        DS1.Tables("DT2").Rows.Add(nit1)

                        ComboUPR.DataSource = DS1.Tables("DT2")
                        ComboUPR.DisplayMember = ("upr")
                        ComboUPR.ValueMember = ("upr")

                    End If

                Else

                    DS1.Tables("DT2").Rows.Clear()
                    Dim nit1 As DataRow = DS1.Tables("DT2").NewRow
                    nit1("upr") = UPR
                    DS1.Tables("DT2").Rows.Add(nit1)

                    ComboUPR.DataSource = DS1.Tables("DT2")
                    ComboUPR.DisplayMember = ("upr")
                    ComboUPR.ValueMember = ("upr")

                End If

                ' A zero price compares equal to Nothing, so GetTaxCode is skipped when no price
                ' was found.
                If UPR <> Nothing Then
                    GetTaxCode()
                End If
            End If

        Catch iex As InvalidCastException
            ' Cast errors pass True to ShowEx, while every other exception passes False.
            Helpers.ShowEx(iex, True, Nothing)
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' This runs after errors too. If UPR is not in the combo's list, the empty Catch
            ' swallows the failure.
            Try

                ComboUPR.SelectedValue = UPR
            Catch ex As Exception

            End Try

            i = Nothing
            ib = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' The price code comes from tank_master for the selected account and tank, and that code is
    ''' then priced through price_codes.
    ''' </summary>
    Private Sub GetPriceCode()

        Dim pa As New dataTableAdapters.price_codesTableAdapter
        Dim t As New dataTableAdapters.tank_masterTableAdapter
        Dim UPR As Double
        Try
            If ComboTank.Enabled And ComboTank.SelectedIndex >= 0 Then
                If pa.Price(t.PriceCode(ComboAccount.SelectedValue, CInt(ComboTank.SelectedValue))) IsNot Nothing Then
                    UPR = pa.Price(t.PriceCode(ComboAccount.SelectedValue, CInt(ComboTank.SelectedValue))).Value
                End If
            End If

            ' With no tank selection or no price, UPR stays 0 and the current ComboUPR selection
            ' is left as it is.
            If UPR <> 0 Then
                ComboUPR.SelectedValue = CType(UPR, Double)
            End If

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub GetTankInfo(ByVal a As Long, ByVal t As Long)
        ' The two arguments form the composite key of tank_master.
        Dim tdr As data.tank_masterRow = Data.tank_master.Rows.Find(New Object() {a, t})

        If Not (tdr.Istm_lastfillNull) Then
            TextLastDelivery.Text = tdr.tm_lastfill.ToString("MM/dd/yy")
        End If

        If Not (tdr.Istm_lastgalNull) Then TextLastGallons.Text = tdr.tm_lastgal

        If Not (tdr.Istm_dtypNull) Then TextDeliveryType.Text = tdr.tm_dtyp
        ' Delivery type "W" is shown white on firebrick, and any other text is shown black on
        ' gainsboro.
        If TextDeliveryType.Text = "W" Then
            TextDeliveryType.BackColor = Color.Firebrick
            TextDeliveryType.ForeColor = Color.White
        Else
            TextDeliveryType.BackColor = Color.Gainsboro
            TextDeliveryType.ForeColor = Color.Black
        End If

        ' The field is reset first so that a contract value from the previous tank is not carried
        ' over.
        tankContract = 0
        If (tdr.tm_contract) Then tankContract = tdr.tm_contract

        ' The tank counts as consumptive only when EnergyConsumptiveTermCode is set, and that code
        ' is then selected as the invoice term.
        isConsumptive = False
        If (tdr.tm_consumptive) Then
            If My.Settings.EnergyConsumptiveTermCode <> "" Then
                isConsumptive = True
                ComboTerm.SelectedValue = My.Settings.EnergyConsumptiveTermCode
            End If
        End If

    End Sub


#End Region
End Class
