''' <summary>
''' Lets the user pick an account and one of that account's tanks, then passes both numbers to
''' OfficeHelpers.LeakTestForm and closes. The account list is filled when the form loads. Picking
''' an account, whether from the list, through the lookup dialog or by a typed number checked when
''' the box loses focus, refills the tank list for that account, and a lone tank is selected
''' automatically. EnableButtons turns Generate on once both combos have a selection, and data
''' errors are shown through Helpers.ShowEx instead of being thrown.
''' </summary>
Public Class SystemTestForm

    Private r As data.tank_masterRow
    Private acct As Long
    Private tank As Integer

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub ButtonGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGenerate.Click

        ' Both selections are checked again here, whatever the button's enabled state, so
        ' LeakTestForm never gets a missing value.
        If ComboAccount.SelectedIndex <> -1 And ComboTank.SelectedIndex <> -1 Then
            Call OfficeHelpers.LeakTestForm(CType(ComboAccount.SelectedValue, Long), CType(ComboTank.SelectedValue, Long))
            Me.Close()
        End If

    End Sub

    Private Sub ButtonLookupAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLookupAccount.Click

        Dim frm As New LookupAccount
        With frm
            .ShowDialog()
            If .DialogResult = Windows.Forms.DialogResult.OK Then
                ' Setting SelectedValue changes the account selection, which raises
                ' SelectedIndexChanged and reloads the tanks.
                Me.ComboAccount.SelectedValue = .AcctNumber
            End If
        End With
        frm.Dispose()

    End Sub

    Private Sub ComboAccount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboAccount.LostFocus

        Dim dt As New data.account_masterDataTable
        Try
            ErrPro.SetError(ComboAccount, "")

            ' Non-numeric text is ignored. A number too large for Integer makes CInt throw, and
            ' the Catch reports it.
            If IsNumeric(Me.ComboAccount.Text) Then

                Account_masterTableAdapter.Fill_Account(dt, CInt(Me.ComboAccount.Text))

                ' An empty result means no account has that number, so the error provider flags
                ' the box and the selection is left unchanged.
                If dt.Rows.Count <> 0 Then
                    Me.ComboAccount.SelectedValue = CInt(Me.ComboAccount.Text)
                Else
                    ErrPro.SetError(ComboAccount, "The account number you entered could not be found.")
                End If
            End If
        Catch ex As Exception
            Call Helpers.ShowEx(ex, False, Nothing)
        Finally
            dt.Dispose()
        End Try

    End Sub

    Private Sub ComboAccount_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboAccount.SelectedIndexChanged

        Try
            ErrPro.SetError(ComboAccount, "")

            If Me.ComboAccount.SelectedIndex >= 0 Then

                Me.Tank_masterTableAdapter.Fill_Account(Me.data.tank_master, CInt(Me.ComboAccount.SelectedValue))
                Me.Tank_masterBindingSource.Sort = "tm_tank"

                ' For example, an account with one tank gets it selected and Generate enabled.
                ' With three tanks the tank selection is cleared, so the user must choose.
                If Me.data.tank_master.Rows.Count = 1 Then
                    Me.ComboTank.SelectedIndex = 0
                    Call EnableButtons()
                Else
                    Me.ComboTank.SelectedIndex = -1
                End If

            End If
        Catch ex As Exception
            Call Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub ComboTank_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboTank.SelectedIndexChanged

        If Me.ComboTank.SelectedIndex >= 0 Then Call EnableButtons()

    End Sub

    Private Sub TankInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Me.Account_masterTableAdapter.Fill(Me.data.account_master)
            Me.Account_masterBindingSource.Sort = "am_display"

            ' The fill would otherwise leave the first sorted account selected. Clearing it starts
            ' the form with no account and no tanks loaded.
            Me.ComboAccount.SelectedIndex = -1

        Catch ex As Exception
            Call Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub EnableButtons()

        Dim enabled As Boolean = False

        If Me.ComboAccount.SelectedIndex <> -1 Then
            enabled = True
        Else
            enabled = False
        End If

        ' Enabled ends up True only when both ComboAccount and ComboTank have an index other than
        ' -1.
        If enabled AndAlso Me.ComboTank.SelectedIndex <> -1 Then
            enabled = True
        Else
            enabled = False
        End If

        Me.ButtonGenerate.Enabled = enabled

    End Sub

End Class
