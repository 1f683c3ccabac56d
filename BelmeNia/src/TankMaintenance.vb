''' <summary>
''' Lets the user pick an account and one of its tanks, then opens a tank check or tank editor
''' dialog for that pair. The account list loads once at form load. Each account change, whether
''' picked in the combo, typed and confirmed on leaving the combo, or returned by the lookup dialog,
''' reloads the tank list. The check and edit buttons start disabled on each account change. They
''' turn on only once a tank is selected, and only if the matching user setting allows it.
''' </summary>
Public Class TankMaintenance

    Private r As data.tank_masterRow
    Private acct As Long
    Private tank As Integer

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs only while the button is enabled, which EnableButtons allows once a tank is selected;
    ''' both combos' values and texts go to the editor before it opens modally.
    ''' </summary>
    Private Sub ButtonEditTank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEditTank.Click
        Try
            Dim x As New TankEditor
            With x
                .AccountNumber = CType(Me.ComboAccount.SelectedValue, Long)
                .AccountName = Me.ComboAccount.Text
                .TankNumber = CType(Me.ComboTank.SelectedValue, Integer)
                .TankDescription = Me.ComboTank.Text
                .ShowDialog()
            End With
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
            x.Dispose()
        Catch ex As Exception
            Helpers.ShowEx(ex, False)
        End Try
    End Sub

    Private Sub ButtonLookupAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLookupAccount.Click
        Dim x As New LookupAccount
        With x
            .ShowDialog()
            If .DialogResult = Windows.Forms.DialogResult.OK Then
                ' Setting the value raises ComboAccount_SelectedIndexChanged, which loads that
                ' account's tanks.
                Me.ComboAccount.SelectedValue = .AcctNumber
            End If
        End With
        x.Dispose()
    End Sub

    Private Sub ButtonTankCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTankCheck.Click
        Try
            Dim x As New TankCheck
            With x
                .AccountNumber = CType(Me.ComboAccount.SelectedValue, Long)
                .AccountName = Me.ComboAccount.Text
                .TankNumber = CType(Me.ComboTank.SelectedValue, Integer)
                .TankDescription = Me.ComboTank.Text
                .ShowDialog()
            End With
            x.Dispose()
        Catch ex As Exception
            Helpers.ShowEx(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Checks a typed account number against the database when focus leaves; non-numeric text only
    ''' clears the error and changes nothing.
    ''' </summary>
    Private Sub ComboAccount_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboAccount.LostFocus
        Using dt As New data.account_masterDataTable
            Try
                Me.ErrPro.SetError(Me.ComboAccount, "")
                If IsNumeric(Me.ComboAccount.Text) Then
                    ' A number too large for CInt throws here and is reported through the Catch.
                    Me.Account_masterTableAdapter.Fill_Account(dt, CInt(Me.ComboAccount.Text))
                    If dt.Rows.Count <> 0 Then
                        ' Matches against am_account, a number, in the list loaded at form load; the
                        ' resulting index change reloads the tanks and clears this error.
                        Me.ComboAccount.SelectedValue = CInt(Me.ComboAccount.Text)
                    Else
                        Me.ErrPro.SetError(Me.ComboAccount, "The account number you entered could not be found.")
                    End If
                End If
            Catch ex As Exception
                Helpers.ShowEx(ex, False)
            End Try
        End Using
    End Sub

    Private Sub ComboAccount_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboAccount.SelectedIndexChanged
        Try
            ' Buttons are turned off before the reload so a tank from the previous account cannot
            ' be used.
            Me.ErrPro.SetError(Me.ComboAccount, "")
            Me.ButtonTankCheck.Enabled = False
            Me.ButtonEditTank.Enabled = False
            If Me.ComboAccount.SelectedIndex >= 0 Then
                ' Replaces the tank table contents, so ComboTank shows only this account's tanks.
                Me.Tank_masterTableAdapter.Fill_Account(Me.data.tank_master, CType(Me.ComboAccount.SelectedValue, Integer?))
                Me.Tank_masterBindingSource.Sort = "tm_tank"
                ' One tank, e.g. only tank 1, is selected automatically and the buttons follow the
                ' settings; zero or several tanks leave no selection and the buttons off.
                If Me.data.tank_master.Rows.Count = 1 Then
                    Me.ComboTank.SelectedIndex = 0
                    EnableButtons()
                Else
                    Me.ComboTank.SelectedIndex = -1
                    Me.ButtonTankCheck.Enabled = False
                    Me.ButtonEditTank.Enabled = False
                End If
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False)
        End Try
    End Sub

    Private Sub ComboTank_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboTank.SelectedIndexChanged
        ' A cleared selection (-1) leaves the buttons as they are, which the account handler has
        ' already disabled.
        If Me.ComboTank.SelectedIndex >= 0 Then
            EnableButtons()
        End If
    End Sub

    Private Sub TankInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Account_masterTableAdapter.Fill(Me.data.account_master)
            Me.Account_masterBindingSource.Sort = "am_display"
            ' Starts with no account chosen; the account handler's >= 0 check skips loading tanks.
            Me.ComboAccount.SelectedIndex = -1
        Catch ex As Exception
            Helpers.ShowEx(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Each setting gates its own button, so a False setting keeps that button disabled even with a
    ''' tank selected.
    ''' </summary>
    Private Sub EnableButtons()
        Me.ButtonTankCheck.Enabled = My.Settings.EnergyAllowTankCheck
        Me.ButtonEditTank.Enabled = My.Settings.EnergyAllowTankEdit
    End Sub

End Class
