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
            ' If the code is not found, or loading fails, PaidBy stays at the default Date.
            drDisc = tblDisc.Rows.Find(code)

            If Not drDisc Is Nothing Then

                Select Case drDisc.dc_type
                    Case "N"
                        dd = invdate.AddDays(drDisc.dc_term)
                    Case "S"
                        Dim dInvPlusMonth As Date, sMonBefore As String, iMonthBefore As Integer
                        Dim iYr As Integer
                        dInvPlusMonth = invdate.AddMonths(1)
                        sMonBefore = dInvPlusMonth.Month
                        iMonthBefore = dInvPlusMonth.Month
                        iYr = dInvPlusMonth.Year
                        ' The date is built as month/day/year text, so IsDate and the Date
                        ' conversion rely on the current culture reading that order. A term day
                        ' missing from next month (e.g. invoice 15 Jan, term 30 gives "2/30")
                        ' falls back to the last day of the month before, 31 Jan.
                        If IsDate(sMonBefore & "/" & CStr(drDisc.dc_term) & "/" & dInvPlusMonth.Year) = False Then

                            If iMonthBefore - 1 = 0 Then
                                dd = "12/" & CStr(Date.DaysInMonth(iYr - 1, dInvPlusMonth.Month)) & "/" & iYr - 1

                            Else
                                dd = CStr(dInvPlusMonth.Month - 1) & "/" & CStr(Date.DaysInMonth(dInvPlusMonth.Year, dInvPlusMonth.Month - 1)) & "/" & iYr
                            End If
                        Else
                            dd = sMonBefore & "/" & drDisc.dc_term & "/" & dInvPlusMonth.Year
                        End If
                    Case "P"
                        'this is pay by 2/10 net 30 or 5/10 net 30 or similar
                        Dim sDisc As String, dd2 As Date
                        If drDisc.dc_term = 0 Then 'not a prox type code
                            ' With the default period of 1, invoice day is never below 1, so this
                            ' always gives the end of next month.
                            If invdate.Day < period Then dd2 = invdate.AddMonths(2) Else dd2 = invdate.AddMonths(1)
                            dd = dd2.Month & "/" & CStr(Date.DaysInMonth(dd2.Year, dd2.Month)) & "/" & dd2.Year
                        Else
                            If drDisc.dc_term < 10 Then sDisc = "0" & CStr(drDisc.dc_term) Else sDisc = CStr(drDisc.dc_term)
                            ' This compares the term itself, not the invoice day, with the cutoff.
                            If drDisc.dc_term < period Then dd2 = invdate.AddMonths(2) Else dd2 = invdate.AddMonths(1)

                            If IsDate(dd2.Month & "/" & sDisc & "/" & dd2.Year) = False Then
                                dd = dd2.Month & "/" & CStr(Date.DaysInMonth(dd2.Year, dd2.Month)) & "/" & dd2.Year
                            Else
                                dd = dd2.Month & "/" & sDisc & "/" & dd2.Year
                            End If

                        End If
                    Case "D"
                        dd = duedate
                    Case Else
                        dd = invdate


                End Select
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            drDisc = Nothing
            tblDisc.Dispose()
            disc.Dispose()


        End Try
    End Sub
End Class
