''' <summary>
''' Works out the date by which an invoice must be paid to earn a discount, which PaidBy then
''' returns. The constructor loads the discount code table, finds the code by key and picks a rule
''' from its dc_type. Each rule uses dc_term as a day count or a day of month, and uses period as a
''' cutoff day. If the code is missing or loading fails, PaidBy keeps the default Date value.
''' </summary>
Public Class nDiscount
    Private dd As Date

    Public ReadOnly Property PaidBy As Date
        Get
            Return dd
        End Get
    End Property

    Public Sub New(code As String, invdate As Date, duedate As Date, Optional period As Integer = 1)
        Dim disc As New dataTableAdapters.discount_codesTableAdapter
        Dim tblDisc As New data.discount_codesDataTable

        Dim drDisc As data.discount_codesRow

        Try
            disc.Fill(tblDisc)
            drDisc = tblDisc.Rows.Find(code)

            If Not drDisc Is Nothing Then

                Select Case drDisc.dc_type
                    Case "N"
                        ' Net terms: for example, an invoice dated 1 Mar with dc_term 30 gives 31
                        ' Mar.
                        dd = invdate.AddDays(drDisc.dc_term)
                    Case "S"
                        Dim dInvPlusMonth As Date, iMonthBefore As Integer
                        Dim iYr As Integer
                        dInvPlusMonth = invdate.AddMonths(1)
                        iMonthBefore = dInvPlusMonth.Month
                        iYr = dInvPlusMonth.Year
                        ' The date is built from its year, month and day parts. A term day
                        ' missing from next month (e.g. invoice 15 Jan, term 30 gives "2/30")
                        ' falls back to the last day of the month before, 31 Jan.
                        If IsValidDay(dInvPlusMonth.Year, iMonthBefore, CInt(drDisc.dc_term)) = False Then

                            If iMonthBefore - 1 = 0 Then
                                ' An invoice in December rolls the next month into January, so the
                                ' fallback is 31 December of the year before.
                                dd = New Date(iYr - 1, 12, Date.DaysInMonth(iYr - 1, dInvPlusMonth.Month))

                            Else
                                dd = New Date(iYr, dInvPlusMonth.Month - 1, Date.DaysInMonth(dInvPlusMonth.Year, dInvPlusMonth.Month - 1))
                            End If
                        Else
                            dd = New Date(dInvPlusMonth.Year, iMonthBefore, CInt(drDisc.dc_term))
                        End If
                    Case "P"
                        'this is pay by 2/10 net 30 or 5/10 net 30 or similar
                        Dim dd2 As Date
                        If drDisc.dc_term = 0 Then 'not a prox type code
                            ' With the default period of 1 no day falls below the cutoff, so this
                            ' moves one month ahead; an invoice dated 5 Mar with period 10 moves
                            ' to May.
                            If invdate.Day < period Then dd2 = invdate.AddMonths(2) Else dd2 = invdate.AddMonths(1)
                            ' Pays by that month's last day, for example 31 May.
                            dd = New Date(dd2.Year, dd2.Month, Date.DaysInMonth(dd2.Year, dd2.Month))
                        Else
                            ' This compares the invoice day with the cutoff.
                            If invdate.Day < period Then dd2 = invdate.AddMonths(2) Else dd2 = invdate.AddMonths(1)

                            ' A term day the month lacks, such as 31 in April, falls back to that
                            ' month's last day, 30 April.
                            If IsValidDay(dd2.Year, dd2.Month, CInt(drDisc.dc_term)) = False Then
                                dd = New Date(dd2.Year, dd2.Month, Date.DaysInMonth(dd2.Year, dd2.Month))
                            Else
                                dd = New Date(dd2.Year, dd2.Month, CInt(drDisc.dc_term))
                            End If

                        End If
                    Case "D"
                        ' Uses the caller's due date unchanged.
                        dd = duedate
                    Case Else
                        ' Unknown types pay by the invoice date itself.
                        dd = invdate


                End Select
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            drDisc = Nothing
            ' Runs on every path, so the table and adapter are released even after an error.
            tblDisc.Dispose()
            disc.Dispose()


        End Try
    End Sub
End Class
