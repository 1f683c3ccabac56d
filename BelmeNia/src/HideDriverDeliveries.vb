''' <summary>
''' Lets the user choose which delivery columns to hide by unchecking boxes, and keeps that choice
''' as a comma-separated list of column tokens in My.Settings.DeliveriesColumns. On load every
''' checkbox is checked, then each token in the saved list unchecks its matching box, so a checked
''' box means shown and an unchecked one means hidden. The OK handler walks the boxes in a fixed
''' order, appends the token of each unchecked box to a new list, saves it and closes. Cancel
''' disposes the form without writing anything, and Reset only rechecks boxes on screen. The token
''' strings in Load and OK must match for a choice to survive a round trip.
''' </summary>
Public Class HideDriverDeliveries

    ''' <summary>
    ''' Disposes the form without touching My.Settings, so any boxes changed since Load are
    ''' discarded and the saved list stays as it was.
    ''' </summary>
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Dispose()
    End Sub
    ''' <summary>
    ''' Marks every column as shown again, but only on screen. Nothing is saved until OK writes the
    ''' settings, so pressing Cancel after Reset keeps the old list.
    ''' </summary>
    Private Sub ButtonReset_Click(sender As Object, e As EventArgs) Handles ButtonReset.Click
        ' Controls holds only the form's direct children, so a CheckBox placed inside a container
        ' such as a GroupBox or Panel would not be reached by this loop.
        For Each c As Control In Controls
            If TypeOf (c) Is CheckBox Then CType(c, CheckBox).Checked = True
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the checkbox state from the saved setting each time the form opens, so the dialog
    ''' starts from what was last saved rather than from the designer's Checked values.
    ''' </summary>
    Private Sub HideDriverDeliveries_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label1.ForeColor = Color.Red
        ' Checking everything first makes shown the default: a box whose token is absent from the
        ' saved list stays checked, and only listed tokens are cleared below. Like the Reset loop,
        ' this reaches only the form's direct child controls.
        For Each c As Control In Controls
            If TypeOf (c) Is CheckBox Then CType(c, CheckBox).Checked = True
        Next
        ' Visible is True when either of the two settings flags is True. Checked is not touched
        ' here, so a hidden box still keeps whatever the saved list gives it, and OK still reads
        ' it.
        CheckLeak.Visible = My.Settings.AgVV8 Or My.Settings.agvv81
        CheckRunOut.Visible = My.Settings.AgVV8 Or My.Settings.agvv81

        Dim DeliveriesColumns As String = My.Settings.DeliveriesColumns

        ' In Visual Basic a String compared with Nothing is compared with the empty string, so
        ' both an unset and an empty setting skip the parse and leave every box checked.
        If DeliveriesColumns <> Nothing Then
            ' Tokens are not trimmed. A saved value such as "fc_name, fc_city" yields " fc_city"
            ' with a leading space, which matches no Case below, so that box would stay checked.
            Dim columns() As String = DeliveriesColumns.Split(",")

            For Each c In columns
                ' Each token clears one box on its own, so token order does not matter. A repeated
                ' token just clears the same box again, and a token with no Case is ignored
                ' without error.
                Select Case c
                    Case "fc_contact"
                        ' The list names hidden columns, so a match always clears the box; no
                        ' token ever sets a box back to checked.
                        CheckContact.Checked = False
                    Case "fc_name"
                        CheckBoxLPNAME.Checked = False
                    Case "fc_tankdesc"
                        CheckBoxLPTKDESC.Checked = False
                    Case "fc_address1"
                        CheckBoxLPAD1.Checked = False
                    Case "fc_fill"
                        CheckBoxFILL.Checked = False
                    Case "fc_city"
                        CheckBoxLPCITY.Checked = False
                    Case "fc_state"
                        CheckBoxLPST.Checked = False
                    Case "fc_cod"
                        CheckBoxLPCOD.Checked = False
                    Case "fc_balance"
                        CheckBoxLPCBAL.Checked = False
                    Case "fc_driver"
                        CheckBoxLPDRVR.Checked = False
                    Case "fc_route"
                        CheckBoxLPROUT.Checked = False
                    Case "fc_date"
                        CheckBoxLPCDATE.Checked = False
                    Case "fc_nxdd"
                        CheckBoxLPNXDD.Checked = False
                    Case "fc_cdate"
                        CheckBoxLPCFDT.Checked = False
                    Case "fc_pfull"
                        CheckBoxLPPFULL.Checked = False
                    Case "fc_quantity"
                        CheckBoxLPQTY.Checked = False
                    Case "fc_scheduled"
                        CheckBoxLPSCHD.Checked = False
                    Case "fc_sseq"
                        CheckBoxLPSSEQ.Checked = False
                    ' Both STRUCK and fc_struck clear CheckBoxLPSTRUCK. OK writes only fc_struck,
                    ' so after the next save the list holds the fc_struck form.
                    Case "STRUCK"
                        CheckBoxLPSTRUCK.Checked = False
                    Case "fc_sdate"
                        CheckBoxLPSDATE.Checked = False
                    Case "fc_type"
                        CheckBoxLPCALL.Checked = False
                    Case "fc_tank"
                        CheckBoxTankSeq.Checked = False
                    Case "fc_billTo"
                        CheckBoxBillTo.Checked = False
                    Case "fc_ocomment1"
                        CheckOpenComment.Checked = False
                    Case "fc_delivery"
                        CheckDeliveryType.Checked = False
                    Case "fc_lat"
                        CheckLat.Checked = False
                    Case "fc_long"
                        CheckLong.Checked = False
                    Case "fc_contract"
                        CheckContract.Checked = False
                    Case "fc_prtp"
                        CheckPriceLevel.Checked = False
                    Case "fc_ptyp"
                        CheckPriceType.Checked = False
                    Case "fc_township"
                        CheckTownship.Checked = False
                    Case "fc_struck"
                        CheckBoxLPSTRUCK.Checked = False
                    Case "fc_time"
                        CheckCallInTime.Checked = False
                    Case "fc_date2"
                        CheckCallInDate.Checked = False
                    Case "fc_runout"
                        CheckRunOut.Checked = False
                    Case "fc_leak"
                        CheckLeak.Checked = False
                    Case "fc_item1"
                        CheckItem.Checked = False
                    Case "fc_routeSeq"
                        checkRouteSeq.Checked = False
                    Case "fc_bigComment"
                        CheckLongComment.Checked = False
                    Case "fc_percentfull"
                        CheckPctFull.Checked = False
                    Case "fc_newCall"
                        CheckNewCall.Checked = False
                    Case "fc_upr"
                        CheckCallUPR.Checked = False
                    Case "fc_lastDeliberyDate"
                        checkLastDeliveryDate.Checked = False
                    Case "fc_paytype"
                        CheckPayType.Checked = False
                    Case "fc_tankSize"
                        Checktanksize.Checked = False
                    Case "fc_tankGroup"
                        Checktankgroup.Checked = False
                    Case "fc_fixedDays"
                        Checkfixeddays.Checked = False
                    Case "fc_kfact"
                        Checkkfactor.Checked = False
                    Case "fc_poNumber"
                        CheckPO.Checked = False

                End Select
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds the hidden-column list from scratch rather than editing the saved one, so the new
    ''' setting reflects exactly the boxes that are unchecked now. Any old token that no block below
    ''' produces, such as STRUCK or an unknown value, is dropped on save.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        Try
            Dim DeliveriesColumns As String

            ' Starting from Nothing makes the first unchecked box take the first branch and write
            ' its token without a leading comma. Every later unchecked box takes the Else branch
            ' and appends a comma plus its token.
            DeliveriesColumns = Nothing

            ' Worked example: with only CheckContact and CheckBoxLPCITY unchecked, this block sets
            ' "fc_contact", the blocks in between add nothing, and the city block's Else branch
            ' appends ",fc_city", giving "fc_contact,fc_city". If CheckContact is checked, the
            ' list stays Nothing until the next unchecked box.
            If DeliveriesColumns = Nothing Then
                If CheckContact.Checked = False Then DeliveriesColumns = "fc_contact"
            Else
                If CheckContact.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_contact"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPNAME.Checked = False Then DeliveriesColumns = "fc_name"
            Else
                If CheckBoxLPNAME.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_name"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPTKDESC.Checked = False Then DeliveriesColumns = "fc_tankdesc"
            Else
                If CheckBoxLPTKDESC.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_tankdesc"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPAD1.Checked = False Then DeliveriesColumns = "fc_address1"
            Else
                If CheckBoxLPAD1.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_address1"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPCITY.Checked = False Then DeliveriesColumns = "fc_city"
            Else
                If CheckBoxLPCITY.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_city"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPST.Checked = False Then DeliveriesColumns = "fc_state"
            Else
                If CheckBoxLPST.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_state"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPCOD.Checked = False Then DeliveriesColumns = "fc_cod"
            Else
                If CheckBoxLPCOD.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_cod"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPCBAL.Checked = False Then DeliveriesColumns = "fc_balance"
            Else
                If CheckBoxLPCBAL.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_balance"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPDRVR.Checked = False Then DeliveriesColumns = "fc_driver"
            Else
                If CheckBoxLPDRVR.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_driver"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPROUT.Checked = False Then DeliveriesColumns = "fc_route"
            Else
                If CheckBoxLPROUT.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_route"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPCDATE.Checked = False Then DeliveriesColumns = "fc_date"
            Else
                If CheckBoxLPCDATE.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_date"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPNXDD.Checked = False Then DeliveriesColumns = "fc_nxdd"
            Else
                If CheckBoxLPNXDD.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_nxdd"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPCFDT.Checked = False Then DeliveriesColumns = "fc_cdate"
            Else
                If CheckBoxLPCFDT.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_cdate"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPPFULL.Checked = False Then DeliveriesColumns = "fc_pfull"
            Else
                If CheckBoxLPPFULL.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_pfull"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPQTY.Checked = False Then DeliveriesColumns = "fc_quantity"
            Else
                If CheckBoxLPQTY.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_quantity"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPSCHD.Checked = False Then DeliveriesColumns = "fc_scheduled"
            Else
                If CheckBoxLPSCHD.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_scheduled"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPSSEQ.Checked = False Then DeliveriesColumns = "fc_sseq"
            Else
                If CheckBoxLPSSEQ.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_sseq"
            End If
            If DeliveriesColumns = Nothing Then
                ' The token written must equal a Case label in Load. Here fc_struck matches the
                ' second of the two labels for this box.
                If CheckBoxLPSTRUCK.Checked = False Then DeliveriesColumns = "fc_struck"
            Else
                If CheckBoxLPSTRUCK.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_struck"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPSDATE.Checked = False Then DeliveriesColumns = "fc_sdate"
            Else
                If CheckBoxLPSDATE.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_sdate"
            End If
            ' Tokens are emitted in this block order, not in Load's Case order, which is fine
            ' because Load treats each token on its own. A new column needs both a block here and
            ' a Case in Load with the identical string.
            If DeliveriesColumns = Nothing Then
                If CheckBoxFILL.Checked = False Then DeliveriesColumns = "fc_fill"
            Else
                If CheckBoxFILL.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_fill"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxLPCALL.Checked = False Then DeliveriesColumns = "fc_type"
            Else
                If CheckBoxLPCALL.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_type"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxTankSeq.Checked = False Then DeliveriesColumns = "fc_tank"
            Else
                If CheckBoxTankSeq.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_tank"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckBoxBillTo.Checked = False Then DeliveriesColumns = "fc_billTo"
            Else
                If CheckBoxBillTo.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_billTo"
            End If

            ' Each block reads one box and touches only the running string, so removing or
            ' reordering a block changes only where its token lands in the list.
            If DeliveriesColumns = Nothing Then
                If CheckTownship.Checked = False Then DeliveriesColumns = "fc_township"
            Else
                If CheckTownship.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_township"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckPriceLevel.Checked = False Then DeliveriesColumns = "fc_prtp"
            Else
                If CheckPriceLevel.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_prtp"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckPriceType.Checked = False Then DeliveriesColumns = "fc_ptyp"
            Else
                If CheckPriceType.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_ptyp"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckContract.Checked = False Then DeliveriesColumns = "fc_contract"
            Else
                If CheckContract.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_contract"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckLat.Checked = False Then DeliveriesColumns = "fc_lat"
            Else
                If CheckLat.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_lat"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckLong.Checked = False Then DeliveriesColumns = "fc_long"
            Else
                If CheckLong.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_long"
            End If

            If DeliveriesColumns = Nothing Then
                If CheckDeliveryType.Checked = False Then DeliveriesColumns = "fc_delivery"
            Else
                If CheckDeliveryType.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_delivery"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckOpenComment.Checked = False Then DeliveriesColumns = "fc_ocomment1"
            Else
                If CheckOpenComment.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_ocomment1"
            End If
            If DeliveriesColumns = Nothing Then
                ' CheckLeak and CheckRunOut are read even when Load made them invisible. A hidden
                ' box that the saved list had unchecked keeps its token in the new list.
                If CheckLeak.Checked = False Then DeliveriesColumns = "fc_leak"
            Else
                If CheckLeak.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_leak"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckRunOut.Checked = False Then DeliveriesColumns = "fc_runout"
            Else
                If CheckRunOut.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_runout"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckCallInDate.Checked = False Then DeliveriesColumns = "fc_date2"
            Else
                If CheckCallInDate.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_date2"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckCallInTime.Checked = False Then DeliveriesColumns = "fc_time"
            Else
                If CheckCallInTime.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_time"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckItem.Checked = False Then DeliveriesColumns = "fc_item1"
            Else
                If CheckItem.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_item1"
            End If

            If DeliveriesColumns = Nothing Then
                If CheckPctFull.Checked = False Then DeliveriesColumns = "fc_percentfull"
            Else
                If CheckPctFull.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_percentfull"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckLongComment.Checked = False Then DeliveriesColumns = "fc_bigComment"
            Else
                If CheckLongComment.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_bigComment"
            End If
            If DeliveriesColumns = Nothing Then
                If checkRouteSeq.Checked = False Then DeliveriesColumns = "fc_routeSeq"
            Else
                If checkRouteSeq.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_routeSeq"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckPctFull.Checked = False Then DeliveriesColumns = "fc_percentfull"
            Else
                If CheckPctFull.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_percentfull"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckNewCall.Checked = False Then DeliveriesColumns = "fc_newCall"
            Else
                If CheckNewCall.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_newCall"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckCallUPR.Checked = False Then DeliveriesColumns = "fc_upr"
            Else
                If CheckCallUPR.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_upr"
            End If
            If DeliveriesColumns = Nothing Then
                ' This token string must stay spelled exactly as the matching Case in Load, or the
                ' box would come back checked the next time the form opens.
                If checkLastDeliveryDate.Checked = False Then DeliveriesColumns = "fc_lastDeliberyDate"
            Else
                If checkLastDeliveryDate.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_lastDeliberyDate"
            End If
            If DeliveriesColumns = Nothing Then
                If CheckPayType.Checked = False Then DeliveriesColumns = "fc_paytype"
            Else
                If CheckPayType.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_paytype"
            End If
            If DeliveriesColumns = Nothing Then
                If Checkkfactor.Checked = False Then DeliveriesColumns = "fc_kfact"
            Else
                If Checkkfactor.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_kfact"
            End If
            If DeliveriesColumns = Nothing Then
                If Checktanksize.Checked = False Then DeliveriesColumns = "fc_tankSize"
            Else
                If Checktanksize.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_tankSize"
            End If
            If DeliveriesColumns = Nothing Then
                If Checkfixeddays.Checked = False Then DeliveriesColumns = "fc_fixedDays"
            Else
                If Checkfixeddays.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_fixedDays"
            End If
            If DeliveriesColumns = Nothing Then
                If Checktankgroup.Checked = False Then DeliveriesColumns = "fc_tankGroup"
            Else
                If Checktankgroup.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_tankGroup"
            End If
            ' This is the last block. After it the variable holds the full comma-separated list,
            ' or Nothing if every box is checked.
            If DeliveriesColumns = Nothing Then
                If CheckPO.Checked = False Then DeliveriesColumns = "fc_poNumber"
            Else
                If CheckPO.Checked = False Then DeliveriesColumns = DeliveriesColumns & ",fc_poNumber"
            End If

            ' When no box is unchecked this stores Nothing, which Load's comparison treats the
            ' same as an empty string, so no columns are hidden. Save persists the user-scoped
            ' settings so the choice survives a restart.
            With My.Settings
                .DeliveriesColumns = DeliveriesColumns
                .Save()
            End With
            ' Close runs only after Save returns. If Save throws, the dialog stays open and the
            ' exception goes to ShowEx.
            Me.Close()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
End Class
