' Event handlers for the EnergySettings form's buttons and check boxes. The lookup buttons each
' open a modal LookupItem dialog and copy the chosen item number into one text box. The discount
' buttons add, update or remove rows in Data.discount_lines, keyed by item number. The device
' buttons open a setup dialog modally and dispose it afterwards. OK hands off to SaveSettings, and
' Cancel closes the form by setting DialogResult; several check boxes enable or disable the
' controls that depend on them.
Partial Class EnergySettings
    Inherits System.Windows.Forms.Form

    Private Sub ButtonBrowseNucomm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseNucomm.Click
        Dim folderDlg As FolderBrowserDialog = New FolderBrowserDialog

        Try
            With folderDlg
                .ShowNewFolderButton = True

                ' The path is copied only when the user confirms with OK; cancelling leaves the
                ' existing folder text unchanged.
                If (.ShowDialog() = DialogResult.OK) Then
                    TextNucommFolder.Text = .SelectedPath
                End If
            End With
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' A dialog shown with ShowDialog is not disposed when it closes, so Finally releases
            ' it whether or not an exception was raised.
            folderDlg.Dispose()
        End Try

    End Sub


    Private Sub ButtonCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCash.Click
        Dim form As New LookupItem

        With form
            ' ShowDialog blocks until the lookup closes, so DialogResult and ItemNumber are final
            ' when they are read below.
            .ShowDialog()
            If .DialogResult = DialogResult.OK Then
                TextCashDisc.Text = .ItemNumber
            End If
            .Dispose()
        End With
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' Setting DialogResult on a modally shown form closes it and returns Cancel to whoever
        ' opened it.
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub ButtonDisc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDisc.Click
        Dim form As New LookupItem

        With form
            .ShowDialog()
            If .DialogResult = DialogResult.OK Then
                TextDiscItem.Text = .ItemNumber
            End If
            .Dispose()
        End With
    End Sub

    Private Sub ButtonDiscountAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDiscountAdd.Click
        Dim row As data.discount_linesRow
        Try
            ' Rate and percent are handled in two separate passes, each adding or updating the row
            ' for the item. For example, item A with rate 5 and percent 10 gives one row: the
            ' first pass adds it with dl_rate 5, and the second finds that row and sets dl_percent
            ' 10. If only one box holds a number, only that column is written. If the item box is
            ' empty, or neither box is numeric, no row changes.
            If (TextDiscItem.Text <> Nothing) And IsNumeric(TextDiscRate.Text) Then
                ' Rows.Find searches the table's primary key, so the item text is matched against
                ' the key column. An existing row is updated in place rather than duplicated.
                row = Data.discount_lines.Rows.Find(TextDiscItem.Text)
                If (row Is Nothing) Then
                    row = Data.discount_lines.Newdiscount_linesRow
                    row.dl_item = TextDiscItem.Text
                    row.dl_rate = TextDiscRate.Text
                    Data.discount_lines.Rows.Add(row)
                Else
                    row.dl_item = TextDiscItem.Text
                    row.dl_rate = TextDiscRate.Text
                End If
            End If
            If (TextDiscItem.Text <> Nothing) And IsNumeric(TextDiscPercent.Text) Then
                row = Data.discount_lines.Rows.Find(TextDiscItem.Text)
                If (row Is Nothing) Then
                    row = Data.discount_lines.Newdiscount_linesRow
                    row.dl_item = TextDiscItem.Text
                    row.dl_percent = TextDiscPercent.Text
                    Data.discount_lines.Rows.Add(row)
                Else
                    row.dl_item = TextDiscItem.Text
                    row.dl_percent = TextDiscPercent.Text
                End If
            End If
            ' The item, rate and percent boxes are cleared for the next add.
            TextDiscItem.Text = Nothing
            TextDiscRate.Text = Nothing
            TextDiscPercent.Text = Nothing
            ' The enabled state of the Delete button follows whether the table has any rows, after
            ' every add or update.
            ButtonDiscountDelete.Enabled = (Data.discount_lines.Rows.Count <> 0)

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            row = Nothing
        End Try

    End Sub

    Private Sub ButtonDiscountDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDiscountDelete.Click
        Dim row As data.discount_linesRow
        Try
            ' The row to delete is taken from the dl_item cell of the first selected grid row. If
            ' nothing is selected, indexing the selection throws, and ShowEx reports the
            ' exception; the table is left unchanged.
            row = Data.discount_lines.Rows.Find(DataGridDiscounts.SelectedRows.Item(0).Cells.Item("dl_item").Value)
            ' Delete marks the row as deleted in the DataTable. It is not removed from any
            ' underlying store here.
            row.Delete()
            ButtonDiscountDelete.Enabled = (Data.discount_lines.Rows.Count <> 0)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            row = Nothing
        End Try
    End Sub

    Private Sub ButtonExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExport.Click
        Call ExportDiscounts()
    End Sub

    Private Sub ButtonImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImport.Click
        Call ImportDiscounts()
    End Sub

    Private Sub ButtonEMH_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEMH.Click
        Dim emhSetup As New SetupEMH

        ' Each setup dialog runs modally and is then disposed, because ShowDialog does not dispose
        ' the form on close.
        emhSetup.ShowDialog()
        emhSetup.Dispose()
    End Sub
    Private Sub ButtonEpson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEpson.Click
        Dim epsonSetup As New SetupEpson

        epsonSetup.ShowDialog()
        epsonSetup.Dispose()
    End Sub

    Private Sub ButtonGPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGPS.Click
        Dim gpsSetup As New SetupGPS

        gpsSetup.ShowDialog()
        gpsSetup.Dispose()
    End Sub

    Private Sub ButtonIthaca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ithacaSetup As New SetupIthaca

        ithacaSetup.ShowDialog()
        ithacaSetup.Dispose()
    End Sub

    Private Sub ButtonLC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLC.Click
        Dim setupLC As New newLCSetup

        setupLC.ShowDialog()
        setupLC.Dispose()
    End Sub

    Private Sub ButtonLookupItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLookupItem.Click
        Dim form As New LookupItem

        With form
            .ShowDialog()
            If .DialogResult = DialogResult.OK Then
                TextSpecialUseTax.Text = .ItemNumber
            End If
            .Dispose()
        End With
    End Sub

    Private Sub ButtonLookupItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLookupItem1.Click
        Dim form As New LookupItem

        With form
            .ShowDialog()
            If .DialogResult = DialogResult.OK Then
                TextDepositItem.Text = .ItemNumber
            End If
            .Dispose()
        End With
    End Sub

    Private Sub ButtonLookupItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLookupItem2.Click
        Dim form As New LookupItem

        With form
            .ShowDialog()
            If .DialogResult = DialogResult.OK Then
                TextDefaultItem.Text = .ItemNumber
            End If
            .Dispose()
        End With
    End Sub

    Private Sub ButtonMidcom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMidcom.Click
        Dim midcomSetup As New SetupMidcom

        midcomSetup.ShowDialog()
        midcomSetup.Dispose()
    End Sub

    Private Sub ButtonNeptune_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNeptune.Click
        Dim neptuneSetup As New SetupNeptune

        neptuneSetup.ShowDialog()
        neptuneSetup.Dispose()
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' OK does not set DialogResult here; any closing of the form is left to SaveSettings.
        SaveSettings()
    End Sub

    Private Sub ButtonSurcharge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSurcharge.Click
        Dim form As New LookupItem

        With form
            .ShowDialog()
            If .DialogResult = DialogResult.OK Then
                TextSurchargeItem.Text = .ItemNumber
            End If
            .Dispose()
        End With
    End Sub

    Private Sub CheckBoxCustomVI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCustomVI.CheckedChanged
        ' Custom VI and load inspection are kept mutually exclusive. Checking either one clears
        ' and disables the other, and unchecking it re-enables the other, left clear. While one is
        ' checked the other is disabled, so a user can only check one while the other is clear. As
        ' a result, the Checked = False below does not change the value when the user acts.
        If CheckBoxCustomVI.Checked = True Then
            CheckBoxLoadInsp.Enabled = False
            CheckBoxLoadInsp.Checked = False
        Else
            CheckBoxLoadInsp.Enabled = True
            CheckBoxLoadInsp.Checked = False
        End If
    End Sub

    Private Sub CheckBoxLoadInsp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxLoadInsp.CheckedChanged
        If CheckBoxLoadInsp.Checked = True Then
            CheckBoxCustomVI.Enabled = False
            CheckBoxCustomVI.Checked = False
        Else
            CheckBoxCustomVI.Enabled = True
            CheckBoxCustomVI.Checked = False
        End If
    End Sub

    Private Sub CheckEMH_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEMH.CheckedChanged
        ' The EMH setup button is usable only while EMH is enabled.
        ButtonEMH.Enabled = CheckEMH.Checked
    End Sub

    Private Sub CheckEnableNucomm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEnableNucomm.CheckedChanged
        ' The folder box and the browse button are enabled together, only while Nucomm is enabled.
        TextNucommFolder.Enabled = CheckEnableNucomm.Checked
        ButtonBrowseNucomm.Enabled = CheckEnableNucomm.Checked
    End Sub

    Private Sub CheckEODPercent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEODPercent.CheckedChanged
        ' The capacity box is editable only while the end-of-day percent option is checked.
        TextCapacity.Enabled = CheckEODPercent.Checked
    End Sub
End Class
