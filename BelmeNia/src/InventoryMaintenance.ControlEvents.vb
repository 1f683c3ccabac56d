' Handles the button, combo box, check box and date picker events of the inventory maintenance
' form, which covers end-of-day balances (EOD) and inventory received (IR). Each handler checks
' input through the ErrPro error provider, then calls the form's helper routines such as
' AddEODItem, AddIRItem, FilterEOD, GetEodData and GetRecData. It then sets which buttons and text
' boxes are enabled from the grid row counts. The save and delete handlers reload their data in a
' Finally block, so the view refreshes even when the database call fails. Most handlers pass
' exceptions to Helpers.ShowEx instead of letting them escape.
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class InventoryMaintenance
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Write-only, so other code can set the form's caller name, stored in _caller, but cannot read
    ''' it back through this property.
    ''' </summary>
    Public WriteOnly Property Caller() As String
        Set(ByVal value As String)
            _caller = value
        End Set
    End Property

    Private Sub ButtonAddEOD_Click(sender As Object, e As EventArgs) Handles ButtonAddEOD.Click

        Try
            ' Moving focus into the quantity box and back out lets its validation handlers run, so
            ' ErrPro reflects the current text before it is checked.
            TextQtyEOD.Focus()
            ButtonAddEOD.Focus()

            With ErrPro

                ' GetError returns an empty string when there is no error, so any message here
                ' means the quantity is invalid and nothing is added.
                If .GetError(TextQtyEOD) <> Nothing Then
                    Helpers.InvalidInput()
                    Exit Sub
                End If

            End With

            AddEODItem()

            ' Enabled takes the Integer row count through implicit conversion: 3 rows gives True
            ' and 0 rows gives False.
            ButtonSaveEOD.Enabled = Inventory_balanceDataGridView.Rows.Count
            ' Only one EOD item can be added before Add is turned off.
            ButtonAddEOD.Enabled = False

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub ButtonAddIR_Click(sender As Object, e As EventArgs) Handles ButtonAddIR.Click
        Try
            TextQtyIR1.Focus()
            TextQtyIR2.Focus()
            ButtonAddIR.Focus()

            With ErrPro

                ' Or evaluates both sides, so both quantity boxes must be free of errors before
                ' the item is added.
                If .GetError(TextQtyIR1) <> Nothing Or .GetError(TextQtyIR2) <> Nothing Then
                    Helpers.InvalidInput()
                    Exit Sub
                End If

            End With

            ' Passes False here, while the Unload handler passes True for the same routine.
            AddIRItem(False)

            ButtonSaveIR.Enabled = Inventory_receivedDataGridView.Rows.Count
            ButtonDeleteIR.Enabled = Inventory_receivedDataGridView.Rows.Count
            ' Vendor and invoice can be edited only while the received grid is empty. The first
            ' added row locks them, and deleting the last row unlocks them.
            TextVendor.Enabled = (Inventory_receivedDataGridView.Rows.Count = 0)
            TextInvoice.Enabled = (Inventory_receivedDataGridView.Rows.Count = 0)
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Try
            ' Cancel drops any filter, reloads the item master table and sorts it again by
            ' description.
            ClearFilter()
            Item_masterTableAdapter.Fill(Data.item_master)
            Item_masterBindingSource.Sort = "im_desc"
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Close()
    End Sub

    Private Sub ButtonDeleteEOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteEOD.Click
        Try
            ' The inner Try shows a failed delete, and the outer Finally still refreshes the EOD
            ' view whether the user chose No, the delete succeeded or it failed.
            Try
                If MessageBox.Show("Are you sure you want to delete this End of Day?", My.Application.Info.Title, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    ' Passes the selected date to the adapter's Delete_Date query. Nothing is
                    ' deleted unless the user answers Yes.
                    Inventory_balanceTableAdapter.Delete_Date(DateTimeEOD.Value)
                End If

            Catch ex As Exception
                Helpers.ShowEx(ex, False, Nothing)
            End Try
        Finally
            FilterEOD()
            GetEodData()
        End Try
    End Sub

    Private Sub ButtonDeleteIR_Click(sender As Object, e As EventArgs) Handles ButtonDeleteIR.Click
        Try
            DeleteIRItem()

            ButtonSaveIR.Enabled = Inventory_receivedDataGridView.Rows.Count
            ButtonDeleteIR.Enabled = Inventory_receivedDataGridView.Rows.Count
            TextVendor.Enabled = (Inventory_receivedDataGridView.Rows.Count = 0)
            TextInvoice.Enabled = (Inventory_receivedDataGridView.Rows.Count = 0)

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonLCConnect_Click(sender As Object, e As EventArgs) Handles ButtonLCConnect.Click

        Try
            ' Closes any existing connection first so the reopen starts clean.
            EnergyHelpers.IntL.CloseConnection()
            ' CByte throws an OverflowException when the meter setting is outside 0 to 255, and
            ' the Catch below reports it.
            EnergyHelpers.IntL.OpenConnection(1, CByte(My.Settings.LCMeters))
            EnableLC()


        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonPrintEOD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintEOD.Click
        ' And does not short-circuit. When the box is enabled and checked, the report goes to
        ' every enabled device, LC and Epson, which may be both or neither. Otherwise it goes to
        ' the thermal printer when one is named and not suppressed, or else to PrintSEOD.
        If CheckPrintNS.Enabled = True And CheckPrintNS.Checked = True Then
            If My.Settings.EnableLC = True Then EnergyHelpers.PrintLEOD(DateTimeEOD.Value.ToShortDateString(), True)
            If My.Settings.EnableEpson = True Then EnergyHelpers.PrintEEOD(DateTimeEOD.Value.ToShortDateString(), True)
        Else
            If My.Settings.ThermalPrinter <> "" And My.Settings.noEodToThermal = False Then
                EnergyHelpers.PrintTEOD(DateTimeEOD.Value.ToShortDateString(), True)
            Else
                EnergyHelpers.PrintSEOD(DateTimeEOD.Value.ToShortDateString(), True)
            End If
        End If

    End Sub

    Private Sub ButtonPrintIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrintIR.Click
        If CheckPrintNS.Enabled = True And CheckPrintNS.Checked = True Then

            ' Follows the same routing as the EOD print, with Neptune added as a third device, and
            ' passes the selected transaction number along with the date.
            If My.Settings.EnableLC = True Then PrintLIR(DateTimeIR.Value.ToShortDateString(), ComboTran.Text)
            If My.Settings.EnableEpson = True Then PrintEIR(DateTimeIR.Value.ToShortDateString(), ComboTran.Text)
            If My.Settings.EnableNeptune = True Then PrintNIR(DateTimeIR.Value.ToShortDateString(), ComboTran.Text)
        Else
            ' The noEodToThermal setting also keeps IR reports off the thermal printer.
            If My.Settings.ThermalPrinter <> "" And My.Settings.noEodToThermal = False Then
                PrintTIR(DateTimeIR.Value.ToShortDateString(), ComboTran.Text)

            Else
                PrintSIR(DateTimeIR.Value.ToShortDateString(), ComboTran.Text)
            End If
        End If
    End Sub

    Private Sub ButtonSaveComments_Click(sender As Object, e As EventArgs) Handles ButtonSaveComments.Click
        ' Stores both comment texts in the application settings.
        My.Settings.EnergyBOLComment1 = TextBOLComment1.Text
        My.Settings.EnergyBOLComment2 = TextBOLComment2.Text
    End Sub


    Private Sub ButtonSaveEOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveEOD.Click
        Try
            Try
                ' EndEdit commits any pending grid edit into the DataTable so that Update writes
                ' it. Without it, a row still being edited would be left out.
                Inventory_balanceBindingSource.EndEdit()
                Inventory_balanceTableAdapter.Update(Data.inventory_balance)
                Item_balanceBindingSource.EndEdit()
                Item_balanceTableAdapter.Update(Data.item_balance)
                ButtonPrintEOD.Enabled = True

            Catch ex As Exception
                Helpers.ShowEx(ex, False, Nothing)
            End Try
        Finally
            ' Both datasets are reloaded afterwards, so the grids show what the database actually
            ' holds.
            GetRecData()
            GetEodData()
        End Try
    End Sub

    Private Sub ButtonSaveIR_Click(sender As Object, e As EventArgs) Handles ButtonSaveIR.Click
        Try
            Try
                ' The balance calculation runs before Update, so its results are in the table when
                ' it is sent.
                CalcIRBalance()

                Inventory_receivedTableAdapter.Update(Data.inventory_received)
                ButtonPrintIR.Enabled = True

            Catch ex As Exception
                Helpers.ShowEx(ex, False, Nothing)
            End Try
        Finally
            GetRecData()
            GetEodData()
        End Try

    End Sub

    Private Sub ButtonUnload_Click(sender As Object, e As EventArgs) Handles ButtonUnload.Click
        Try
            With ErrPro
                ' Unload checks only the first quantity box, and it tests the text directly with
                ' IsNumeric instead of relying on focus validation.
                If Not IsNumeric(TextQtyIR1.Text) Then
                    .SetError(TextQtyIR1, "Receiving percent is required and must be a number.")
                Else
                    ' Clears an earlier error so a corrected value no longer shows as invalid.
                    ErrPro.SetError(TextQtyIR1, Nothing)
                    AddIRItem(True)
                End If
            End With

            ' The explicit comparison with 0 gives the same result as the implicit conversion used
            ' in the Add handlers.
            ButtonSaveIR.Enabled = (Inventory_receivedDataGridView.Rows.Count <> 0)
            ButtonDeleteIR.Enabled = (Inventory_receivedDataGridView.Rows.Count <> 0)
            TextVendor.Enabled = (Inventory_receivedDataGridView.Rows.Count = 0)
            TextInvoice.Enabled = (Inventory_receivedDataGridView.Rows.Count = 0)
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub CheckEnergy_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEnergy.CheckedChanged
        Try
            If CheckEnergy.Checked Then
                ' Shows only items whose im_energy flag is 1, and unchecking the box removes the
                ' filter.
                Item_masterBindingSource.Filter = "im_energy = 1"
            Else
                Item_masterBindingSource.Filter = Nothing
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try


    End Sub

    Private Sub ComboItemEOD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboItemEOD.SelectedIndexChanged
        Try
            GetEodData()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ComboItemIR_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboItemIR.SelectedIndexChanged
        Try
            GetRecData()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ComboTran_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboTran.SelectedIndexChanged
        Try
            FilterIR()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub DateTimeEOD_ValueChanged(sender As Object, e As EventArgs) Handles DateTimeEOD.ValueChanged
        Try
            FilterEOD()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub DateTimeIR_ValueChanged(sender As Object, e As EventArgs) Handles DateTimeIR.ValueChanged
        Try
            ' Rebuilds the transaction list for the new date. Setting SelectedIndex to 0 throws if
            ' that list is empty, and the Catch shows the error.
            SetupTranNumbers()
            ComboTran.SelectedIndex = 0
            FilterIR()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Because this handler exists, the grid does not show its default error dialog, and bad cell
    ''' values are ignored.
    ''' </summary>
    Private Sub Inventory_balanceDataGridView_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Inventory_balanceDataGridView.DataError

    End Sub


End Class
