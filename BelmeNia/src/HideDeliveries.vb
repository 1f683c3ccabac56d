''' <summary>
''' Lets the user choose which dispatch-grid columns to hide, and keeps that choice as a
''' comma-separated list of column keys in My.Settings.dispatchColumns. On load, every checkbox is
''' ticked first, and then each key found in the stored list unticks its box, so an unticked box
''' means a hidden column. ButtonOK walks the boxes in a fixed order, writes the key of each
''' unticked one back into the list, and saves the settings. ButtonReset only ticks boxes, and
''' ButtonCancel closes without writing. A key written by ButtonOK must match a Case label in the
''' load handler, or that box's choice is lost when the form is reopened.
''' </summary>
Public Class HideDeliveries
    ''' <summary>
    ''' Disposes the form without writing dispatchColumns, so any box changes made since load are
    ''' dropped.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        Me.Dispose()
    End Sub

    Private Sub ButtonReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReset.Click
        ' Nothing is stored here. ButtonOK rebuilds the value from the boxes and saves it.
        ' Ticking every box means ButtonOK will store no keys, so all columns show again.
        For Each C As Control In Me.Controls

            ' Only the form's direct child controls are visited here; a checkbox placed inside
            ' another container is not in Me.Controls and keeps its current state.
            If TypeOf C Is CheckBox Then
                DirectCast(C, CheckBox).Checked = True
            End If

        Next
    End Sub


    Private Sub HideDispatch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.ForeColor = Color.Red
        ' Any exception other than NullReferenceException is caught by the empty handler below. It
        ' ends the key loop wherever it stopped, so boxes for keys not yet reached stay ticked.
        Try
            ' Every box starts ticked, so a box whose key is absent from the stored list shows its
            ' column; the stored keys then untick boxes one at a time.
            For Each C As Control In Me.Controls
                If TypeOf C Is CheckBox Then
                    DirectCast(C, CheckBox).Checked = True
                End If
            Next
            ' These three boxes are shown only when either setting flag is True. When they are
            ' hidden, their Checked state is still loaded here and read back by ButtonOK, so a
            ' stored key such as leak is written out again unchanged.
            CheckLeak.Visible = My.Settings.AgVV8 Or My.Settings.agvv81
            CheckRunOut.Visible = My.Settings.AgVV8 Or My.Settings.agvv81
            CheckContact.Visible = My.Settings.AgVV8 Or My.Settings.agvv81
            ' The stored string lists the hidden columns, not the shown ones.
            Dim strFields As String = My.Settings.dispatchColumns
            Dim FieldList() As String
            ' Split keeps empty and padded tokens and trims nothing. For example, "CNO,,ROUTE"
            ' gives CNO, an empty token and ROUTE, while " CNO" would match no Case.
            FieldList = strFields.Split(","c)

            Dim e2 As String
            For Each e2 In FieldList
                ' A token with no matching Case is ignored, since there is no Case Else; this
                ' covers empty tokens and the single space written in the NullReferenceException
                ' handler.
                Select Case e2
                    Case "CNO" : CheckBoxLPCNO.Checked = False
                    Case "ANAME" : CheckBoxLPNAME.Checked = False
                    Case "TKDD" : CheckBoxLPTKDESC.Checked = False
                    Case "DAD1" : CheckBoxLPAD1.Checked = False
                    Case "FILL" : CheckBoxFILL.Checked = False
                    Case "DCITY" : CheckBoxLPCITY.Checked = False
                    Case "DSTATE" : CheckBoxLPST.Checked = False
                    Case "COD" : CheckBoxLPCOD.Checked = False
                    Case "BALANCE" : CheckBoxLPCBAL.Checked = False
                    Case "DELV" : CheckBoxLPDTYPE.Checked = False
                    Case "DRVR" : CheckBoxLPDRVR.Checked = False
                    Case "ROUTE" : CheckBoxLPROUT.Checked = False
                    ' Both DATE here and CALLDATE below untick CheckBoxLPCDATE, but ButtonOK
                    ' writes only CALLDATE for that box.
                    Case "DATE" : CheckBoxLPCDATE.Checked = False

                    Case "NXDD" : CheckBoxLPNXDD.Checked = False
                    Case "CFDT2" : CheckBoxLPCFDT.Checked = False
                    Case "PFULL" : CheckBoxLPPFULL.Checked = False
                    Case "QTY" : CheckBoxLPQTY.Checked = False
                    Case "SCHD" : CheckBoxLPSCHD.Checked = False
                    Case "SSEQ" : CheckBoxLPSSEQ.Checked = False
                    Case "STRUCK" : CheckBoxLPSTRUCK.Checked = False
                    Case "SDATE" : CheckBoxLPSDATE.Checked = False
                    ' The box and key names differ here: CheckBoxLPCALL is stored as TYPE, and
                    ' ButtonOK uses the same pairing.
                    Case "TYPE" : CheckBoxLPCALL.Checked = False
                    Case "SEQ" : CheckBoxTankSeq.Checked = False
                    Case "CALLDATE" : CheckBoxLPCDATE.Checked = False
                    Case "CTCTNO" : CheckContract.Checked = False
                    Case "CTPRTP" : CheckPriceLevel.Checked = False
                    Case "CTPTYP" : CheckPriceType.Checked = False
                    Case "billto" : CheckBoxBillTo.Checked = False
                    Case "lat" : CheckLat.Checked = False
                    ' CheckLong is keyed by the string DataGridViewTextBoxColumn1, which is the
                    ' same text ButtonOK writes, so the two must be changed together.
                    Case "DataGridViewTextBoxColumn1" : CheckLong.Checked = False
                    Case "TownShip" : CheckTownShip.Checked = False
                    Case "OCMT1" : CheckOpenComment1.Checked = False
                    Case "County" : CheckCounty.Checked = False

                    Case "over90" : Checkover90.Checked = False
                    Case "leak" : CheckLeak.Checked = False
                    Case "runout" : CheckRunOut.Checked = False
                    Case "LastFill" : CheckLastFill.Checked = False
                    Case "Contact" : CheckContact.Checked = False
                    Case "bigComment" : CheckCallComment.Checked = False
                End Select

            Next
        Catch r As NullReferenceException
            ' This is reached when dispatchColumns is Nothing, which ButtonOK stores when every
            ' box is ticked, so Split throws. All boxes are already ticked by the first loop. The
            ' three Visible lines run before the Split, so they are set on this path too. The " " written
            ' here splits into one token that matches no key.
            My.Settings.dispatchColumns = " "
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Builds the stored list from scratch. Each block appends one key when its box is unticked,
    ''' with a leading comma only once something has already been added. For example, with CNO,
    ''' ROUTE and leak unticked and every other box ticked, the result is "CNO,ROUTE,leak", which
    ''' the load handler splits back into three tokens.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' In VB, comparing a String to Nothing with = is True both for Nothing and for an empty
        ' string. Each block relies on this to decide whether a separator is needed.
        Dim strFields As String = Nothing

        ' The key order here differs from the Case order in the load handler. This is harmless,
        ' because load matches each token on its own.
        If strFields = Nothing Then
            If CheckBoxLPCNO.Checked = False Then
                ' Concatenating Nothing with "CNO" yields "CNO", so the variable needs no
                ' empty-string initialisation before the first append.
                strFields += "CNO"
            End If
        Else
            If CheckBoxLPCNO.Checked = False Then
                strFields += ",CNO"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPNAME.Checked = False Then
                strFields += "ANAME"
            End If
        Else
            If CheckBoxLPNAME.Checked = False Then
                strFields += ",ANAME"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPTKDESC.Checked = False Then
                strFields += "TKDD"
            End If
        Else
            If CheckBoxLPTKDESC.Checked = False Then
                strFields += ",TKDD"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPAD1.Checked = False Then
                strFields += "DAD1"
            End If
        Else
            If CheckBoxLPAD1.Checked = False Then
                strFields += ",DAD1"
            End If
        End If
        If strFields = Nothing Then
            If CheckBoxLPCITY.Checked = False Then
                strFields += "DCITY"
            End If
        Else
            If CheckBoxLPCITY.Checked = False Then
                strFields += ",DCITY"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPST.Checked = False Then
                strFields += "DSTATE"
            End If
        Else
            If CheckBoxLPST.Checked = False Then
                strFields += ",DSTATE"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPCOD.Checked = False Then
                strFields += "COD"
            End If
        Else
            If CheckBoxLPCOD.Checked = False Then
                strFields += ",COD"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPCBAL.Checked = False Then
                strFields += "BALANCE"
            End If
        Else
            If CheckBoxLPCBAL.Checked = False Then
                strFields += ",BALANCE"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPDTYPE.Checked = False Then
                strFields += "DELV"
            End If
        Else
            If CheckBoxLPDTYPE.Checked = False Then
                strFields += ",DELV"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPDRVR.Checked = False Then
                strFields += "DRVR"
            End If
        Else
            If CheckBoxLPDRVR.Checked = False Then
                strFields += ",DRVR"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPROUT.Checked = False Then
                strFields += "ROUTE"
            End If
        Else
            If CheckBoxLPROUT.Checked = False Then
                strFields += ",ROUTE"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPCDATE.Checked = False Then
                ' This box is saved as CALLDATE; the load handler accepts both CALLDATE and DATE
                ' for it.
                strFields += "CALLDATE"
            End If
        Else
            If CheckBoxLPCDATE.Checked = False Then
                strFields += ",CALLDATE"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPNXDD.Checked = False Then
                strFields += "NXDD"
            End If
        Else
            If CheckBoxLPNXDD.Checked = False Then
                strFields += ",NXDD"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPCFDT.Checked = False Then
                strFields += "CFDT2"
            End If
        Else
            If CheckBoxLPCFDT.Checked = False Then
                strFields += ",CFDT2"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPPFULL.Checked = False Then
                strFields += "PFULL"
            End If
        Else
            If CheckBoxLPPFULL.Checked = False Then
                strFields += ",PFULL"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPQTY.Checked = False Then
                strFields += "QTY"
            End If
        Else
            If CheckBoxLPQTY.Checked = False Then
                strFields += ",QTY"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPSCHD.Checked = False Then
                strFields += "SCHD"
            End If
        Else
            If CheckBoxLPSCHD.Checked = False Then
                strFields += ",SCHD"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPSSEQ.Checked = False Then
                strFields += "SSEQ"
            End If
        Else
            If CheckBoxLPSSEQ.Checked = False Then
                strFields += ",SSEQ"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxLPSTRUCK.Checked = False Then
                strFields += "STRUCK"
            End If
        Else
            If CheckBoxLPSTRUCK.Checked = False Then
                strFields += ",STRUCK"
            End If
        End If
        If strFields = Nothing Then
            If CheckBoxLPSDATE.Checked = False Then
                strFields += "SDATE"
            End If
        Else
            If CheckBoxLPSDATE.Checked = False Then
                strFields += ",SDATE"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxFILL.Checked = False Then
                strFields += "FILL"
            End If
        Else
            If CheckBoxFILL.Checked = False Then
                strFields += ",FILL"
            End If
        End If

        ' The TYPE key belongs to CheckBoxLPCALL, so this block and the matching Case in the load
        ' handler must stay paired.
        If strFields = Nothing Then
            If CheckBoxLPCALL.Checked = False Then
                strFields += "TYPE"
            End If
        Else
            If CheckBoxLPCALL.Checked = False Then
                strFields += ",TYPE"
            End If
        End If

        If strFields = Nothing Then
            If CheckBoxTankSeq.Checked = False Then
                strFields += "SEQ"
            End If
        Else
            If CheckBoxTankSeq.Checked = False Then
                strFields += ",SEQ"
            End If
        End If
        If strFields = Nothing Then
            If CheckContract.Checked = False Then
                strFields += "CTCTNO"
            End If
        Else
            If CheckContract.Checked = False Then
                strFields += ",CTCTNO"
            End If
        End If
        If strFields = Nothing Then
            If CheckPriceLevel.Checked = False Then
                strFields += "CTPRTP"
            End If
        Else
            If CheckPriceLevel.Checked = False Then
                strFields += ",CTPRTP"
            End If
        End If
        If strFields = Nothing Then
            If CheckPriceType.Checked = False Then
                strFields += "CTPTYP"
            End If
        Else
            If CheckPriceType.Checked = False Then
                strFields += ",CTPTYP"
            End If
        End If
        If strFields = Nothing Then
            If CheckBoxBillTo.Checked = False Then
                strFields += "billto"
            End If
        Else
            If CheckBoxBillTo.Checked = False Then
                strFields += ",billto"
            End If
        End If
        If strFields = Nothing Then
            If CheckLat.Checked = False Then
                strFields += "lat"
            End If
        Else
            If CheckLat.Checked = False Then
                strFields += ",lat"
            End If
        End If
        If strFields = Nothing Then
            If CheckLong.Checked = False Then
                strFields += "DataGridViewTextBoxColumn1"
            End If
        Else
            If CheckLong.Checked = False Then
                strFields += ",DataGridViewTextBoxColumn1"
            End If
        End If
        If strFields = Nothing Then
            If CheckTownShip.Checked = False Then
                strFields += "TownShip"
            End If
        Else
            If CheckTownShip.Checked = False Then
                strFields += ",TownShip"
            End If
        End If
        If strFields = Nothing Then
            If CheckOpenComment1.Checked = False Then
                strFields += "OCMT1"
            End If
        Else
            If CheckOpenComment1.Checked = False Then
                strFields += ",OCMT1"
            End If
        End If
        If strFields = Nothing Then
            If CheckCounty.Checked = False Then
                strFields += "County"
            End If
        Else
            If CheckCounty.Checked = False Then
                strFields += ",County"
            End If
        End If
        ' The leak, runout and Contact blocks run even when those boxes are hidden, so the state
        ' loaded for them passes straight through to the saved list.
        If strFields = Nothing Then
            If CheckLeak.Checked = False Then
                strFields += "leak"
            End If
        Else
            If CheckLeak.Checked = False Then
                strFields += ",leak"
            End If
        End If
        If strFields = Nothing Then
            If CheckRunOut.Checked = False Then
                strFields += "runout"
            End If
        Else
            If CheckRunOut.Checked = False Then
                strFields += ",runout"
            End If
        End If
        If strFields = Nothing Then
            If Checkover90.Checked = False Then
                strFields += "over90"
            End If
        Else
            If Checkover90.Checked = False Then
                strFields += ",over90"
            End If
        End If
        If strFields = Nothing Then
            If CheckLastFill.Checked = False Then
                strFields += "LastFill"
            End If
        Else
            If CheckLastFill.Checked = False Then
                strFields += ",LastFill"
            End If
        End If
        ' CheckContact is stored as Contact; CheckContract, which is a different box, is stored as
        ' CTCTNO above.
        If strFields = Nothing Then
            If CheckContact.Checked = False Then
                strFields += "Contact"
            End If
        Else
            If CheckContact.Checked = False Then
                strFields += ",Contact"
            End If
        End If
        If strFields = Nothing Then
            If CheckCallComment.Checked = False Then
                strFields += "bigComment"
            End If
        Else
            If CheckCallComment.Checked = False Then
                strFields += ",bigComment"
            End If
        End If

        ' If no box is unticked, strFields is still Nothing and Nothing is stored. The next load
        ' then takes the NullReferenceException path and shows every column.
        With My.Settings
            .dispatchColumns = strFields
        End With
        ' Save persists the user settings so the list survives a restart. Close comes after it so
        ' the form exits only once the value has been written.
        My.Settings.Save()
        Me.Close()

    End Sub
End Class
