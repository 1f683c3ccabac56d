' Handles the call screen's print, show-all and map buttons and the calls grid's click,
' double-click, formatting and column-reorder events. Printing finds the selected call in
' data.fuel_calls by account, tank, call date and time, loads that account's tanks, and lays out a
' three-section fuel-call sheet on a Document before printing it. A single click copies account,
' tank, item and, when a setting allows, gallons into form-level fields. A double click copies
' those and the call's flags, pricing, bill-to and identity fields, marks the call as pulled by
' the driver through the table adapter, and sets DialogResult to OK. bIsLoading gates the
' formatting and reorder handlers; reordering a column sets _columnChange, which stops the
' single-click handler from copying values.
Imports MySql.Data.MySqlClient

Partial Public Class Deliveries
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and prints one sheet for the single selected call. Print is the last step, so any
    ''' exception before it means no page is printed.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        Dim dr As data.fuel_callsRow
        ' These locals hide the same-named form-level fields set by the grid handlers, so printing
        ' never changes the values a double click hands back.
        Dim acct, tank As Long
        Dim jdate, jtime As Integer
        Dim ta As New BelmeNia.dataTableAdapters.tank_masterTableAdapter
        Dim tm As New data.tank_masterDataTable
        Try
            ' With zero or several selected rows the handler does nothing.
            If DataGridCalls.SelectedRows.Count = 1 Then
                acct = DataGridCalls.SelectedRows.Item(0).Cells("fc_account").Value
                tank = DataGridCalls.SelectedRows.Item(0).Cells("fc_tank").Value
                jdate = DataGridCalls.SelectedRows.Item(0).Cells("fc_date2").Value
                jtime = DataGridCalls.SelectedRows.Item(0).Cells("fc_time").Value
                ' The key array must follow the table's primary-key column order (account, tank,
                ' date, time). If no row matches, nothing is printed.
                dr = data.fuel_calls.Rows.Find({acct, tank, jdate, jtime})
                If IsNothing(dr) = False Then
                    Dim doc As New Document
                    Dim actpay As New AccountInfo(dr.fc_account)
                    ' Fills tm with only this account's tanks; the Find below then picks the tank
                    ' by account and tank number.
                    ta.Fill_Account(tm, acct)
                    Dim tr As data.tank_masterRow = tm.Rows.Find({acct, tank})

                    ' Each section opens with a bold centered heading spanning x 25 to 750,
                    ' followed by a numeric Add between blocks.
                    doc.Add("FUEL CALL", Helpers.fCN10b, Brushes.Black, 25, 750, Helpers.fCN10b.GetHeight, Helpers.jC)
                    doc.Add(15)

                    Dim jdate1 As String
                    ' Rows follow one pattern: a label at x 25 passing False, then its value at x
                    ' 200 passing True.
                    doc.Add("CALL-IN DATE:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    ' A missing fc_cdate falls back to fc_date formatted by OfficeHelpers.oDate.
                    If dr.Isfc_cdateNull Then
                        jdate1 = OfficeHelpers.oDate(dr.fc_date)
                    Else
                        jdate1 = dr.fc_cdate
                    End If
                    doc.Add(jdate1, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    doc.Add(5)
                    doc.Add("ACCOUNT:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    doc.Add(dr.fc_account, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    If actpay.CompanyName <> Nothing Then
                        doc.Add(actpay.CompanyName, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    End If
                    ' The outer Trim removes the gap left when only one name part is set, e.g.
                    ' FirstName "" and LastName "Smith" give " Smith", printed as "Smith".
                    If actpay.FirstName <> Nothing Or actpay.LastName <> Nothing Then
                        doc.Add(Trim(actpay.FirstName.Trim & " " & actpay.LastName.Trim), Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    End If

                    doc.Add("Phone #:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    Dim p1 As String
                    If actpay.PhoneNumber <> Nothing Then
                        p1 = Helpers.cPhone(actpay.PhoneNumber)
                    Else
                        p1 = actpay.PhoneNumber
                    End If
                    doc.Add(Trim(p1), Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    doc.Add("Cell #:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    Dim p2 As String
                    ' Uses the account's mobile number only when it is set and non-zero; otherwise
                    ' the cell number stored on the call itself is formatted instead.
                    If actpay.MPhoneNumber <> Nothing And actpay.MPhoneNumber <> 0 Then
                        p2 = Helpers.cPhone(actpay.MPhoneNumber)
                    Else
                        p2 = Helpers.cPhone(dr.fc_cellphone)
                    End If
                    doc.Add(Trim(p2), Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    doc.Add(5)
                    doc.Add("COD CODE:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    doc.Add(actpay.CODCode, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    doc.Add("Budget Customer? ", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    ' Any non-zero budget balance, positive or negative, prints "Yes"; exactly 0.0
                    ' prints "No".
                    If actpay.BudgetBalance = 0.0 Then
                        doc.Add("No", Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    Else
                        doc.Add("Yes", Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    End If
                    doc.Add("ACCOUNT BALANCE:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    ' Two decimals with grouping, e.g. 1234.5 prints as "$1,234.50".
                    doc.Add("$" & FormatNumber(actpay.AccountBalance, 2), Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    doc.Add(10)
                    ' A gray rule from x 25 to 750 separates the account block from the tank
                    ' block.
                    doc.Add(New Pen(Color.Gray), 25, 750, 0)
                    doc.Add(10)
                    doc.Add("TANK INFORMATION", Helpers.fCN10b, Brushes.Black, 25, 750, Helpers.fCN10b.GetHeight, Helpers.jC)
                    doc.Add(15)

                    If dr.fc_address1 <> Nothing Then
                        doc.Add(dr.fc_address1, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    End If
                    ' The second and third address lines are checked for DBNull by column name and
                    ' printed only when present.
                    If dr.IsNull("fc_address2") = False Then
                        doc.Add(dr.fc_address2, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    End If
                    If dr.IsNull("fc_address3") = False Then
                        doc.Add(dr.fc_address3, Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    End If
                    If dr.fc_city <> Nothing Or dr.fc_state <> Nothing Then
                        ' Same trimming as the name line: an empty state with city "Dover" prints
                        ' "Dover".
                        doc.Add(Trim(dr.fc_city.Trim & " " & dr.fc_state.Trim), Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    End If

                    doc.Add(5)
                    ' The pair prints when either coordinate is non-null; when both are null the
                    ' value "00" is printed.
                    If IsDBNull(tr.tm_lat) = False Or IsDBNull(tr.tm_long) = False Then
                        doc.Add("LAT/LONG:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                        doc.Add(tr.tm_lat & " " & tr.tm_long, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    Else
                        doc.Add("LAT/LONG:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                        doc.Add("00", Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    End If
                    doc.Add(5)
                    doc.Add("FUEL TYPE:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    ' This value passes False like a label, so the next pair lands at x 400 and
                    ' 600, giving two label/value columns on this row; the same holds for fuel use
                    ' and % full.
                    doc.Add(dr.fc_fuel, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    doc.Add("TANK SIZE:", Helpers.fCN10, Brushes.Black, 400, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    doc.Add(tr.tm_size, Helpers.fCN10, Brushes.Black, 600, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    doc.Add("FUEL USE:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    doc.Add(dr.fc_use, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    doc.Add("EST. % FULL:", Helpers.fCN10, Brushes.Black, 400, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    ' One decimal, e.g. 45.67 prints as "45.7".
                    doc.Add(FormatNumber(dr.fc_pfull, 1), Helpers.fCN10, Brushes.Black, 600, Helpers.fCN10.GetHeight, Helpers.jL, True)

                    doc.Add("DELIVERY TYPE:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    doc.Add(dr.fc_delivery, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    doc.Add("Next DD:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    doc.Add(tr.tm_nextdd, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    doc.Add("Computed Fill Date:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    doc.Add(tr.tm_nextfill, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    doc.Add("Budget Tank:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    doc.Add(tr.tm_budg, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    doc.Add("TANK COMMENTS:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    ' If any of the four comment fields is set, each non-empty one gets its own
                    ' line at x 200; if all are empty, "NA" is printed once.
                    If tr.tm_comment1 <> Nothing Or tr.tm_comment2 <> Nothing Or tr.tm_comment3 <> Nothing Or tr.tm_comment4 <> Nothing Then

                        If tr.tm_comment1 <> Nothing Then
                            doc.Add(tr.tm_comment1, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                        End If
                        If tr.tm_comment2 <> Nothing Then
                            doc.Add(tr.tm_comment2, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                        End If
                        If tr.tm_comment3 <> Nothing Then
                            doc.Add(tr.tm_comment3, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                        End If
                        If tr.tm_comment4 <> Nothing Then
                            doc.Add(tr.tm_comment4, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)

                        End If
                    Else
                        doc.Add("NA", Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    End If
                    doc.Add(5)
                    doc.Add("INSTRUCTIONS:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    ' Same rule as the tank comments, over five instruction fields.
                    If tr.tm_ins1 <> Nothing Or tr.tm_ins2 <> Nothing Or tr.tm_ins3 <> Nothing Or tr.tm_ins4 <> Nothing Or tr.tm_ins5 <> Nothing Then

                        If tr.tm_ins1 <> Nothing Then
                            doc.Add(tr.tm_ins1, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                        End If
                        If tr.tm_ins2 <> Nothing Then
                            doc.Add(tr.tm_ins2, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                        End If
                        If tr.tm_ins3 <> Nothing Then
                            doc.Add(tr.tm_ins3, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                        End If
                        If tr.tm_ins4 <> Nothing Then
                            doc.Add(tr.tm_ins4, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                        End If
                        If tr.tm_ins5 <> Nothing Then
                            doc.Add(tr.tm_ins5, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                        End If
                    Else
                        doc.Add("NA", Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    End If
                    doc.Add(10)
                    doc.Add(New Pen(Color.Gray), 25, 750, 0)
                    doc.Add(10)
                    doc.Add("CALL INFORMATION", Helpers.fCN10b, Brushes.Black, 25, 750, Helpers.fCN10b.GetHeight, Helpers.jC)
                    doc.Add(15)
                    doc.Add("RQSTD FILL DATE:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    Dim rdate As String
                    ' A requested date prints as MM/dd/yyyy, e.g. 03/07/2024; a null one prints
                    ' "NA".
                    If dr.Isfc_rdateNull Then
                        rdate = "NA"
                    Else
                        rdate = dr.fc_rdate.ToString("MM/dd/yyyy")
                    End If
                    doc.Add(rdate, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    doc.Add("SCHEDULED DATE:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    ' The scheduled date prints only when fc_scheduled is "Y"; any other value
                    ' prints "NA".
                    If dr.fc_scheduled = "Y" Then
                        doc.Add(dr.fc_sdate, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)

                    Else
                        doc.Add("NA", Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    End If
                    doc.Add(5)
                    doc.Add("DELIVERY QTY:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    ' Only "N" prints the quantity; any other fc_fill value prints "FILL".
                    If dr.fc_fill = "N" Then
                        doc.Add(dr.fc_quantity, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    Else
                        doc.Add("FILL", Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)

                    End If

                    doc.Add(5)
                    doc.Add("ORDER TAKEN BY:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    doc.Add(dr.fc_ouser, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    doc.Add("COMMENTS:", Helpers.fCN10, Brushes.Black, 25, Helpers.fCN10.GetHeight, Helpers.jL, False)
                    ' The fc_ccomment lines are inside this test, so they print only when at least
                    ' one fc_ocomment field is set; otherwise "NA" is printed.
                    If dr.fc_ocomment1 <> Nothing Or dr.fc_ocomment2 <> Nothing Then
                        If dr.fc_ocomment1 <> Nothing Then
                            doc.Add(dr.fc_ocomment1, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                        End If
                        If dr.fc_ocomment2 <> Nothing Then
                            doc.Add(dr.fc_ocomment2, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                        End If
                        If dr.fc_ccomment1 <> Nothing Then
                            doc.Add(dr.fc_ccomment1, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                        End If
                        If dr.fc_ccomment2 <> Nothing Then
                            doc.Add(dr.fc_ccomment2, Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                        End If
                    Else
                        doc.Add("NA", Helpers.fCN10, Brushes.Black, 200, Helpers.fCN10.GetHeight, Helpers.jL, True)
                    End If
                    doc.Print(1, True)
                End If
            End If

        Catch ex As Exception
            ' Errors from the lookups, adapter fill or printing are reported through
            ' Helpers.ShowEx.
            Helpers.ShowEx(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The flag is set before FilterCalls runs so that call sees it.
    ''' </summary>
    Private Sub ButtonShowAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShowAll.Click
        _showALL = True
        FilterCalls()
    End Sub


    ''' <summary>
    ''' Opens the map window modally; this handler waits until it closes.
    ''' </summary>
    Private Sub ButtonShowMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShowMap.Click
        Dim mapnow As New DeliveryMaps
        mapnow.ShowDialog()
    End Sub

    ''' <summary>
    ''' Copies the selected call's account, tank and item into form-level fields on a single click.
    ''' </summary>
    Private Sub DataGridCalls_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridCalls.CellContentClick
        If DataGridCalls.RowCount > 0 Then
            ' Once a column has been reordered, _columnChange is True and this handler copies
            ' nothing; this handler does not reset it.
            If _columnChange = False Then
                acct = DataGridCalls.SelectedRows.Item(0).Cells("fc_account").Value
                tank = DataGridCalls.SelectedRows.Item(0).Cells("fc_tank").Value
                ' A blank fc_item1 leaves the previous item value in place.
                If Not DataGridCalls.SelectedRows.Item(0).Cells("fc_item1").Value = "" Then
                    item = DataGridCalls.SelectedRows.Item(0).Cells("fc_item1").Value
                End If
                ' gallons is taken from the text box only when this setting is on and the box
                ' holds a number other than zero. Otherwise the previous value
                ' stays.
                If My.Settings.passGallonsToDriver Then

                    If Not TextGallons.Text = "" And Not TextGallons.Text = Nothing Then
                        If Not TextGallons.Text.Trim = "Fill" Then
                            ' AndAlso makes IsNumeric run first, so the comparison with 0 only
                            ' converts text already known to be numeric; "0.0" is skipped, while
                            ' "250" is stored in gallons.
                            If IsNumeric(TextGallons.Text.Trim) AndAlso Not TextGallons.Text.Trim = 0 Then
                                gallons = TextGallons.Text.Trim
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies the chosen call's details into form-level fields, marks the call pulled by the
    ''' driver, then sets DialogResult OK; every field is assigned before that final line.
    ''' </summary>
    Private Sub DataGridCalls_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridCalls.CellContentDoubleClick
        acct = DataGridCalls("fc_account", DataGridCalls.SelectedRows(0).Index).Value
        tank = DataGridCalls("fc_tank", DataGridCalls.SelectedRows(0).Index).Value
        ' Only "Y" sets overrideCOD; any other value clears it.
        If DataGridCalls("fc_overrideCOD", DataGridCalls.SelectedRows(0).Index).Value = "Y" Then
            overrideCOD = True
        Else
            overrideCOD = False
        End If
        If Not DataGridCalls.SelectedRows.Item(0).Cells("fc_item1").Value = "" Then
            item = DataGridCalls.SelectedRows.Item(0).Cells("fc_item1").Value
        End If
        ' Unlike the single-click handler, this takes any non-blank text other than "Fill" and
        ' applies no numeric, zero or setting check.
        If Not TextGallons.Text.Trim = "Fill" And Not TextGallons.Text.Trim = "" Then
            gallons = TextGallons.Text.Trim
        End If
        ' A DBNull leak or runout flag counts as False, as does any value other than "Y".
        If Not IsDBNull(DataGridCalls("fc_leak", DataGridCalls.SelectedRows(0).Index).Value) Then
            If DataGridCalls("fc_leak", DataGridCalls.SelectedRows(0).Index).Value = "Y" Then
                bleak = True
            Else
                bleak = False
            End If
        Else
            bleak = False
        End If
        If Not IsDBNull(DataGridCalls("fc_runout", DataGridCalls.SelectedRows(0).Index).Value) Then
            If DataGridCalls("fc_runout", DataGridCalls.SelectedRows(0).Index).Value = "Y" Then
                brunout = True
            Else
                brunout = False
            End If
        Else
            brunout = False
        End If
        ' A DBNull pay type or unit price leaves _payType or upr at its previous value.
        If Not IsDBNull(DataGridCalls("fc_paytype", DataGridCalls.SelectedRows(0).Index).Value) Then
            _payType = DataGridCalls("fc_paytype", DataGridCalls.SelectedRows(0).Index).Value
        End If
        If Not IsDBNull(DataGridCalls("fc_upr", DataGridCalls.SelectedRows(0).Index).Value) Then
            ' The price is compared as the string "0"; that value stores 0.0 and anything else is
            ' assigned as is.
            If DataGridCalls("fc_upr", DataGridCalls.SelectedRows(0).Index).Value <> "0" Then
                upr = DataGridCalls("fc_upr", DataGridCalls.SelectedRows(0).Index).Value
            Else
                upr = 0.0
            End If
        End If
        ' The call-in date, fc_date (the grid's fc_date2 column), is a yyyyMMdd number. This string
        ' identifies the call to DriverPulled and is also kept as _callDate.
        Dim stime As String = DataGridCalls.SelectedRows(0).Cells("fc_time").Value
        Dim sdate As String = DataGridCalls.SelectedRows(0).Cells("fc_date2").Value
        _callDate = sdate
        _callTime = DataGridCalls.SelectedRows(0).Cells("fc_time").Value
        ' Call ID, discount and PO number are copied without a DBNull check.
        _callID = DataGridCalls.SelectedRows(0).Cells("fc_callid").Value
        _callDiscount = DataGridCalls.SelectedRows(0).Cells("fc_discount").Value
        _poNumber = DataGridCalls.SelectedRows(0).Cells("fc_poNumber").Value
        ' The bill-to branch runs only when fc_billtoonfly is non-zero; otherwise _callBillTo and
        ' _billtoAcct keep their earlier values.
        If DataGridCalls.SelectedRows(0).Cells("fc_billtoonfly").Value <> 0 Then
            Dim ta As New BelmeNia.dataTableAdapters.tank_masterTableAdapter
            Dim originbill As Long = ta.BillToAcctNum(acct, tank)
            ' True only when the on-the-fly account differs from the tank's stored bill-to
            ' account, e.g. stored 5021 with on-the-fly 6000 sets it and _billtoAcct becomes 6000;
            ' if both are 5021 it is False and _billtoAcct is untouched.
            _callBillTo = originbill <> DataGridCalls.SelectedRows(0).Cells("fc_billtoonfly").Value
            If _callBillTo = True Then
                _billtoAcct = DataGridCalls.SelectedRows(0).Cells("fc_billtoonfly").Value
            End If
        End If


        ' The call is identified by account, tank, call date and call time, the same four values
        ' that key a fuel call in the print handler.
        Fuel_callsTableAdapter.DriverPulled_Cust_Tank_Date_Time(acct, tank, sdate, stime)
        ' Setting DialogResult closes the form when it was shown with ShowDialog, so this stays
        ' last.
        DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Gives the cell being formatted a tooltip holding the row's fc_bigcomment, broken into lines
    ''' of at most 50 characters.
    ''' </summary>
    Private Sub DataGridCalls_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridCalls.CellFormatting
        ' Skipped while bIsLoading is True.
        If Not bIsLoading Then
            If DataGridCalls.Rows(e.RowIndex).Cells("fc_bigcomment").Value <> Nothing Then
                Dim myCell As DataGridViewCell
                myCell = DataGridCalls.Rows(e.RowIndex).Cells(e.ColumnIndex)
                Dim sComments As String
                sComments = DataGridCalls.Rows(e.RowIndex).Cells("fc_bigcomment").Value
                Dim NewComment, text2split As String
                text2split = sComments
                ' Cuts 50 characters per pass until nothing is left; a 120-character comment
                ' becomes lines of 50, 50 and 20 joined with vbCrLf.
                While text2split.Length <> 0
                    Dim thisSplit As String
                    If text2split.Length > 50 Then
                        thisSplit = text2split.Substring(0, 50)
                    Else
                        thisSplit = text2split
                    End If
                    ' NewComment starts as Nothing, so the first chunk is stored without a leading
                    ' line break.
                    If IsNothing(NewComment) Then
                        NewComment = thisSplit
                    Else
                        NewComment = NewComment & vbCrLf & thisSplit
                    End If

                    If text2split.Length > 50 Then
                        text2split = text2split.Remove(0, 50)
                    Else
                        text2split = text2split.Remove(0, text2split.Length)
                    End If
                End While
                ' The event fires for each cell, so every formatted cell in the row gets the same
                ' tooltip.
                myCell.ToolTipText = NewComment
                myCell = Nothing
            End If

        End If
    End Sub

    ''' <summary>
    ''' Raised on ColumnDisplayIndexChanged; a column reorder outside loading sets _columnChange,
    ''' which the single-click handler checks.
    ''' </summary>
    Private Sub DataGridCalls_ColumnIndexChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridCalls.ColumnDisplayIndexChanged
        If Not bIsLoading Then
            _columnChange = True
        End If
    End Sub
End Class
