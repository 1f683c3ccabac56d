' Seeds the customer master table with numbered test accounts the first time the form is shown,
' then loads every lookup name into a suggest-and-append autocomplete list for the first text box.
' Pressing Enter there looks the typed name up through the table adapter and puts the matching
' account number in the second text box. The table is filled at the start of the Shown handler
' because both the count check and the autocomplete list read the in-memory table.
Imports BelmeNia
Namespace Global.Zuerst
Public Class TestSuggestAppend

    Private Sub TestSuggestAppend_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TestSuggestAppend_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Customer_masterTableAdapter.Fill(LSD.customer_master)
        Me.Refresh()

        ' Fewer than 95000 rows counts as not yet seeded; otherwise seeding is skipped and only
        ' the count is reported.
        If LSD.customer_master.Rows.Count < 95000 Then
            MessageBox.Show("Several thousand records will be added to the customer master file - this will take a long time." + vbNewLine + "You might get messages in debug, just hit ok and continue execution. You can check the console (output) in IDE to see that it's still loading." + vbNewLine + vbNewLine + "Restart this program after this completes to check load time (this only runs once).")

            ' The loop runs from the current row count through 100000 inclusive, so an empty table
            ' gets 100001 rows with accounts 1000000 to 1100000.
            For i = LSD.customer_master.Rows.Count To 100000
                Dim row As DataCache.LSD.customer_masterRow = LSD.customer_master.Newcustomer_masterRow
                ' For example, i = 250 gives account 1000250 and the lookup name TEST ACCOUNT
                ' 1000250.
                row.cm_account = i + 1000000
                row.cm_lookupname = "TEST ACCOUNT " + row.cm_account.ToString

                ' A row that fails to add is skipped, and the loop goes on with the next number.
                Try
                    Console.WriteLine("Adding account " + i.ToString + " of 100000")
                    LSD.customer_master.Rows.Add(row)
                Catch ex As Exception

                End Try
            Next

            ' All added rows are written back to the database in one update after the loop.
            Me.Customer_masterTableAdapter.Update(LSD.customer_master)
            MessageBox.Show("Load Complete")
        Else
            MessageBox.Show("There are " + LSD.customer_master.Rows.Count.ToString + " records in the customer master file.")
        End If

        ' Names are trimmed before they go into the autocomplete source.
        Dim customer As New AutoCompleteStringCollection
        For Each row As DataCache.LSD.customer_masterRow In LSD.customer_master.Rows
            customer.Add(row.cm_lookupname.Trim)
        Next

        Me.TextBox1.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        Me.TextBox1.AutoCompleteSource = AutoCompleteSource.CustomSource
        Me.TextBox1.AutoCompleteCustomSource = customer

    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox2.Text = GetAccountNumber(TextBox1.Text)
        End If
    End Sub

    Private Function GetAccountNumber(ByVal lookupName As String) As Long
        Dim result As Long = 0
        Try
            ' Any exception from the lookup or the conversion leaves the result at 0.
            result = Convert.ToInt64(Me.Customer_masterTableAdapter.CustomerNumberByName(lookupName).Value)
        Catch ex As Exception

        End Try
        Return result
    End Function
End Class
End Namespace
