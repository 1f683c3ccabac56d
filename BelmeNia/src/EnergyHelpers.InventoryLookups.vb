' Three lookups run against the application's typed data set adapters. The first picks an
' inventory posting date that falls after the last end-of-day close. The second builds a
' multi-line text summary of every tank on an account. The third builds a quoted, comma-separated
' list of item codes. Each function creates its own adapters, and the first two dispose them in
' Finally blocks. They share no state, so they can be called in any order.
Imports BelmeNia.dataTableAdapters

Partial Module EnergyHelpers

  ''' <summary>
  ''' Date won't be less than the highest EndOfDayDate in inventory_balance
  ''' </summary>
  ''' <remarks>This function validates prior EOD posting date. Otherwise, the default value will be used (current date)</remarks>
  Public Function InventoryDate(item As String, invdate As Date) As Date

    Dim ibt As New dataTableAdapters.inventory_balanceTableAdapter
    Dim value As Date
    Try
      value = invdate
      ' If the last end-of-day is on or after the requested date, the date moves to the day after
      ' it. For example, a last close of 3/10 turns a request for 3/8 into 3/11, while a request
      ' for 3/12 passes through unchanged.
      If ibt.LastEndOfDay.HasValue Then
        'Fix: replaced (Date comparison to accommodate legacy data based on string type 
        ' and not date format -> 2/21/2017 vs 02/21/2017)
        If CDate(ibt.LastEndOfDay.Value.ToShortDateString) >= invdate Then
          ' The day is added to the full stored value, so any time of day it carries is kept.
          value = ibt.LastEndOfDay.Value.AddDays(1)
        End If
      Else
        value = invdate
      End If
      Return value
    Catch ex As Exception
      ' After the error is shown, the function reaches its end without a Return, so it yields the
      ' default Date value.
      Helpers.ShowEx(ex, False, Nothing)
    Finally
      ibt.Dispose()
    End Try
  End Function

  ''' <summary>
  ''' Returns Nothing when the account has no tanks.
  ''' </summary>
  Public Function TankInfo(ByVal acct As Long)
    Dim msg As String = Nothing
    Dim s As String = "                                          "
    Const NEWLINE As String = vbCrLf
    Dim ap As New tank_masterTableAdapter
    Dim a As New data.tank_masterDataTable
    Dim rw As data.tank_masterRow
    Dim stock As New tank_master2TableAdapter
    Dim dt As New data.tank_master2DataTable
    Dim rm As New route_masterTableAdapter
    Dim dm As New driver_masterTableAdapter

    '   'get routing, driver, and tank data from master file
    Try
      ' CInt narrows the account number, so a value too large for Integer throws here and ends up
      ' in the empty Catch.
      ap.Fill_Account(a, CInt(acct))
      For Each rw In a.Rows

        stock.Fill_Account_Tank(dt, rw.tm_account, rw.tm_tank)
        ' Assumes at least one tank_master2 row for the tank. If there is none, the exception is
        ' swallowed and the text built so far for earlier tanks is returned.
        Dim tank2Row As data.tank_master2Row = DirectCast(dt.Rows(0), data.tank_master2Row)
        msg += "Tank:      " & rw.tm_tank & " - " & rw.tm_desc & NEWLINE
        msg += "Serial:    " & rw.tm_serial & NEWLINE
        msg += "Size:      " & rw.tm_size & NEWLINE

        msg += "Route:     " & rw.tm_route & " - " & rm.RouteDesc(rw.tm_route) & NEWLINE
        msg += "Driver:    " & rw.tm_driver & " - " & dm.DriverName(rw.tm_driver) & NEWLINE
        msg += NEWLINE
        If rw.tm_address1 <> Nothing Then msg += rw.tm_address1 & NEWLINE
        If rw.tm_address2 <> Nothing Then msg += rw.tm_address2 & NEWLINE
        If rw.tm_city <> Nothing Or rw.tm_state <> Nothing Or rw.tm_zip <> Nothing Then msg += Trim(rw.tm_city & _
          " " & rw.tm_state & " " & rw.tm_zip) & NEWLINE
        msg += NEWLINE

        If Not rw.Istm_lastfillNull Then
          msg += "Last Fill: " & rw.tm_lastfill.ToShortDateString & NEWLINE
          Else
          msg += "Last Fill: " & NEWLINE
        End If

        If Not rw.Istm_nextfillNull Then
          msg += "Next Fill: " & rw.tm_nextfill.ToShortDateString & NEWLINE
          Else
          msg += "Next Fill: " & NEWLINE
        End If
        ' Padding with spaces and cutting to 18 characters gives a fixed-width left column, so the
        ' second label lines up. For example, "Last DD:   5" is 12 characters and gains six
        ' spaces.
        If Not rw.Istm_pricetypeNull Then msg += Mid("Price Lvl: " & rw.tm_pricetype & s, 1, 18) & NEWLINE
        msg += Mid("Last DD:   " & rw.tm_lastdd & s, 1, 18) & "Next DD:   " & rw.tm_nextdd & NEWLINE
        msg += Mid("Fuel:      " & rw.tm_fuel & s, 1, 18) & "Use:       " & rw.tm_fuse & NEWLINE
        ' tm_full is used as a fraction. A value of 0.45 prints as 45, rounded by CInt.
        msg += Mid("Delivery:  " & rw.tm_dtyp & s, 1, 18) & "% Full:    " & CInt(rw.tm_full * 100) & NEWLINE

        If Not rw.Istm_gascheckNull Then
          msg += "Last Gas Check: " & rw.tm_gascheck.ToShortDateString & NEWLINE
          Else
          msg += "Last Gas Check: " & NEWLINE
        End If

        If Not tank2Row.Istm_lastLeakTestNull Then
          ' A stored value of zero is treated the same as a null, so no leak test date is shown.
          If tank2Row.tm_lastLeakTest <> 0 Then
            msg += "Last Leak Test: " & Helpers.DecodeDate(CStr(tank2Row.tm_lastLeakTest)).ToShortDateString & NEWLINE
            Else
            msg += "Last Leak Test: " & NEWLINE
          End If
          Else
          msg += "Last Leak Test: " & NEWLINE
        End If

        msg += NEWLINE
        If tank2Row.tm_discount <> Nothing Then
          msg += "Discount Code:" & tank2Row.tm_discount
          msg += NEWLINE
        End If
        If Not rw.Istm_ins1Null AndAlso rw.tm_ins1 <> Nothing Then msg += rw.tm_ins1 & NEWLINE
        If Not rw.Istm_ins2Null AndAlso rw.tm_ins2 <> Nothing Then msg += rw.tm_ins2 & NEWLINE
        If Not rw.Istm_ins3Null AndAlso rw.tm_ins3 <> Nothing Then msg += rw.tm_ins3 & NEWLINE
        If Not rw.Istm_ins4Null AndAlso rw.tm_ins4 <> Nothing Then msg += rw.tm_ins4 & NEWLINE
        If Not rw.Istm_ins5Null AndAlso rw.tm_ins5 <> Nothing Then msg += rw.tm_ins5 & NEWLINE
        If Not rw.Istm_comment1Null AndAlso rw.tm_comment1 <> Nothing Then msg += rw.tm_comment1 & NEWLINE
        If Not rw.Istm_comment2Null AndAlso rw.tm_comment2 <> Nothing Then msg += rw.tm_comment2 & NEWLINE
        If Not rw.Istm_comment3Null AndAlso rw.tm_comment3 <> Nothing Then msg += rw.tm_comment3 & NEWLINE
        If Not rw.Istm_comment4Null AndAlso rw.tm_comment4 <> Nothing Then msg += rw.tm_comment4 & NEWLINE
        If Not tank2Row.Istm_memo1Null AndAlso tank2Row.tm_memo1 <> Nothing Then msg += tank2Row.tm_memo1 & NEWLINE
        If Not tank2Row.Istm_memo2Null AndAlso tank2Row.tm_memo2 <> Nothing Then msg += tank2Row.tm_memo2 & NEWLINE
        If Not rw.Istm_memo3Null AndAlso rw.tm_memo3 <> Nothing Then msg += rw.tm_memo3 & NEWLINE
        If Not rw.Istm_contractNull AndAlso rw.tm_contract <> Nothing Then msg += "Contract#: " & rw.tm_contract & NEWLINE
        ' A dashed rule separates one tank's block from the next.
        msg += NEWLINE & "-----------------------------------" & NEWLINE & NEWLINE
      Next
    Catch ex As Exception
    Finally
      ap.Dispose()
      stock.Dispose()
      rm.Dispose()
      dm.Dispose()
    End Try
    Return msg
  End Function

  ''' <summary>
  ''' Each tracked item contributes its transfer code, or its own item code when the transfer code
  ''' is empty. The codes are single-quoted and comma-joined, for example 'A','B'. The result is
  ''' Nothing when there are no tracked items.
  ''' </summary>
  Public Function InventoryTransferItems()
    Dim itm As New item_masterTableAdapter
    Dim ds As New data.item_masterDataTable
    itm.Fill_TrackedItems(ds)
    Dim str As String
    For Each itemdr As data.item_masterRow In ds
      ' VB string comparison treats Nothing as equal to "", so a missing transfer code also falls
      ' back to the item code.
      If itemdr.im_transfer <> "" Then
        If IsNothing(str) Then str = String.Format("'{0}'", itemdr.im_transfer) Else str += String.Format(",'{0}'", itemdr.im_transfer)
      Else
        If IsNothing(str) Then str = String.Format("'{0}'", itemdr.im_item) Else str += String.Format(",'{0}'", itemdr.im_item)
      End If
    Next
    Return str
  End Function

End Module
