' Drives the right-click menu of the dispatch form's calls grid. When the menu opens, each item is
' enabled or disabled first from the number of selected grid rows and then from the filter combo's
' index. For indexes 3 and above, the filter state replaces the selection state. Each click
' handler passes its action to a form method and sends any exception to ShowEx, so errors are
' reported instead of leaving the event handler. Adding a driver opens a modal dialog and uses its
' driver value only when the dialog returns OK.
Imports System.ComponentModel

Partial Public Class FuelDispatch
    Inherits System.Windows.Forms.Form

    Private Sub ContextAddDriver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextAddDriver.Click
        ' The dialog is created before Try so that Finally can dispose it even when ShowDialog or
        ' AddDriver throws.
        Dim objOptForm As New AddDriver
        Try
            With objOptForm
                .Text = "Add Driver"
                .ShowDialog()
            End With
            ' Only an OK result adds a driver. Cancelling or closing the window leaves the driver
            ' list as it was, and CStr turns the dialog's driver value into a String.
            If objOptForm.DialogResult = Windows.Forms.DialogResult.OK Then
                AddDriver(CStr(objOptForm.driver))
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' once its driver value has been read.
            objOptForm.Dispose()
        End Try

    End Sub
    Private Sub ContextLP_Opening(sender As Object, e As CancelEventArgs) Handles Context.Opening

        Try
            ' Items are found by name string. If a name does not match, Item returns Nothing and
            ' setting Enabled throws, which jumps to the Catch and leaves the rest of the items
            ' unchanged.
            With Context

                ' With no rows selected, only adding a call or a driver is offered. One row
                ' enables every item. Several rows disable only Edit, because editing works on a
                ' single row.
                Select Case (DataGridLPCalls.SelectedRows.Count)
                    Case 0
                        .Items.Item("ContextLPAdd").Enabled = True
                        .Items.Item("ContextLPEdit").Enabled = False
                        .Items.Item("ContextAddDriver").Enabled = True
                        .Items.Item("ContextLPSchedule").Enabled = False
                        .Items.Item("ContextLPUnschedule").Enabled = False
                        .Items.Item("ContextLPCancel").Enabled = False
                    Case 1
                        .Items.Item("ContextLPAdd").Enabled = True
                        .Items.Item("ContextLPEdit").Enabled = True
                        .Items.Item("ContextAddDriver").Enabled = True
                        .Items.Item("ContextLPSchedule").Enabled = True
                        .Items.Item("ContextLPUnschedule").Enabled = True
                        .Items.Item("ContextLPCancel").Enabled = True
                    Case Is > 1
                        .Items.Item("ContextLPAdd").Enabled = True
                        .Items.Item("ContextLPEdit").Enabled = False
                        .Items.Item("ContextAddDriver").Enabled = True
                        .Items.Item("ContextLPSchedule").Enabled = True
                        .Items.Item("ContextLPUnschedule").Enabled = True
                        .Items.Item("ContextLPCancel").Enabled = True
                End Select
                ' Indexes 0 to 2, and -1 when nothing is chosen, match no case and keep the
                ' selection-based state. Otherwise this pass replaces it, for example 0 selected
                ' rows with index 3 still enables Schedule, Unschedule and Cancel.
                Select Case (ComboFilter.SelectedIndex)
                    Case 3
                        .Items.Item("ContextLPAdd").Enabled = True
                        .Items.Item("ContextLPEdit").Enabled = False
                        .Items.Item("ContextAddDriver").Enabled = True
                        .Items.Item("ContextLPSchedule").Enabled = True
                        .Items.Item("ContextLPUnschedule").Enabled = True
                        .Items.Item("ContextLPCancel").Enabled = True
                    ' Indexes 4 and 5 set the same state as index 3, except that Add is disabled
                    ' as well.
                    Case 4
                        .Items.Item("ContextLPAdd").Enabled = False
                        .Items.Item("ContextLPEdit").Enabled = False
                        .Items.Item("ContextAddDriver").Enabled = True
                        .Items.Item("ContextLPSchedule").Enabled = True
                        .Items.Item("ContextLPUnschedule").Enabled = True
                        .Items.Item("ContextLPCancel").Enabled = True
                    Case 5
                        .Items.Item("ContextLPAdd").Enabled = False
                        .Items.Item("ContextLPEdit").Enabled = False
                        .Items.Item("ContextAddDriver").Enabled = True
                        .Items.Item("ContextLPSchedule").Enabled = True
                        .Items.Item("ContextLPUnschedule").Enabled = True
                        .Items.Item("ContextLPCancel").Enabled = True
                    ' Index 6 or higher leaves only Add Driver enabled, whatever rows are
                    ' selected.
                    Case Is > 5
                        .Items.Item("ContextLPAdd").Enabled = False
                        .Items.Item("ContextLPEdit").Enabled = False
                        .Items.Item("ContextAddDriver").Enabled = True
                        .Items.Item("ContextLPSchedule").Enabled = False
                        .Items.Item("ContextLPUnschedule").Enabled = False
                        .Items.Item("ContextLPCancel").Enabled = False
                End Select

            End With
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Each menu handler wraps its call in Try so that a failure is reported through ShowEx and the
    ''' form stays usable.
    ''' </summary>
    Private Sub ContextLPAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextLPAdd.Click
        Try
            AddCall()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub ContextLPCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextLPCancel.Click
        Try
            CancelLPCall()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub ContextLPClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextLPClose.Click
        Try
            CloseLPCall()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub
    Private Sub ContextLPEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextLPEdit.Click
        Try
            EditCall()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub ContextLPScheduleToday_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextLPScheduleToday.Click
        Try
            ' The current date and time are passed as the schedule date.
            ScheduleLPCall(DateTime.Now)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub
    Private Sub ContextLPScheduleTomorrow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextLPScheduleTomorrow.Click
        Try
            ' AddDays(1) gives the same time of day on the next calendar day.
            ScheduleLPCall(DateTime.Now.AddDays(1))
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
End Class
