' Exposes the chosen call's values (account, tank, item, price, flags, call date and time,
' bill-to) as read-only properties over private fields, and handles two buttons. The Delivered
' button finds the grid's selected call in the fuel_calls table by account, tank, date and time.
' It then sets the call's status according to the call mode and saves through the table adapter.
' Whether or not the save succeeds, the grid is filtered again. The hide button opens a dialog
' modally, then reloads the grid columns.
Partial Public Class Deliveries
    Inherits System.Windows.Forms.Form

#Region "T Properties"

    Public ReadOnly Property AcctNumber() As Long
        Get
            Return acct
        End Get
    End Property
    Public ReadOnly Property ItemNumber() As String
        Get
            Return item
        End Get
    End Property
    Public ReadOnly Property MaxGallons() As Double
        Get
            Return gallons
        End Get
    End Property
    Public ReadOnly Property Paytype() As String
        Get
            Return _payType
        End Get
    End Property
    Public ReadOnly Property TankNumber() As Long
        Get
            Return tank
        End Get
    End Property
    Public ReadOnly Property RunOut() As Boolean
        Get
            Return brunout
        End Get
    End Property
    Public ReadOnly Property LeakTest() As Boolean
        Get
            Return bleak
        End Get
    End Property
    Public ReadOnly Property CODOverride() As Boolean
        Get
            Return overrideCOD
        End Get
    End Property
    Public ReadOnly Property UnitPrice() As Double
        Get
            Return upr
        End Get
    End Property
    Public ReadOnly Property CallDate() As Long
        Get
            Return _callDate
        End Get
    End Property
    Public ReadOnly Property CallId() As String
        Get
            Return _callID
        End Get
    End Property
    Public ReadOnly Property CallTime() As Long
        Get
            Return _callTime
        End Get
    End Property
    Public ReadOnly Property CallDiscount() As Long
        Get
            Return _callDiscount
        End Get
    End Property
    Public ReadOnly Property poNumber As String
        Get
            Return _poNumber
        End Get
    End Property
    Public ReadOnly Property CallBillTo As Boolean
        Get
            Return _callBillTo
        End Get
    End Property


    Public ReadOnly Property BillToAccount As Long
        Get
            Return _billtoAcct
        End Get
    End Property

#End Region

#Region "T Buttons"


    Private Sub ButtonDelivered_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDelivered.Click
        Try

            ' Only a single selected row is processed; with zero or several rows selected nothing
            ' is changed or saved, but the Finally block still calls FilterCalls.
            If DataGridCalls.SelectedRows.Count = 1 Then

                Dim callRow As data.fuel_callsRow

                Dim acct As Long = DataGridCalls.SelectedRows(0).Cells("fc_account").Value
                Dim tank As Long = DataGridCalls.SelectedRows(0).Cells("fc_tank").Value
                Dim selectedDate As Integer = DataGridCalls.SelectedRows(0).Cells("fc_date2").Value
                Dim selectedTime As Integer = DataGridCalls.SelectedRows(0).Cells("fc_time").Value
                ' Find takes the primary key values positionally, so this array's order must match
                ' the key columns of fuel_calls. It returns Nothing when no call matches, and then
                ' no fields change.
                callRow = data.fuel_calls.Rows.Find({acct, tank, selectedDate, selectedTime})

                If callRow IsNot Nothing Then
                    ' Mode "U" closes the call as delivered (status 8, modified 1, with a note
                    ' naming the driver and time). Any other mode resets status and modified to 0.
                    If _callMode = "U" Then

                        callRow.fc_status = 8
                        callRow.fc_modified = 1
                        callRow.fc_closingInfo = String.Format("Driver {0} Marked as Delivered on {1}", My.Settings.EnergyDriver, Now)
                    Else
                        callRow.fc_status = 0
                        callRow.fc_modified = 0
                    End If
                    callRow.fc_cuser = My.Settings.iSeriesUser
                    ' Stores the closing date as an eight-digit year-month-day integer built from
                    ' the formatted string.
                    callRow.fc_closingDate = CInt(DateTime.Now.ToString("yyyyMMdd"))
                    callRow.fc_updated = System.DateTime.Now
                End If
                ' Update saves every pending change in fuel_calls, not only this row, and runs
                ' even when Find returned Nothing.
                Fuel_callsTableAdapter.Update(data.fuel_calls)
            End If

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally

            FilterCalls()

        End Try

    End Sub

    Private Sub ButtonHideDeliveries_Click(sender As System.Object, e As System.EventArgs) Handles ButtonHideDeliveries.Click

        ' ShowDialog blocks until the dialog closes, so LoadColumns sees whatever that dialog
        ' changed.
        My.Forms.HideDriverDeliveries.ShowDialog()
        LoadColumns()

    End Sub
#End Region

End Class
