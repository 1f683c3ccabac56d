' Partial form class that takes a dataset and a row from its caller through write-only properties
' and handles the buttons that open modal lookup dialogs, copying each dialog's result into this
' form's combo boxes and text boxes. Each dialog is disposed by its Using block. The item, bill-to
' and customer dialogs share the form's conn field. The bill-to and item lookups send errors to
' ShowEx instead of letting them escape the click handler.
Partial Public Class FuelCall
    Inherits System.Windows.Forms.Form

    WriteOnly Property FuelDataSet() As DataSet
        Set(ByVal value As DataSet)
            ' The caller hands over the dataset, and the form keeps it in ds; it cannot be read
            ' back through this property.
            ds = value
        End Set
    End Property
    WriteOnly Property FuelCallRow() As DataRow
        Set(ByVal value As DataRow)
            ' The row is stored in r, the same way the dataset is stored in ds.
            r = value
        End Set
    End Property

    ''' <summary>
    ''' One dialog fills the account, tank and bill-to name together.
    ''' </summary>
    Private Sub ButtonBillToLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBillToLookup.Click
        Using bta As New LookupByTankTo
            Try
                With bta
                    .ShowDialog()
                    ' Only OK copies values back; any other result leaves the account, tank and
                    ' bill-to fields unchanged.
                    If .DialogResult = Windows.Forms.DialogResult.OK Then
                        ComboAccount.SelectedValue = .AcctNumber
                        ' The account's info is loaded after the account is selected and before
                        ' the tank is selected; keep this order when changing these steps.
                        GetAcctInfo(.AcctNumber)
                        ComboTank.SelectedValue = .TankNumber
                        ' Only the bill-to name is shown, looked up through AccountInfo from the
                        ' number the dialog returned.
                        TextBillTo.Text = New AccountInfo(.BillToNumber).LookupName
                    End If
                End With
            Catch ex As Exception
                ' If a step fails, fields that were already set keep their new values.
                ShowEx(ex, False, Nothing)
            End Try
        End Using
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        ' A caller that opened this form with ShowDialog gets Cancel back.
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub ButtonEmergency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEmergency.Click
        EmergencyInstructions.Show()
    End Sub

    Private Sub ButtonInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonInfo.Click
        ' The dialog gets the current acct and conn, and nothing is read back from it.
        Using cd As New CustomerData()
            With cd
                .Account = acct
                .Connection = conn
                .ShowDialog()
            End With
        End Using
    End Sub

    Private Sub ButtonLookupAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLookupAccount.Click
        PromptCustomer()
    End Sub

    Private Sub ButtonLookupItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLookupItem1.Click
        ' The three item buttons differ only in which text box receives the chosen item.
        Using bi As New ItemPrompt
            Try
                With bi
                    .Connection = conn
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        TextItem1.Text = .Item
                    End If
                End With
            Catch ex As Exception
                ShowEx(ex, False, Nothing)
            End Try
        End Using
    End Sub

    Private Sub ButtonLookupItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLookupItem2.Click
        Using bi As New ItemPrompt
            Try
                With bi
                    .Connection = conn
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        TextItem2.Text = .Item
                    End If
                End With
            Catch ex As Exception
                ShowEx(ex, False, Nothing)
            End Try
        End Using
    End Sub

    Private Sub ButtonLookupItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLookupItem3.Click
        Using bi As New ItemPrompt
            Try
                With bi
                    .Connection = conn
                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        TextItem3.Text = .Item
                    End If
                End With
            Catch ex As Exception
                ShowEx(ex, False, Nothing)
            End Try
        End Using
    End Sub
End Class
