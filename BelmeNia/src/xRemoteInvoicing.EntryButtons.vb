' Handles the entry buttons of the remote invoicing form. The add button checks every input's
' error state and then writes either a payment or a line item. The split button adds a billing
' account and shares 100 percent evenly across all split rows. The bill-to lookup clears the
' ticket and then loads the chosen account and tank. The clear buttons reset the item and split
' entries, and write-only properties store settings passed in from outside.
Imports System.Data.SqlClient
Imports AgLibrary.ADOdb
Imports AgLibrary.GlobalOptions
Imports AgLibrary.Logging
Imports AgLibrary.Utilities
Imports BelmeNia.BillingHelper
Imports ProprietaryInfo
Imports Microsoft.VisualBasic.DateAndTime
Imports DTSFDefs
Imports System.Math
Imports AgLibrary

Partial Public Class xRemoteInvoicing
    Inherits System.Windows.Forms.Form

    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
        Try

            ' Focus moves through each entry field and back to the button, which raises each
            ' field's leave and validating events, so the ErrPro checks below read errors for the
            ' current input.
            TextLocation.Focus()
            TextQTY.Focus()
            ComboUPR.Focus()
            TextAMT.Focus()
            ButtonAdd.Focus()


            With ErrPro

                ' The pay type is only checked once _payTypeSet is true; otherwise any error left
                ' on ComboPayType is ignored.
                If _payTypeSet Then
                    If .GetError(ComboPayType) <> "" Then
                        Helpers.InvalidInput()
                        Exit Sub
                    End If
                End If
                If .GetError(TextLocation) <> "" Or .GetError(TextQTY) <> "" Or .GetError(ComboUPR) <> "" Or
                        .GetError(TextAMT) <> "" Then       '20121011
                    Helpers.InvalidInput()                  '20121011
                    Exit Sub
                End If

                ' A missing customer sets its own error here, while a valid selection clears any
                ' earlier one.
                If ComboAccount.SelectedIndex < 0 Then
                    .SetError(ComboAccount, "A valid customer is required.")
                    Helpers.InvalidInput()
                    Exit Sub
                Else
                    .SetError(ComboAccount, Nothing)
                End If

                ' Tank, driver and percent full are refocused and checked only while the tank
                ' combo is enabled.
                If ComboTank.Enabled Then                           '20170209
                    ComboTank.Focus()
                    TextDriver.Focus()
                    TextPercentFull.Focus()
                    ButtonAdd.Focus()

                    If .GetError(ComboTank) <> "" Or .GetError(TextDriver) <> "" Or
                        .GetError(TextPercentFull) <> "" Then       '20121011
                        Helpers.InvalidInput()                      '20121011
                        Exit Sub
                    End If

                End If
            End With

            ' The button stays disabled from here, and nothing in this handler turns it back on.
            ButtonAdd.Enabled = False
            _ItemAdd = True
            ' When split_detail holds exactly one row, _itemChange is cleared before setBillTo
            ' runs.
            If split_detail.Rows.Count = 1 Then
                _itemChange = False             'tank could change if item changed
                setBillTo()
            End If


            ' Tran code 3 uses payment entry only while the invoice has no rows; every other case
            ' adds a normal line item.
            If ComboTranCode.SelectedValue = 3 And Invoice.Tables(0).Rows.Count = 0 Then        'payment - use different line item entry
                AddLinePayment()
            Else
                AddLineItem()
            End If
            ComboItem.Focus()
        Catch ex As Exception
            Call Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' When EnergyCalcTaxOnTax is set, delete always stays off; otherwise it is on only
            ' while the invoice has rows. This runs even after an exception.
            If My.Settings.EnergyCalcTaxOnTax = True Then
                ButtonDelete.Enabled = False
            Else
                ButtonDelete.Enabled = (Invoice.Tables(0).Rows.Count <> 0)
            End If

        End Try

    End Sub
    Private Sub ButtonAddSplit_Click(sender As Object, e As EventArgs) Handles ButtonAddSplit.Click

        Dim row As DataRow
        Dim total As Double
        Dim X As New LookupAccount

        Try
            With X
                .ShowDialog()
                If .DialogResult = DialogResult.OK Then
                    row = Invoice.Tables("split_detail").NewRow
                    row("sd_account") = .AcctNumber
                    row("sd_name") = Account_masterTableAdapter.LookupName(.AcctNumber)
                    row("sd_percent") = 0
                    If ComboTank.Enabled And ComboTank.SelectedIndex <> -1 Then
                        row("sd_seq") = ComboTank.SelectedValue
                    Else
                        row("sd_seq") = 0
                    End If
                    row("sd_ddcno") = ComboAccount.SelectedValue
                    Invoice.Tables("split_detail").Rows.Add(row)
                End If
                ' Shares are recalculated even if the lookup was cancelled. Each row gets 100
                ' divided by the row count, rounded to four places; with 3 rows each gets 33.3333,
                ' for a total of 99.9999.
                For Each row In Invoice.Tables("split_detail").Rows
                    row("sd_percent") = FormatNumber(100 / Invoice.Tables("split_detail").Rows.Count, 4)
                    total += row("sd_percent")
                Next row

                ' The rounding remainder goes to the first row, so 3 rows become 33.3334, 33.3333
                ' and 33.3333. With no rows the loop never runs and this step is skipped.
                If total <> 100 AndAlso Invoice.Tables("split_detail").Rows.Count > 0 Then
                    row = Invoice.Tables("split_detail").Rows.Item(0)
                    row("sd_percent") += 100 - total
                End If

            End With
            X.Dispose()
            TotalSplits()       '20150821

        Catch ex As Exception
            Call Helpers.ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub ButtonBillToLookup_Click(sender As Object, e As EventArgs) Handles ButtonBillToLookup.Click
        ' The ticket is cleared before the dialog opens, so a cancelled lookup still leaves it
        ' empty.
        Call ResetTicket(False)                                             'clear existing items
        Dim X As New LookupByTankTo
        With X
            .ShowDialog()
            If .DialogResult = DialogResult.OK Then
                ' _importPending is set before the account is assigned. The customer info then
                ' loads before the tank is selected.
                _importPending = True
                ComboAccount.SelectedValue = .AcctNumber
                GetCustomerinfo(.AcctNumber, False)        '20160830
                ComboTank.SelectedValue = (.TankNumber)
            End If
        End With
        X.Dispose()

    End Sub

    Private Sub ButtonClearItem_Click(sender As Object, e As EventArgs) Handles ButtonClearItem.Click
        Call ResetItem()                                '20170815
    End Sub

    Private Sub ButtonClearSplit_Click(sender As Object, e As EventArgs) Handles ButtonClearSplit.Click
        Call ResetSplits()                          '20170815
    End Sub

    Public WriteOnly Property ShiftChecked As Boolean
        Set(value As Boolean)
            _shiftChecked = value
        End Set
    End Property

    Public WriteOnly Property AlwaysUpperCase As Boolean
        Set(value As Boolean)
            ForceUpperCase = value
        End Set
    End Property
    Public WriteOnly Property SetSecurityLevel As Integer
        Set(value As Integer)
            SecurityLevel = value
        End Set
    End Property
End Class
