' Prints a no-delivery invoice receipt one line at a time through IntE.AddLineNoDelivery and
' IntE.AddLine, sleeping a fixed interval after most lines. It loads the invoice header and detail
' rows for one invoice, account and date. When headerprinted is False it first prints the company,
' emergency phone, customer and site blocks, each switched on or off by My.MySettings flags. It
' then prints the line items, per-code discount totals, the invoice total and the PO number. Any
' exception is passed to ShowEx, and the Finally block disposes the adapters and tables.
Imports MySql.Data.MySqlClient
Imports System.Math
Partial Module EnergyHelpers

#Region " Printing Routines "
  Public Sub PrintCEINoDelivery(ByVal a As AccountInfo, ByVal invoice As Integer, ByVal account As Long, ByVal invdate As Date, ByVal headerprinted As Boolean)
    Dim myheaders As CompanyHeader
    Dim details As New data.invoice_detailDataTable
    Dim checker As New data.invoice_headerDataTable
    Dim detailsTA As New BelmeNia.dataTableAdapters.invoice_detailTableAdapter
    Dim checkerTA As New BelmeNia.dataTableAdapters.invoice_headerTableAdapter
    Dim row As data.invoice_detailRow
    Dim irow As data.invoice_headerRow
    Dim srows As data.tank_masterDataTable = New data.tank_masterDataTable
    Dim srowTa As New BelmeNia.dataTableAdapters.tank_masterTableAdapter
    Dim srow As data.tank_masterRow
    Dim dsc As Discount
    Dim ct As String
    Dim dt As New DataTable
    Dim r As DataRow
    ' The pause in milliseconds that follows most printed lines.
    Dim Slp As Integer = 375
    dt.Columns.Add("discount")
    dt.Columns.Add("amount")
    dt.Columns.Add("date")
    ' Passing True makes this unique constraint the primary key on the discount column, which is
    ' what allows dt.Rows.Find to look up an existing discount code in the line-item loop.
    dt.Constraints.Add("disc", dt.Columns(0), True)
    Try
      detailsTA.Fill_Invoice_Account_Date_Seq(details, invoice, account, invdate)
      checkerTA.Fill_Invoice_Account_Date(checker, invoice, account, invdate)
      ' At least one header row is required; with none, Rows(0) throws, the Catch reports the
      ' error and the remaining lines are never printed.
      irow = checker.Rows(0)
      ' A single detail row with trancode "3" is enough to set IntE.PrintOnly to True, and nothing
      ' in this method sets it back.
      For Each row In details.Rows
        If row.id_trancode = "3" Then
          IntE.PrintOnly = True
        End If
      Next
      ' The opening blank line is the only call that passes 1 as the second argument.
      IntE.AddLineNoDelivery(Nothing, 1)
      If irow.ih_delivery = 1 Then
        IntE.AddLineNoDelivery("DELIVERY DOCUMENT", 2)
        Threading.Thread.Sleep(Slp)
        IntE.AddLineNoDelivery(Nothing, 2)
        Threading.Thread.Sleep(Slp)
      End If

      'Print CompanyName if header is not printed
      If Not headerprinted Then
        'Print the company name/Address etc
        If My.MySettings.Default.MidcomPrintCompany Then
          myheaders = New CompanyHeader(irow.ih_billthru)
          With myheaders
            If Not (.Name = Nothing) Then
              IntE.AddLineNoDelivery(.Name, 2)
            End If
            Threading.Thread.Sleep(Slp)
            If Not (.Location = Nothing) Then
              IntE.AddLineNoDelivery(.Location, 2)
            End If
            Threading.Thread.Sleep(Slp)
            If Not (.Address1 = Nothing) Then
              IntE.AddLineNoDelivery(.Address1, 2)
            End If
            Threading.Thread.Sleep(Slp)
            If Not (.Address2 = Nothing) Then
              IntE.AddLineNoDelivery(.Address2, 2)
            End If
            Threading.Thread.Sleep(Slp)
            ' The parts are joined with single spaces and only the ends are trimmed, so City
            ' "Town", State "" and Zip "10001" print as "Town  10001" with the inner double space
            ' kept.
            If Not (.City = Nothing) Or Not (.State = Nothing) Or Not (.Zip = Nothing) Then
              IntE.AddLineNoDelivery(Trim(.City & " " & .State & " " & .Zip), 2)
            End If
            Threading.Thread.Sleep(Slp)
            If Not (.Phone = Nothing) Then
              IntE.AddLineNoDelivery(.Phone, 2)
            End If
            Threading.Thread.Sleep(Slp)
          End With
          IntE.AddLineNoDelivery(Nothing, 2)
          Threading.Thread.Sleep(Slp)
          IntE.AddLineNoDelivery($"DRIVER #: {My.MySettings.Default.EnergyDriver}  Truck#:{My.MySettings.Default.EnergyTruck}", 2)
          Threading.Thread.Sleep(Slp)
          IntE.AddLineNoDelivery(Nothing, 2)
          Threading.Thread.Sleep(Slp)

        End If

        If Not My.MySettings.Default.EnergyEmergencyPhone = Nothing Then
          IntE.AddLineNoDelivery("EMERGENCY PHONE #", 2)
          Threading.Thread.Sleep(Slp)
          IntE.AddLineNoDelivery(My.MySettings.Default.EnergyEmergencyPhone, 2)
          Threading.Thread.Sleep(Slp)
          IntE.AddLineNoDelivery(Nothing, 2)
          Threading.Thread.Sleep(Slp)

        End If

        'Print the customer name/Address etc
        IntE.AddLineNoDelivery("ACCOUNT #: " & account, 2)
        If My.MySettings.Default.MidcomPrintAddress Then

          If a.CompanyName <> "" Then IntE.AddLineNoDelivery(a.CompanyName, 2)
          Threading.Thread.Sleep(Slp)
          If a.FirstName.Trim <> "" Or a.LastName.Trim <> "" Then IntE.AddLineNoDelivery(Trim(a.FirstName.Trim & " " & a.LastName.Trim), 2)
          Threading.Thread.Sleep(Slp)
          If a.Address1.Trim <> "" Then IntE.AddLineNoDelivery(a.Address1.Trim, 2)
          Threading.Thread.Sleep(Slp)
          If a.Address2.Trim <> "" Then IntE.AddLineNoDelivery(a.Address2.Trim, 2)
          Threading.Thread.Sleep(Slp)
          ' Zip is compared with 0 rather than "", so when city or state is present a zero zip
          ' still prints as "0".
          If a.City <> "" Or a.State <> "" Or a.Zip <> 0 Then IntE.AddLineNoDelivery(Trim(a.City & " " & a.State & " " & a.Zip), 2)
          Threading.Thread.Sleep(Slp)
        End If

        ' This reads the first detail row, so the site-address check uses the first row's trancode
        ' and throws into the Catch when the invoice has no details.
        row = details.Rows(0)

        If My.MySettings.Default.MidcomPrintSiteAddress And row.id_trancode <> "3" Then 'Print Site Address
          IntE.AddLineNoDelivery("SITE ADDRESS", 2)
          Threading.Thread.Sleep(Slp)
          IntE.AddLineNoDelivery(Nothing, 2)
          Threading.Thread.Sleep(Slp)
          ' Site data is looked up by the first detail's account and tank, and Rows(0) throws when
          ' no tank_master row matches.
          srowTa.Fill_SiteAddress(srows, row.id_account, row.id_tank)
          srow = srows.Rows(0)
          IntE.AddLineNoDelivery(srow.tm_address1, 2)
          Threading.Thread.Sleep(Slp)
          IntE.AddLineNoDelivery(srow.tm_address2, 2)
          Threading.Thread.Sleep(Slp)
          IntE.AddLineNoDelivery(srow.tm_city, 2)
          Threading.Thread.Sleep(Slp)
          ' The state is the only site line sent with 0 as the second argument.
          IntE.AddLineNoDelivery(srow.tm_state, 0)
          Threading.Thread.Sleep(Slp)
          IntE.AddLineNoDelivery(srow.tm_zip, 2)
          Threading.Thread.Sleep(Slp)
          IntE.AddLineNoDelivery(Nothing, 2)
          Threading.Thread.Sleep(Slp)
        End If
      End If

      If My.MySettings.Default.MidcomPrintLineItems Then
        IntE.AddLineNoDelivery("INVOICE: " & irow.ih_invoice, 2)
        For Each row In details.Rows
          ct = Nothing
          If row.id_ctype <> Nothing Then ct = row.id_ctype
          ' Only rows with a sequence below 900 are printed or counted toward discounts.
          If row.id_seq < 900 Then
            IntE.AddLineNoDelivery(row.id_desc, 2)
            Threading.Thread.Sleep(Slp)
            ' Priced rows print as quantity, unit price and amount with no digit grouping. A
            ' metered item adds " G" and rounds the quantity to one decimal, so qty 150.24, upr
            ' 2.5 and amt 375.60 print as "150.2 G @ 2.500 = $375.60 " followed by the charge
            ' type.
            If row.id_qty <> 0 And row.id_upr <> 0 Then
              Dim itemtable As New data.item_masterDataTable
              Dim itemTA As New BelmeNia.dataTableAdapters.item_masterTableAdapter
              Dim item As data.item_masterRow
              itemTA.Fill_item(itemtable, row.id_item)
              If itemtable.Rows.Count <> 0 Then
                item = itemtable.Rows(0)
                If item.im_metered = 1 Then
                  IntE.AddLine(FormatNumber(row.id_qty, 1, , , TriState.False) & " G @ " & FormatNumber(row.id_upr, 3, , , TriState.False) & " = $" & FormatNumber(row.id_amt, 2, , , TriState.False) & " " & ct, 2)
                  Threading.Thread.Sleep(Slp)
                Else
                  IntE.AddLine(FormatNumber(row.id_qty, , , , TriState.False) & " @ " & FormatNumber(row.id_upr, 3, , , TriState.False) & " = $" & FormatNumber(row.id_amt, 2, , , TriState.False) & " " & ct, 2)
                  Threading.Thread.Sleep(Slp)
                End If
              Else
                IntE.AddLine(FormatNumber(row.id_qty, , , , TriState.False) & " @ " & FormatNumber(row.id_upr, 3, , , TriState.False) & " = $" & FormatNumber(row.id_amt, 2, , , TriState.False) & " " & ct, 2)
                Threading.Thread.Sleep(Slp)
              End If
            End If
            ' A row with an amount but no quantity or unit price prints the amount alone.
            If row.id_qty = 0 And row.id_upr = 0 And row.id_amt <> 0 Then
              IntE.AddLineNoDelivery("$" & FormatNumber(row.id_amt, 2) & " " & ct, 2)
              Threading.Thread.Sleep(Slp)
            End If

            'Do Any Discount Here
            If row.id_discount <> 0 Then
              ' A Discount is built from the row's code, dates, quantity and amount plus the
              ' FirstDay setting. Nonzero results are summed per discount code in dt, and each
              ' code keeps the PaidBy date from its first occurrence.
              dsc = New Discount(row.id_discount, row.id_invdate, row.id_duedate, row.id_qty, row.id_amt, My.MySettings.Default.FirstDay)
              If dsc.DiscountAmt <> 0 Then
                r = dt.Rows.Find(row.id_discount)
                If r Is Nothing Then
                  r = dt.NewRow
                  r.Item("discount") = row.id_discount
                  r.Item("amount") = dsc.DiscountAmt
                  r.Item("date") = dsc.PaidBy
                  dt.Rows.Add(r)
                Else
                  r.Item("amount") += dsc.DiscountAmt
                End If
                r = Nothing
              End If
            End If

            ' Tank details print only when the row references a tank, and the description is
            ' looked up by ddcno and tank number.
            If Not row.id_tank = 0 Then
              IntE.AddLineNoDelivery("TANK #:    " & row.id_tank, 2)
              Threading.Thread.Sleep(Slp)
              IntE.AddLineNoDelivery("DESC : " & TankDescription(row.id_ddcno, row.id_tank), 2)
              Threading.Thread.Sleep(Slp)
            End If
          End If
        Next
      End If

      ' row is whatever detail row the last loop or assignment left behind, usually the last
      ' detail when line items were printed, so the payment label depends on that row's trancode.
      If row.id_trancode = "3" Then
        'Credit or a payment
        IntE.AddLineNoDelivery("PAYMENT INVOICE", 2)
        Threading.Thread.Sleep(Slp)
      End If

      ' The total comes from the header amount and is not summed from the printed lines.
      IntE.AddLineNoDelivery("INVOICE TOTAL $" & FormatNumber(irow.ih_amount, 2), 2)
      Threading.Thread.Sleep(Slp)
      ' The discount lines come out in the order their codes were first added to dt.
      For Each r In dt.Rows
        IntE.AddLineNoDelivery("DISC. $" & FormatNumber(r.Item("amount"), 2) & " BY " & CDate(r.Item("date")).ToShortDateString, 2)
        Threading.Thread.Sleep(Slp)
      Next
      ' When PO enforcement is on, the PO line always prints, with the label left blank if the
      ' header PO is null.
      If My.MySettings.Default.EnforcePORequirements Then
        If Not irow.Isih_poNull Then
          IntE.AddLineNoDelivery("PO#: " & irow.ih_po, 2)
          Threading.Thread.Sleep(Slp)
        Else
          IntE.AddLineNoDelivery("PO#: ", 2)
          Threading.Thread.Sleep(Slp)
        End If
      End If
      ' The closing blank line is the only call that passes 3 as the second argument.
      IntE.AddLineNoDelivery(Nothing, 3)
      Threading.Thread.Sleep(Slp)
    Catch ex As Exception
      ' Any failure stops printing partway, so only the lines already sent before the exception
      ' appear on the receipt.
      ShowEx(ex, False, Nothing)
    Finally
      detailsTA.Dispose()
      checkerTA.Dispose()
      details.Dispose()
      checker.Dispose()
      row = Nothing
      irow = Nothing
      dt.Dispose()
    End Try
  End Sub

#End Region


End Module
