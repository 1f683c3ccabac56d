' Checks whether an account number or item code exists by filling a typed table through its table
' adapter for that one key. On a query error each function reports the exception through ShowEx
' and returns False, the default of an unset Boolean result.
Imports System.Data
Imports System.Data.SqlClient

Module InputValidation
    Public Function AccountIsValid(ByVal acct As Long) As Boolean
        Dim account As New dataTableAdapters.account_masterTableAdapter
        Dim accounts As New data.account_masterDataTable
        Dim dr As DataRow
        Try
            account.Fill_Account(accounts, acct)
            dr = accounts.Rows.Find(acct)
            If (dr IsNot Nothing) Then
                AccountIsValid = True
            Else
                AccountIsValid = False
            End If
        Catch ex As Exception
            Call BelmeNia.Helpers.ShowEx(ex, False)
        Finally
            dr = Nothing
            accounts.Dispose()
            account.Dispose()
        End Try
    End Function

    Public Function ItemIsValid(ByVal item As String) As Boolean
        Dim dataAdapter As New dataTableAdapters.item_masterTableAdapter
        Dim dataSet As New data.item_masterDataTable

        Try
            dataAdapter.Fill_item(dataSet, item)
            ' Any returned row counts; no column of it is checked.
            If dataSet.Rows.Count <> 0 Then
                ItemIsValid = True
            Else
                ItemIsValid = False
            End If
        Catch ex As System.Exception
            Call BelmeNia.Helpers.ShowEx(ex, False)
        Finally
            dataSet.Dispose()
            dataAdapter.Dispose()
        End Try
    End Function
End Module
