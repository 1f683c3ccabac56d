' Handles the entry buttons on the remote invoicing form: adding an invoice line, adding and
' rebalancing account splits, looking up a bill-to account and tank, and clearing item or split
' entry. Before adding, focus is moved through each input so it loses focus in turn, then any
' error text on the form's error provider blocks the add. Split percentages are spread evenly and
' TotalSplits is called afterwards.
Imports System.Drawing.Printing
Imports MySql.Data.Types
Imports Microsoft.Win32
Imports LineControls

Partial Public Class RemoteInvoicing
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

    Public WriteOnly Property AlwaysUpperCase() As Boolean
        Set(ByVal Value As Boolean)

            ForceUpperCase = Value
        End Set
    End Property
    Public WriteOnly Property SetSecurityLevel() As Integer
        Set(ByVal Value As Integer)

            SecurityLevel = Value
        End Set
    End Property
    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        Try
            ' Ending on ButtonAdd makes the last field lose focus too, so every field has had a
            ' chance to validate before errors are read.
            TextLocation.Focus()
            TextQTY.Focus()
            ComboUPR.Focus()
            TextAMT.Focus()
            ButtonAdd.Focus()
            With ErrPro
                ' Or is not short-circuited, so all four controls are checked, and any non-empty
                ' error text stops the add.
                If .GetError(TextLocation) <> Nothing Or .GetError(TextQTY) <> Nothing Or .GetError(ComboUPR) <> Nothing Or .GetError(TextAMT) <> Nothing Then
                    Helpers.InvalidInput()
                    Exit Sub
                End If
                ' A negative index means no customer is chosen; the error is cleared again once
                ' one is.
                If ComboAccount.SelectedIndex < 0 Then
                    .SetError(ComboAccount, "A valid customer is required.")
                    Helpers.InvalidInput()
                    Exit Sub
                Else
                    .SetError(ComboAccount, Nothing)
                End If
                ' Tank, driver and percent-full checks apply only while the tank combo is enabled.
                If ComboTank.Enabled Then
                    ComboTank.Focus()
                    TextDriver.Focus()
                    TextPercentFull.Focus()
                    ButtonAdd.Focus()
                    If .GetError(ComboTank) <> Nothing Or .GetError(TextDriver) <> Nothing Or .GetError(TextPercentFull) <> Nothing Then
                        Helpers.InvalidInput()
                        Exit Sub
                    End If
                End If
            End With
            _ItemAdd = True
            ' A transaction code of 3 on an invoice with no rows yet in its first table adds a
            ' payment line; every other case adds an item line.
            If ComboTranCode.SelectedValue = 3 And
                Invoice.Tables(0).Rows.Count = 0 Then
                AddLinePayment()
            Else
                AddLineItem()
            End If
            ' Focus returns to the item combo for the next entry.
            ComboItem.Focus()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub ButtonAddSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAddSplit.Click
        Dim iForm As New LookupAccount
        Dim x As DataRow
        Dim tot As Double
        Try
            With iForm
                .ShowDialog()
                If .DialogResult = DialogResult.OK Then
                    x = Invoice.Tables("split_detail").NewRow
                    x("sd_account") = .AcctNumber
                    x("sd_name") = Account_masterTableAdapter.LookupName(.AcctNumber)
                    x("sd_percent") = 0
                    ' The sequence comes from the tank only when one is selected; otherwise it is
                    ' 0.
                    If ComboTank.Enabled And ComboTank.SelectedIndex <> -1 Then
                        x("sd_seq") = ComboTank.SelectedValue
                    Else
                        x("sd_seq") = 0
                    End If
                    x("sd_ddcno") = ComboAccount.SelectedValue
                    Invoice.Tables("split_detail").Rows.Add(x)
                End If
                ' This runs even when the dialog is cancelled, so the existing rows are always
                ' re-spread. With three rows, each gets 33.3333, the total is 99.9999, and the
                ' first row becomes 33.3334.
                For Each x In Invoice.Tables("split_detail").Rows
                    x("sd_percent") = FormatNumber(100 / Invoice.Tables("split_detail").Rows.Count, 4)
                    tot += x("sd_percent")
                Next
                ' The row-count check stops Item(0) from being read on an empty table.
                If tot <> 100 And Invoice.Tables("split_detail").Rows.Count > 0 Then
                    x = Invoice.Tables("split_detail").Rows.Item(0)
                    x("sd_percent") += 100 - tot
                End If
            End With
            TotalSplits()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub
    Private Sub ButtonBillToLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBillToLookup.Click
        Dim iForm As New LookupByTankTo
        With iForm
            .ShowDialog()
            If .DialogResult = Windows.Forms.DialogResult.OK Then
                ComboAccount.SelectedValue = .AcctNumber
                ComboTank.SelectedValue = .TankNumber
            End If
        End With
    End Sub
    Private Sub ButtonClearItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearItem.Click
        ResetItem()
    End Sub
    Private Sub ButtonClearSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearSplit.Click
        ResetSplits()
    End Sub
End Class
