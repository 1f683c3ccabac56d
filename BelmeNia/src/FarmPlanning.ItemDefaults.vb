Imports System.Drawing.Printing

Partial Public Class FarmPlanning
    Inherits System.Windows.Forms.Form

    '**************************************************************************************
    ' NAME:         ServiceDefaults
    '
    ' DESCRIPTION:  Sets the rate and quantities of the per-acre service rows in the blend table
    '
    '**************************************************************************************
    Private Sub ServiceDefaults()

        'Fill the rate and quantities for services applied per acre

        Dim item As DataRow

        Try

            ' Reads the form-level acres; rows other than services are left alone.
            For Each item In Blend.Tables("blend_detail").Rows
                If item("bd_code") = "S" Then
                    Select Case item("bd_UA")
                        ' "ACR" and "AC" are both per-acre units: on 80 acres the rate is 1 and
                        ' each quantity is 80.
                        Case "ACR"
                            item("bd_rate") = 1
                            item("bd_QR") = acres
                            item("bd_QB") = acres
                            item("bd_QS") = acres
                        Case "AC"
                            item("bd_rate") = 1
                            item("bd_QR") = acres
                            item("bd_QB") = acres
                            item("bd_QS") = acres
                        Case "TON"
                        Case "TN"
                    End Select

                End If
            Next

        Catch ex As Exception
            ' Reported, not rethrown; rows already changed keep their new values.
            ShowEx(ex, False, Nothing)
        Finally
        End Try
    End Sub
    '********************************************************************************
    '* 
    '*  Name:   SetItemDefault
    '* 
    '*  Function:  Set the defaults for the various fields
    '*      so that everthing is dense
    '* 
    '*  Inputs:   Data Row of new item
    '*               acres for quantities 
    '* 
    '**********************************************************************************
    Private Sub SetItemDefault(r As DataRow,
                                                  acres As Double)


        Dim items As data.item_masterRow
        Dim balance As data.item_balanceRow
        Dim source As data.item_sourceRow

        Dim liquid_unit As Boolean = False   'logic variable for the sales unit of measure field

        Try
            ' A missing item row leaves r unchanged; stock is looked up only at the sales location
            ' from My.Settings.LocSales.
            items = Data.item_master.Rows.Find({r("bd_item")})                        'Use the choosen item
            balance = Data.item_balance.Rows.Find({r("bd_item"), My.Settings.LocSales})
            source = Data.item_source.Rows.Find({r("bd_item")})

            If Not items Is Nothing Then
                'Set the item description
                r("bd_desc") = items.im_desc
                'Set the item code for blend calculations
                If items.im_fertilizer = 1 Then
                    ' Fertilizer is put in pounds unless a later chemical or service step resets
                    ' bd_UA.
                    r("bd_code") = "F"
                    r("bd_blend") = True                   'Include in blend calcs as default
                    r("bd_UA") = "LBS"
                    r("bd_convert") = 2000
                End If
                'if Liquid then weight correction
                If Not balance Is Nothing Then
                    Select Case balance.ib_sunit
                        Case "GA", "GAL"
                            liquid_unit = True
                    End Select
                End If

                'set the weight and density
                If Not source Is Nothing Then
                    ' Liquid rows, set by the screen flag or a gallon sales unit, carry the source
                    ' weight as bd_weight with density 1; dry rows keep weight 1 and carry it as
                    ' density.
                    If liquid Or liquid_unit Then
                        r("bd_weight") = source.is_weight
                        r("bd_density") = 1
                    Else
                        r("bd_weight") = 1
                        r("bd_density") = source.is_weight
                    End If
                Else
                    r("bd_weight") = 1
                    r("bd_density") = 1
                End If

                ' Chemical and service codes are set only when a stock row exists at the sales
                ' location.
                If Not balance Is Nothing Then
                    'Set the item code for blend calculations
                    If items.im_chemical = 1 Then
                        r("bd_code") = "A"
                        r("bd_blend") = True
                        r("bd_UA") = balance.ib_aunit
                    End If
                    ' Runs after the chemical step, so an item flagged both chemical and service
                    ' ends up "S" but keeps bd_blend True. An item with no type flag is also
                    ' treated as a service.
                    If items.im_service = 1 Or
                             (items.im_fertilizer = 0 And items.im_chemical = 0 And items.im_service = 0) Then
                        r("bd_code") = "S"
                        r("bd_UA") = balance.ib_aunit
                    End If

                    r("bd_US") = balance.ib_sunit
                    ' A zero leaves the rate and quantities as they were. This uses the acres
                    ' parameter, not the form field: rate 150 on 40 acres gives QR and QB of 6000.
                    If Not balance.ib_quantity = 0 Then
                        r("bd_rate") = balance.ib_quantity
                        r("bd_QR") = balance.ib_quantity * acres
                        r("bd_QB") = balance.ib_quantity * acres
                    End If

                End If

                If r("bd_UA") = Nothing Then

                End If

                If r("bd_US") = Nothing Then

                End If

            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally

            items = Nothing
            balance = Nothing
            source = Nothing

        End Try

    End Sub

End Class
