' Prints one energy invoice as a text ticket on a line-control channel, sending each line through
' IntL2.PrintTextLine to the device chosen by meter. The header and detail rows for the invoice,
' account and date come from typed table adapters. The ticket is built in order: banners, company
' and customer blocks, invoice facts, one block per detail row, then totals, discounts, comments
' and PO. While the detail rows are walked, the method adds up the running totals and a small
' discount table, and prints them after the loop. Adapters and tables are released in the Finally
' block whether printing finishes or not.
Option Explicit On


Imports LineControls.CIO
Imports MySql.Data.MySqlClient
Imports System.Reflection
Imports LineControls
Imports System.Deployment.Application
Imports System.Math
Partial Module EnergyHelpers

    ''' <summary>
    ''' The ticket is built entirely from the invoice rows, the passed AccountInfo and My.Settings.
    ''' Output goes to the meter channel, and the method returns nothing.
    ''' </summary>
    Sub PrintLEI2(ByVal a As AccountInfo, ByVal invoice As Integer, ByVal account As Long, ByVal invdate As Date, Optional ByVal meter As Integer = 1, Optional ByVal bBill2 As Boolean = False, Optional ByVal bAccount As Long = 0)

        Dim invdtl As New data.invoice_detailDataTable
        Dim invhdr As New data.invoice_headerDataTable
        Dim ta As New dataTableAdapters.invoice_detailTableAdapter
        Dim ha As New dataTableAdapters.invoice_headerTableAdapter
        Dim dta As New dataTableAdapters.tank_masterTableAdapter
        Dim invdtlRow As data.invoice_detailRow
        Dim header As data.invoice_headerRow
        Dim desc, line, padding, tpe As String
        Dim invtotal, budgdepost, prepaid As Double
        Dim contract As Boolean
        Dim disc As New DataTable
        Dim discrow As DataRow
        Dim p As Discount
        Dim leng As Integer
        Dim company As String

        ' The primary key on the discount column lets Rows.Find merge repeated codes into one row.
        ' Columns added by name only hold strings, so amounts and dates are stored as text and
        ' converted back when printed.
        disc.Columns.Add("discount")
        disc.Columns.Add("amount")
        disc.Columns.Add("date")
        disc.Constraints.Add("disc", disc.Columns(0), True)

        Try
            ' CInt(account) throws an OverflowException for an account outside the Integer range.
            ' The general Catch then reports it before anything is printed.
            ta.Fill_Invoice_Account_Date_Seq(invdtl, invoice, CInt(account), invdate)
            ha.Fill_Invoice_Account_Date(invhdr, invoice, CInt(account), invdate)

            ' If no header row matches, indexing row 0 throws. This happens before any output, so
            ' nothing is printed. The first detail row supplies the transaction type, the
            ' transaction code and the tank used for the bill-to lookup.
            header = invhdr.Rows(0)
            invdtlRow = invdtl.Rows(0)

            If header.ih_delivery = 1 Then
                IntL2.PrintTextLine(meter, "DELIVERY DOCUMENT")
                IntL2.PrintTextLine(meter, "")
            End If
            If header.ih_status = 9 Then
                IntL2.PrintTextLine(meter, "*** VOID ***")
                IntL2.PrintTextLine(meter, "")
            End If

            If My.Settings.LCPrintCompany Then
                With New CompanyHeader(header.ih_billthru)
                    ' In VB a string compared with Nothing counts as empty, so each of these lines
                    ' is skipped whether the field is null or "".
                    If .Name <> Nothing Then IntL2.PrintTextLine(meter, .Name)
                    If .Location <> Nothing Then IntL2.PrintTextLine(meter, .Location)
                    If .Address1 <> Nothing Then IntL2.PrintTextLine(meter, .Address1)
                    If .Address2 <> Nothing Then IntL2.PrintTextLine(meter, .Address2)
                    ' Or evaluates all three tests. Trim removes the extra spaces left when City
                    ' or State is empty, so an empty city and state with zip "12345" prints as
                    ' "12345".
                    If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then IntL2.PrintTextLine(meter, Trim(.City & " " & .State & " " & .Zip))
                    If .Phone <> Nothing Then IntL2.PrintTextLine(meter, .Phone)
                    IntL2.PrintTextLine(meter, "")
                End With
            End If

            If My.Settings.EnergyEmergencyPhone <> Nothing Then
                IntL2.PrintTextLine(meter, "EMERGENCY PHONE # ")
                IntL2.PrintTextLine(meter, My.Settings.EnergyEmergencyPhone)
                IntL2.PrintTextLine(meter, "")
            End If

            ' The account number is printed even when it is 0. For 0 the customer block is
            ' replaced by "New Account".
            IntL2.PrintTextLine(meter, "Account: " & CStr(account))
            If account <> 0 Then
                If a.CompanyName <> "" Then
                    company = a.CompanyName
                    leng = company.Length
                    If leng > 28 Then
                        ' Names longer than 28 characters are cut to 28.
                        company = company.Substring(0, 28)
                        IntL2.PrintTextLine(meter, company)
                    Else
                        IntL2.PrintTextLine(meter, a.CompanyName)
                    End If
                End If
                If a.FirstName.Trim <> "" Or a.LastName.Trim <> "" Then IntL2.PrintTextLine(meter, Trim(a.FirstName.Trim & " " & a.LastName.Trim))
                If a.Address1.Trim <> "" Then IntL2.PrintTextLine(meter, a.Address1.Trim)
                If a.Address2.Trim <> "" Then IntL2.PrintTextLine(meter, a.Address2.Trim)
                ' Zip is numeric, and 0 means no zip. With all three parts empty the line is
                ' skipped.
                If a.City <> "" Or a.State <> "" Or a.Zip <> 0 Then IntL2.PrintTextLine(meter, Trim(a.City & " " & a.State & " " & CStr(a.Zip)))
                IntL2.PrintTextLine(meter, "")

                Dim billthru = dta.BillThru(invdtlRow.id_account, invdtlRow.id_tank)
                Dim billdiff = dta.BillToAccount(invdtlRow.id_account, invdtlRow.id_tank)

                If My.Settings.NopBillTo = False Then
                    ' The bill-to block prints only when the tank bills to a different, non-zero
                    ' account. Reassigning the ByVal parameter a changes only this method's
                    ' reference, not the caller's variable.
                    If invdtlRow.id_account <> billthru AndAlso billthru <> 0 Then
                        IntL2.PrintTextLine(meter, "BILL-TO Account #" & billthru)

                        a = New AccountInfo(CLng(billthru))
                        If a.CompanyName <> Nothing Then
                            IntL2.PrintTextLine(meter, a.CompanyName)
                        Else
                            IntL2.PrintTextLine(meter, Trim(a.FirstName.Trim & " " & a.LastName.Trim))
                        End If
                        If a.Address1.Trim <> Nothing Then IntL2.PrintTextLine(meter, a.Address1.Trim)
                        If a.Address2.Trim <> Nothing Then IntL2.PrintTextLine(meter, a.Address2.Trim)
                        If a.City <> Nothing Or a.State <> Nothing Or a.Zip <> Nothing Then IntL2.PrintTextLine(meter, Trim(a.City & " " & a.State & " " & CStr(a.Zip)))
                    End If
                End If
            Else
                IntL2.PrintTextLine(meter, "New Account")
            End If

            ' The 40-space padding right-aligns the columns. Mid(desc, Len(desc)-9) keeps the last
            ' 10 characters: padding plus "$12.50" gives "    $12.50". A value wider than 10
            ' characters loses its leftmost characters.
            padding = "                                        "
            line = "----------------------------------------"

            IntL2.PrintTextLine(meter, "Invoice:     " & CStr(header.ih_invoice))
            IntL2.PrintTextLine(meter, "Date:        " & header.ih_invdate.ToShortDateString())
            If My.Settings.InterfaceType = "iSeries" Then IntL2.PrintTextLine(meter, "Due Date:    " & header.ih_duedate.ToShortDateString())

            ' Any transaction type other than "B" prints as REGULAR.
            Select Case invdtlRow.id_trantype
                Case "R" : tpe = "REGULAR"
                Case "B" : tpe = "BUDGET"
                Case Else : tpe = "REGULAR"
            End Select

            ' Codes other than 1, 2 and 4 print no transaction line.
            Select Case invdtlRow.id_trancode
                Case "1" : IntL2.PrintTextLine(meter, "CASH SALE - " & tpe)
                Case "2" : IntL2.PrintTextLine(meter, "CHARGE - " & tpe)
                Case "4" : IntL2.PrintTextLine(meter, "LOC TRANSFER - " & tpe)
            End Select
            IntL2.PrintTextLine(meter, line)

            For Each invdtlRow In invdtl.Rows

                ' Rows with sequence 900 or higher print no item, price or hazard lines and add
                ' nothing to the totals. They still reach the TANK line at the end of the loop.
                If invdtlRow.id_seq < 900 Then
                    Dim desc1 As String
                    desc1 = Nothing
                    desc = Nothing

                    If invdtlRow.id_tank <> 0 Then IntL2.PrintTextLine(meter, "Tank: " & invdtlRow.id_tank & " | Filled To: " & invdtlRow.id_full & "%")

                    ' A non-empty contract type marks the description with "*". It also sets the
                    ' flag that prints the contract footnote after the totals.
                    If invdtlRow.id_ctype = Nothing Then
                        IntL2.PrintTextLine(meter, invdtlRow.id_desc)
                    Else
                        IntL2.PrintTextLine(meter, invdtlRow.id_desc & "*")
                        contract = True
                    End If

                    ' The quantity/price/amount line is printed only when at least one of the
                    ' three values is non-zero.
                    If invdtlRow.id_qty <> 0 Or invdtlRow.id_upr <> 0 Or invdtlRow.id_amt <> 0 Then

                        Dim itemrow As data.item_masterRow
                        Dim [item] As New data.item_masterDataTable
                        Dim itema As New dataTableAdapters.item_masterTableAdapter
                        ' The item master is queried once per printed detail row to decide how the
                        ' quantity is formatted.
                        itema.Fill_item([item], invdtlRow.id_item)

                        If [item].Rows.Count <> 0 Then
                            itemrow = [item].Rows(0)
                            ' Metered items show gallons to one decimal with " G @ ". For example,
                            ' 125.5 becomes "125.5 G @ ", which fills the 10-character column
                            ' exactly. Other quantities use the regional decimal setting without
                            ' digit grouping.
                            If itemrow.im_metered = 1 Then
                                desc = padding & FormatNumber(invdtlRow.id_qty, 1) & " G @ "
                            Else
                                desc = padding & FormatNumber(invdtlRow.id_qty, -1, , , TriState.False)
                            End If
                        Else
                            desc = padding & FormatNumber(invdtlRow.id_qty, -1, , , TriState.False)
                        End If

                        ' desc1 starts as Nothing, which &= treats as an empty string. The three
                        ' 10-character slices build one 30-character line.
                        desc1 &= Mid(desc, Len(desc) - 9)

                        desc = padding & "$" & FormatNumber(invdtlRow.id_upr, 4)
                        desc1 &= Mid(desc, Len(desc) - 9)


                        desc = padding & "$" & FormatNumber(invdtlRow.id_amt, 2)
                        desc1 &= Mid(desc, Len(desc) - 9)
                        IntL2.PrintTextLine(meter, desc1)

                    End If

                    'hazardous'
                    Dim [item2] As New HazardousItem(invdtlRow.id_item)
                    ' The hazard lines come from HazardousItem, and only the non-empty ones print.
                    If [item2].Hazardous Then
                        If [item2].Hazard1 <> Nothing Then IntL2.PrintTextLine(meter, item2.Hazard1)
                        If [item2].Hazard2 <> Nothing Then IntL2.PrintTextLine(meter, item2.Hazard2)
                        If [item2].Hazard3 <> Nothing Then IntL2.PrintTextLine(meter, item2.Hazard3)
                    End If

                    ' CDbl on the transaction code throws for a non-numeric code. That ends the
                    ' ticket through the general Catch. Code 2 amounts go to DUE, code 9 amounts
                    ' go to PREPAID, and every amount adds to TOTAL.
                    invtotal = invtotal + invdtlRow.id_amt
                    If CDbl(invdtlRow.id_trancode) = 2 Then budgdepost = budgdepost + invdtlRow.id_amt
                    If CDbl(invdtlRow.id_trancode) = 9 Then prepaid = prepaid + invdtlRow.id_amt

                    If invdtlRow.id_discount <> 0 Then
                        ' The discount is computed from the row's dates, quantity and amount
                        ' together with the FirstDay setting. Only non-zero results are kept.
                        p = New Discount(CStr(invdtlRow.id_discount), invdtlRow.id_invdate, invdtlRow.id_duedate, invdtlRow.id_qty, invdtlRow.id_amt, My.Settings.FirstDay)

                        If p.DiscountAmt <> 0 Then

                            ' The first row for a discount code stores the amount and its paid-by
                            ' date. Later rows with the same code add only their amount and keep
                            ' the first date. For example, 1.50 and then 2.00 give one 3.50 line.
                            discrow = disc.Rows.Find(invdtlRow.id_discount)
                            If discrow Is Nothing Then
                                discrow = disc.NewRow
                                discrow.Item("discount") = invdtlRow.id_discount
                                discrow.Item("amount") = p.DiscountAmt
                                discrow.Item("date") = p.PaidBy
                                disc.Rows.Add(discrow)
                            Else
                                discrow.Item("amount") += p.DiscountAmt
                            End If

                            discrow = Nothing
                        End If

                    End If

                End If

                ' This TANK line prints for every row with a tank, including rows numbered 900 and
                ' above. Rows below 900 with a tank therefore show both tank lines.
                If invdtlRow.id_tank <> 0 Then IntL2.PrintTextLine(meter, "TANK: " & invdtlRow.id_tank & " " & TankDescription(invdtlRow.id_ddcno, CStr(invdtlRow.id_tank)))

            Next

            IntL2.PrintTextLine(meter, line)

            ' PREPAID appears only when the prepaid sum is positive. DUE and TOTAL always print,
            ' even at $0.00. Each 10-character label keeps the amounts in the same right-aligned
            ' column.
            If prepaid > 0 Then

                desc = padding & "$" & FormatNumber(prepaid, 2)
                IntL2.PrintTextLine(meter, "PREPAID:  " & Mid(desc, Len(desc) - 9))
            End If
            desc = padding & "$" & FormatNumber(budgdepost, 2)
            IntL2.PrintTextLine(meter, "DUE:      " & Mid(desc, Len(desc) - 9))

            desc = padding & "$" & FormatNumber(invtotal, 2)
            IntL2.PrintTextLine(meter, "TOTAL:    " & Mid(desc, Len(desc) - 9))
            IntL2.PrintTextLine(meter, "")

            For Each discrow In disc.Rows
                ' One line prints per discount code, in the order each code was first met.
                IntL2.PrintTextLine(meter, "DISC. $" & FormatNumber(discrow.Item("amount"), 2) & " BY " & CDate(discrow.Item("date")).ToShortDateString)
            Next

            IntL2.PrintTextLine(meter, "")
            If contract Then IntL2.PrintTextLine(meter, "* Contract Pricing Applied")
            If header.ih_comment1 <> Nothing Then IntL2.PrintTextLine(meter, header.ih_comment1)
            If header.ih_comment2 <> Nothing Then IntL2.PrintTextLine(meter, header.ih_comment2)
            If header.ih_comment3 <> Nothing Then IntL2.PrintTextLine(meter, header.ih_comment3)
            ' After the three invoice comments, comments four to eight come from settings and are
            ' the same on every ticket.
            If My.Settings.EnergyComment4 <> Nothing Then IntL2.PrintTextLine(meter, My.Settings.EnergyComment4)
            If My.Settings.EnergyComment5 <> Nothing Then IntL2.PrintTextLine(meter, My.Settings.EnergyComment5)
            If My.Settings.EnergyComment6 <> Nothing Then IntL2.PrintTextLine(meter, My.Settings.EnergyComment6)
            If My.Settings.EnergyComment7 <> Nothing Then IntL2.PrintTextLine(meter, My.Settings.EnergyComment7)
            If My.Settings.EnergyComment8 <> Nothing Then IntL2.PrintTextLine(meter, My.Settings.EnergyComment8)
            ' When PO enforcement is on, the PO line always prints, with a blank number if the
            ' header has none.
            If My.Settings.EnforcePORequirements = True Then
                If Not (header.Isih_poNull) Then
                    IntL2.PrintTextLine(meter, "PO#: " & header.ih_po)
                Else
                    IntL2.PrintTextLine(meter, "PO#: ")
                End If
            End If
        Catch ex1 As CIOChannelException

        Catch ex As Exception
            ' Channel exceptions from the CIO layer end printing silently in the empty Catch
            ' above. Any other exception is reported through ShowEx. In both cases the lines
            ' already sent stay printed.
            ShowEx(ex, False, Nothing)
        Finally
            ' Disposal runs on every exit path, including after a swallowed channel error.
            dta.Dispose()
            ta.Dispose()
            ha.Dispose()
            invdtl.Dispose()
            invhdr.Dispose()
            invdtlRow = Nothing
            header = Nothing
            disc.Dispose()
        End Try

    End Sub


End Module
