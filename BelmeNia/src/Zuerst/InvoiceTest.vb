' Looks up an invoice by number, customer account and date, and then prints it. It searches the
' transaction table by default, or the payment table when CheckPayment is ticked. The print button
' parses the inputs and hands them to getKey, which finds the record key, checks the single
' matching row and prints the invoice through DocPrintInvoice. The layout chosen by the radio
' buttons decides which print calls run, and the form disposes itself after printing.
Imports BelmeNia
Imports DataCache
Imports DataCache.LSDTableAdapters
Imports DocPrint
Imports Nützlich

Namespace Global.Zuerst
Public Class InvoiceTest
    Private Sub InvoiceTest_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ButtonPrint_Click(sender As Object, e As EventArgs) Handles ButtonPrint.Click
        ' The text boxes are converted to Integer and Long; empty or non-numeric
        ' input shows a message instead.
        Dim inv As Integer
        Dim acct As Long
        Try
            inv = CInt(TextInvoice.Text)
            acct = CLng(TextCustomer.Text)
        Catch ex As InvalidCastException
            MessageBox.Show("Please enter a numeric invoice and customer number", "Invalid Input", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' The picker value still carries its time of day here, and getKey removes it before
        ' querying.
        getKey(inv, acct, DateTimeInvdate.Value)
    End Sub

    ''' <summary>
    ''' Key is the record's identifier from the chosen table, and it is what gets passed on to
    ''' DocPrintInvoice. payflag decides whether anything prints at all.
    ''' </summary>
    Private Sub getKey(inv As Integer, acct As Long, invdate As Date)

        Dim payflag As Boolean = False
        Dim Key As Long
        Dim exitflag As Boolean = False

        Dim TransactionTA As New transaction_masterTableAdapter
        Dim TransactionDT As New LSD.transaction_masterDataTable
        Dim TransactionRW As LSD.transaction_masterRow

        Dim PaymentTA As New payment_masterTableAdapter
        Dim PaymentDT As New LSD.payment_masterDataTable
        Dim PaymentRW As LSD.payment_masterRow

        ' Taking the date part drops the picker's time of day.
        invdate = invdate.Date

        If Not CheckPayment.Checked Then
            Key = TransactionTA.Key_Invoice_InvoiceDate_Account(inv, invdate, acct)


            TransactionTA.Fill_Invoice_Account(TransactionDT, Key)

            ' A row is taken only when exactly one comes back. With zero or several rows the row
            ' variable stays Nothing, payflag stays False, and the not-found message is shown.
            If TransactionDT.Rows.Count = 1 Then

                TransactionRW = TransactionDT.Rows.Item(0)
            End If


            If Not IsNothing(TransactionRW) Then

                'check account
                If TransactionRW.tm_account = acct Then
                    payflag = True
                Else
                    payflag = False
                End If
                'check date
                If TransactionRW.tm_invdate.ToShortDateString = invdate.ToShortDateString Then
                    payflag = True
                Else
                    payflag = False
                End If

                If TransactionRW.tm_invoice = inv Then

                    payflag = True
                Else
                    payflag = False
                End If
            End If

        Else
            ' GetValueOrDefault turns a null result from the payment query into 0, and that 0 is
            ' then used to fill the table.
            Key = PaymentTA.Key_Invoice_Date_Accout(inv, invdate, acct).GetValueOrDefault()

            PaymentTA.Fill_Invoice_Account(PaymentDT, Key)


            If PaymentDT.Rows.Count = 1 Then

                PaymentRW = PaymentDT.Rows.Item(0)

            End If

            payflag = False
            If Not IsNothing(PaymentRW) Then

                If PaymentRW.pm_account = acct Then
                    payflag = True
                Else
                    payflag = False
                End If
                If PaymentRW.pm_invdate.ToShortDateString = invdate.ToShortDateString Then
                    payflag = True
                Else
                    payflag = False
                End If
                If PaymentRW.pm_invoice = inv Then


                    payflag = True
                Else
                    payflag = False
                End If

                If payflag Then
                    ' exitflag becomes True only on a payment match; on the transaction path it
                    ' stays False when passed to DocPrintInvoice.
                    exitflag = True
                End If


            End If

        End If


        If Not payflag Then
            MessageBox.Show("Invoice not found, please try again", "Invoice Not Found", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim twoup As Boolean
        ' twoup stays at its default False unless the 2-up or both layout is selected.
        If Radio2UP.Checked Or RadioBoth.Checked Then
            twoup = True
        End If
        Dim inpf As New DocPrintInvoice(Key, exitflag, CheckLoadSlip.Checked, twoup, RadioThermal.Checked, False, 0)

        ' Each layout branch prints and then disposes the form.
        If Radio1UP.Checked Then
            inpf.Print1upInvoice(Check2up.Checked, False)
            Dispose()

        End If

        If Radio2UP.Checked Then
            inpf.Print2upInvoice()
            Dispose()

        End If

        If RadioBoth.Checked Then
            ' For the both layout, this passes 0 where the 1-up branch passes Check2up.Checked,
            ' and then prints the 2-up copy as well.
            inpf.Print1upInvoice(0, False)
            inpf.Print2upInvoice()
            Dispose()


        End If
        If RadioThermal.Checked Then
            inpf.PrintThermalInvoice(0)
            Me.Dispose()

        End If

    End Sub

End Class
End Namespace
