''' <summary>
''' Computes a discount amount and the date it must be paid by to earn it, from the discount_codes
''' row matching code. The constructor does all the work. It fills the whole table and finds the row
''' by code. It sets the paid-by date from dc_type and the amount from dc_qora. Results are read
''' through DiscountAmt and PaidBy. An unknown code leaves the amount at 0 and PaidBy at the default
''' Date.
''' </summary>
Public Class Discount
    Dim da As Double
    Dim dd As Date
    ReadOnly Property DiscountAmt As Double
        Get
            Return da
        End Get
    End Property
    ReadOnly Property PaidBy As Date
        Get
            Return dd
        End Get
    End Property
    Public Sub New(ByVal code As String, ByVal invdate As Date, ByVal duedate As Date, ByVal qty As Double, ByVal amt As Double, Optional ByVal period As Integer = 1)
        Dim tadc As New dataTableAdapters.discount_codesTableAdapter
        Dim tdc As New data.discount_codesDataTable
        Dim drdc As data.discount_codesRow

        Try
            tadc.Fill(tdc)
            drdc = tdc.Rows.Find(code)
            If Not drdc Is Nothing Then
                Select Case drdc.dc_type
                    Case "N"
                        dd = invdate.AddDays(drdc.dc_term)
                    Case "S"
                        Dim day As Integer = drdc.dc_term
                        ' The day dc_term falls in the month after the invoice, clamped to that
                        ' month's last day. With term 31, an April invoice gives May 31 and a
                        ' January invoice gives the end of February.
                        Dim mo As Integer = invdate.AddMonths(1).Month
                        Dim yr As Integer = invdate.AddMonths(1).Year
                        If IsValidDay(yr, mo, day) Then
                            duedate = New Date(yr, mo, day)
                        Else
                            duedate = New Date(yr, mo, Date.DaysInMonth(yr, mo))
                        End If
                        dd = duedate
                    Case "P"

                        Dim day As Integer
                        Dim mo As Integer
                        Dim yr As Integer
                        ' Invoices dated on or after the period day move two months out, and
                        ' earlier ones move one. With period 25, an invoice on the 26th of March
                        ' is due on day dc_term of May, while one on the 10th is due in April.
                        If invdate.Day >= period Then
                            day = drdc.dc_term
                            mo = invdate.AddMonths(2).Month
                            yr = invdate.AddMonths(2).Year
                        Else
                            day = drdc.dc_term
                            mo = invdate.AddMonths(1).Month
                            yr = invdate.AddMonths(1).Year
                        End If
                        If IsValidDay(yr, mo, day) Then
                            duedate = New Date(yr, mo, day)
                        Else
                            duedate = New Date(yr, mo, Date.DaysInMonth(yr, mo))
                        End If
                        dd = duedate
                    Case "D"
                        ' Type D keeps the due date the caller passed in.
                        dd = duedate
                    Case Else
                        dd = invdate
                End Select
                Select Case drdc.dc_qora
                    Case "A"
                        ' A percentage of amt, so amount 1000 at rate 2 gives 20. A zero rate
                        ' leaves da at 0.
                        If drdc.dc_rate <> 0 Then da = amt * drdc.dc_rate / 100
                    Case "Q"
                        ' A per-unit amount, so qty 5 at rate 1.5 gives 7.5.
                        da = qty * drdc.dc_rate
                End Select

            End If
            If Not IsNumeric(da) Then da = 0
        Catch ex As Exception
            ' Errors are reported rather than rethrown, so the properties keep whatever was set
            ' before the failure.
            ShowEx(ex, False, Nothing)
        Finally
            drdc = Nothing
            tdc.Dispose()
            tadc.Dispose()
        End Try

    End Sub
End Class
