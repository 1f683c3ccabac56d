''' <summary>
''' Works out a due date from a term code, optionally tied to a statement cycle. The result is read
''' through Value.
''' </summary>
Public Class DueDate
    Dim dd As Date
    ReadOnly Property Value As Date
        Get
            Return dd
        End Get
    End Property

    Public Sub New(ByVal invdate As Date, ByVal term As String, ByVal cycle As Integer, ByVal period As Integer)
        Dim tatc As New dataTableAdapters.term_codesTableAdapter
        Dim tatsc As New dataTableAdapters.statement_cyclesTableAdapter
        Dim ttc As New data.term_codesDataTable
        Dim tsc As New data.statement_cyclesDataTable
        Dim drtc As data.term_codesRow
        Dim drsc As data.statement_cyclesRow


        ' Starting from the invoice date means an unknown term, an unhandled type or a failure all
        ' yield invdate.
        dd = invdate
        Try
            tatc.Fill(ttc)
            drtc = ttc.Rows.Find(term)
            If Not drtc Is Nothing Then
                ' A nonzero cycle is treated as a statement_cycles key and replaced by that row's
                ' sc_day. If no row matches, the number passed in is used as the day itself.
                If cycle <> 0 Then
                    tatsc.Fill(tsc)
                    drsc = tsc.Rows.Find(cycle)
                    If Not drsc Is Nothing Then
                        cycle = drsc.sc_day
                    End If
                End If
                Select Case drtc.tc_type
                    Case "D"
                        dd = invdate
                    Case "F"
                        ' tc_fixed with 3 or 4 digits is read as month then day in the current
                        ' year. For example, 315 is month 3 day 15 and 1231 is month 12 day 31.
                        ' Other lengths under 8 leave dd at invdate.
                        If CStr(drtc.tc_fixed).Length < 8 Then
                            Select Case CStr(drtc.tc_fixed).Length
                                Case 3
                                    dd = New Date(Date.Now.Year, CInt(Mid(CStr(drtc.tc_fixed), 1, 1)), CInt(Mid(CStr(drtc.tc_fixed), 2)))
                                Case 4
                                    dd = New Date(Date.Now.Year, CInt(Mid(CStr(drtc.tc_fixed), 1, 2)), CInt(Mid(CStr(drtc.tc_fixed), 3)))
                            End Select
                            ' A month-day that lands before the invoice is pushed to the following
                            ' year.
                            If dd < invdate Then dd = dd.AddYears(1)
                        Else
                            ' Eight or more digits are read as a four-digit year, a two-digit
                            ' month and then the remaining digits as the day.
                            dd = New Date(CInt(Mid(CStr(drtc.tc_fixed), 1, 4)), CInt(Mid(CStr(drtc.tc_fixed), 5, 2)), CInt(Mid(CStr(drtc.tc_fixed), 7)))
                        End If
                    Case "N"
                        dd = invdate.AddDays(drtc.tc_term)
                    Case "S"
                        ' Same rule as the discount S type: day tc_term of the next month, clamped
                        ' to that month's last day.
                        Dim day As Integer = drtc.tc_term
                        Dim mo As Integer = invdate.AddMonths(1).Month
                        Dim yr As Integer = invdate.AddMonths(1).Year
                        If IsValidDay(yr, mo, day) Then
                            dd = New Date(yr, mo, day)
                        Else
                            dd = New Date(yr, mo, Date.DaysInMonth(yr, mo))
                        End If
                    Case "P"
                        Dim d As Date
                        Dim day As String
                        If drtc.tc_term = 0 Then
                            ' The zero padding does not change the value, because CInt reads the
                            ' string back as a number.
                            If cycle < 10 Then
                                day = "0" & cycle
                            Else
                                day = cycle
                            End If
                            ' With no term day, the statement cycle day is used. An invoice dated
                            ' after that day goes to the month after next. With cycle 25, an
                            ' invoice on the 28th is due on the 25th two months later, while one
                            ' on the 20th is due on the 25th of next month.
                            If invdate.Day > cycle And cycle <> 0 Then
                                d = invdate.AddMonths(2)
                            Else
                                d = invdate.AddMonths(1)
                            End If
                            If Not IsValidDay(d.Year, d.Month, CInt(day)) Then
                                dd = New Date(d.Year, d.Month, Date.DaysInMonth(d.Year, d.Month))
                            Else
                                dd = New Date(d.Year, d.Month, CInt(day))
                            End If
                        Else
                            If drtc.tc_term < 10 Then
                                day = "0" & drtc.tc_term
                            Else
                                day = drtc.tc_term
                            End If
                            ' A term day earlier than the period day moves two months out. With
                            ' term 10 and period 15, the due date is the 10th of the month after
                            ' next; with term 20 it is the 20th of the next month.
                            If drtc.tc_term < period Then
                                d = invdate.AddMonths(2)
                            Else
                                d = invdate.AddMonths(1)
                            End If
                            ' Days past the end of the target month fall back to that month's last
                            ' day.
                            If Not IsValidDay(d.Year, d.Month, CInt(day)) Then
                                dd = New Date(d.Year, d.Month, Date.DaysInMonth(d.Year, d.Month))
                            Else
                                dd = New Date(d.Year, d.Month, CInt(day))
                            End If
                        End If
                End Select
            End If
        Catch ex As Exception
            ' Errors are shown, not rethrown, so Value keeps the last date set.
            ShowEx(ex, False, Nothing)
        Finally
            drtc = Nothing
            ttc.Dispose()
            tatc.Dispose()
        End Try

    End Sub
End Class
