' Prints the end-of-day reports. PrintEDRR and PrintLDRR produce the same daily recap, one written
' to a serial port through Rs232 and one sent through IntL.PrintLine. Both build it from the
' space-separated totals strings returned by SetFuelTotals and SetInvoiceTotals, and right-align
' each value in a fixed-width column. PrintSDAR builds a paged Document of today's invoice detail
' rows, grouped by invoice and looked up through several table adapters. It then prints the
' Document, or sends it to the PDF printer when report saving is on. Every routine passes its
' exceptions to ShowEx and does not rethrow them.
Imports System.Drawing.Printing
Imports System.Web.Script.Serialization
Imports MySql.Data.MySqlClient

Imports LC
Imports System.Linq

Partial Module Helpers
#Region "Code that must be dimensioned before TimerEOD"
#Region "Print Code"

#End Region
#End Region

#Region "PrintReports"
    ''' <summary>
    ''' Writes the daily recap to the serial port line by line, using CR/LF endings. If the port
    ''' fails to open, nothing is written, but the Finally block still closes it.
    ''' </summary>
    Private Sub PrintEDRR()
        Dim s As String
        Dim sHdr As String
        ' Created outside the Try so that the Finally block can always reach it and close the
        ' port, even when an exception happens before Open.
        Dim myRs232 = New Rs232

        Try
            ' Each totals string is split on single spaces and its fields are read by position. If
            ' a string has fewer fields than an index used below, an IndexOutOfRange exception
            ' goes to ShowEx, and any lines already sent stay printed.
            Dim sFuel As String = SetFuelTotals()
            Dim sFuelArr As String() = sFuel.Split(" "c)

            Dim sInv As String = SetInvoiceTotals()
            Dim sInvArr As String() = sInv.Split(" "c)

            ' Opens the port at 8 data bits, no parity and 1 stop bit, using the baud rate and
            ' port number from settings.
            With myRs232
                .BaudRate = My.Settings.EpsonBaudRate
                .Port = My.Settings.EpsonCommPort
                .DataBit = 8
                .Parity = Rs232.DataParity.Parity_None
                .StopBit = Rs232.DataStopBit.StopBit_1
                .Open()
            End With

            If myRs232.IsOpen Then
                sHdr = "                         "
                myRs232.Rts = True
                myRs232.Dtr = True

                If My.Settings.EpsonPrintCompany Then
                    ' In Visual Basic a String compared with Nothing is compared as an empty
                    ' string, so a setting that is either null or "" is skipped.
                    If My.Settings.CoName <> Nothing Then
                        myRs232.Write(My.Settings.CoName & vbCrLf)
                    End If
                    If My.Settings.CoLocation <> Nothing Then
                        myRs232.Write(My.Settings.CoLocation & vbCrLf)
                    End If

                    If My.Settings.CoAddress1 <> Nothing Then
                        myRs232.Write(My.Settings.CoAddress1 & vbCrLf)
                    End If
                    If My.Settings.CoAddress2 <> Nothing Then
                        myRs232.Write(My.Settings.CoAddress2 & vbCrLf)
                    End If
                    ' Or does not short-circuit, so the line prints if any one of the three parts
                    ' is set. Trim removes only the outer spaces: a city "X", an empty state and a
                    ' zip "1" print as "X  1", with two spaces.
                    If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then
                        myRs232.Write(Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip) & vbCrLf)
                    End If
                    If My.Settings.CoPhone <> Nothing Then
                        myRs232.Write(My.Settings.CoPhone & vbCrLf)
                    End If
                    myRs232.Write(vbCrLf)
                End If
                myRs232.Write("DAILY RECAP REPORT" & vbCrLf)
                myRs232.Write(Today.ToShortDateString & vbCrLf)
                myRs232.Write(vbCrLf)

                ' Mid is 1-based, so starting at Length-23 keeps the last 24 characters. The
                ' padding of spaces makes s long enough for this. For example, a 5-character
                ' driver name gives a 30-character s, and Mid(s, 7) returns 19 spaces and then the
                ' name, right-aligned in 24 columns. A value longer than 24 characters loses its
                ' leftmost characters.
                s = sHdr & My.Settings.EnergyDriver
                s = Mid(s, s.Length - 23)
                myRs232.Write("DRIVER  " & s & vbCrLf)

                s = sHdr & My.Settings.EnergyTruck
                s = Mid(s, s.Length - 23)
                myRs232.Write("TRUCK   " & s & vbCrLf)

                myRs232.Write(vbCrLf)

                ' Only even positions of the invoice totals are printed: 12 is tickets, 14 is
                ' voids, and 0 through 10 are the money amounts below. The odd positions are not
                ' used here.
                s = sHdr & sInvArr(12)
                s = Mid(s, s.Length - 23)
                myRs232.Write("TICKETS " & s & vbCrLf)
                myRs232.Write(vbCrLf)

                s = sHdr & sInvArr(14)
                s = Mid(s, s.Length - 23)
                myRs232.Write("VOIDS   " & s & vbCrLf)
                myRs232.Write(vbCrLf)

                s = sHdr & sFuelArr(0)
                s = Mid(s, s.Length - 23)
                myRs232.Write("GALLONS " & s & vbCrLf)

                myRs232.Write(vbCrLf)
                ' FormatNumber converts the text field to a number with two decimals, so a field
                ' that is not numeric throws and ends the report at this line.
                s = sHdr & "$" & FormatNumber(sInvArr(0), 2)    '020110825
                s = Mid(s, s.Length - 23)
                myRs232.Write("TOTAL   " & s & vbCrLf)

                s = sHdr & "$" & FormatNumber(sInvArr(2), 2)    '020110825
                s = Mid(s, s.Length - 23)
                myRs232.Write("CASH    " & s & vbCrLf)

                s = sHdr & "$" & FormatNumber(sInvArr(4), 2)    '020110825
                s = Mid(s, s.Length - 23)
                myRs232.Write("DISC.   " & s & vbCrLf)

                s = sHdr & "$" & FormatNumber(sInvArr(6), 2)    '020110825
                s = Mid(s, s.Length - 23)
                myRs232.Write("CHARGE  " & s & vbCrLf)

                s = sHdr & "$" & FormatNumber(sInvArr(8), 2)    '020110825
                s = Mid(s, s.Length - 23)
                myRs232.Write("PREPAY  " & s & vbCrLf)

                s = sHdr & "$" & FormatNumber(sInvArr(10), 2)    '020110825
                s = Mid(s, s.Length - 23)
                myRs232.Write("ROA     " & s & vbCrLf)
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' Runs on success, on error and when the port never opened.
            myRs232.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same layout and field positions as PrintEDRR, but each line goes through IntL.PrintLine. The
    ''' connection is checked first, and LCError is called instead when it is not connected.
    ''' </summary>
    Private Sub PrintLDRR()
        Try
            Dim s As String
            Dim sHdr As String

            Dim sFuel As String = SetFuelTotals()
            Dim sFuelArr As String() = sFuel.Split(" "c)

            Dim sInv As String = SetInvoiceTotals()
            Dim sInvArr As String() = sInv.Split(" "c)

            If IntL.Connected Then
                sHdr = "                         "

                If My.Settings.LCPrintCompany Then
                    If My.Settings.CoName <> Nothing Then IntL.PrintLine(1, My.Settings.CoName)
                    If My.Settings.CoLocation <> Nothing Then IntL.PrintLine(1, My.Settings.CoLocation)
                    If My.Settings.CoAddress1 <> Nothing Then IntL.PrintLine(1, My.Settings.CoAddress1)
                    If My.Settings.CoAddress2 <> Nothing Then IntL.PrintLine(1, My.Settings.CoAddress2)
                    ' Same rule as the serial version: any part that is not blank prints the line,
                    ' and only the outer spaces are trimmed.
                    If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then IntL.PrintLine(1, Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip))
                    If My.Settings.CoPhone <> Nothing Then IntL.PrintLine(1, My.Settings.CoPhone)

                    IntL.PrintLine(1, "")
                End If
                IntL.PrintLine(1, "DAILY RECAP REPORT")
                IntL.PrintLine(1, Today.ToShortDateString)
                IntL.PrintLine(1, "")

                s = sHdr & My.Settings.EnergyDriver
                s = Mid(s, s.Length - 23)
                IntL.PrintLine(1, "DRIVER  " & s)

                s = sHdr & My.Settings.EnergyTruck
                s = Mid(s, s.Length - 23)
                IntL.PrintLine(1, "TRUCK   " & s)

                IntL.PrintLine(1, "")
                ' Position 12 of the invoice totals holds the ticket count and position 14 the
                ' void count. Both are padded to 24 right-aligned columns, as in PrintEDRR.
                s = sHdr & sInvArr(12)
                s = Mid(s, s.Length - 23)
                IntL.PrintLine(1, "TICKETS " & s)

                IntL.PrintLine(1, "")
                s = sHdr & sInvArr(14)
                s = Mid(s, s.Length - 23)
                IntL.PrintLine(1, "VOIDS   " & s)

                IntL.PrintLine(1, "")
                s = sHdr & sFuelArr(0)
                s = Mid(s, s.Length - 23)
                IntL.PrintLine(1, "GALLONS " & s)

                IntL.PrintLine(1, "")
                s = sHdr & "$" & FormatNumber(sInvArr(0), 2)    '020110825
                s = Mid(s, s.Length - 23)
                IntL.PrintLine(1, "TOTAL   " & s)

                s = sHdr & "$" & FormatNumber(sInvArr(2), 2)    '020110825
                s = Mid(s, s.Length - 23)
                IntL.PrintLine(1, "CASH    " & s)

                s = sHdr & "$" & FormatNumber(sInvArr(4), 2)    '020110825
                s = Mid(s, s.Length - 23)
                IntL.PrintLine(1, "DISC.   " & s)

                s = sHdr & "$" & FormatNumber(sInvArr(6), 2)    '020110825
                s = Mid(s, s.Length - 23)
                IntL.PrintLine(1, "CHARGE  " & s)

                s = sHdr & "$" & FormatNumber(sInvArr(8), 2)    '020110825
                s = Mid(s, s.Length - 23)
                IntL.PrintLine(1, "PREPAY  " & s)

                s = sHdr & "$" & FormatNumber(sInvArr(10), 2)    '020110825
                s = Mid(s, s.Length - 23)
                IntL.PrintLine(1, "ROA     " & s)
            Else
                ' Nothing is printed in this case. The totals were still computed above, before
                ' the connection check.
                LCError()
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills today's invoice_detail rows, writes a company or blank header and two header rows,
    ''' then one block per detail row. Each block has the invoice and account line (only when the
    ''' invoice number changes), the tank, split, delivery, driver and price-level lines, and the
    ''' item line. The Document then goes to the printer, or to the PDF printer when EODSaveRepots
    ''' is set.
    ''' </summary>
    Public Sub PrintSDAR()
        Dim myPrint As Document

        Dim invDS As New data
        Dim acctAdpt As New dataTableAdapters.account_masterTableAdapter
        Dim invAdpt As New dataTableAdapters.invoice_detailTableAdapter

        Dim tnk As New dataTableAdapters.tank_masterTableAdapter

        Dim invDetail2Adpt As New dataTableAdapters.invoice_detail2TableAdapter
        Dim ds2 As New data.invoice_detail2DataTable
        Dim checkPrint As Boolean

        ' Sets jL to Near, jC to Center and jR to Far. These three are passed as the alignment
        ' argument of every text Add below.
        jL.Alignment = jL.Alignment.Near
        jC.Alignment = jC.Alignment.Center
        jR.Alignment = jR.Alignment.Far
        Try
            ' The date filter is today's date, taken as a short date string.
            invAdpt.Fill_Date(invDS.invoice_detail, Today.ToShortDateString)

            Dim lastInvNum As Integer = 0, currInvNum As Integer = 0
            Dim splitTicket As String

            myPrint = New Document

            If My.Settings.InvoiceCustomHeader Then
                ' The loop bound is inclusive, so it adds InvoiceHeaderSpaces + 1 blank lines. For
                ' example, a setting of 3 gives 4 blank lines in place of the company block.
                For index = 0 To My.Settings.InvoiceHeaderSpaces
                    myPrint.Add("", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                Next
            Else
                myPrint.Add(My.Settings.CoName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                If My.Settings.CoAddress1 <> Nothing Then myPrint.Add(My.Settings.CoAddress1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If My.Settings.CoAddress2 <> Nothing Then myPrint.Add(My.Settings.CoAddress2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then myPrint.Add(Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If My.Settings.CoPhone <> Nothing Then myPrint.Add(My.Settings.CoPhone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                myPrint.Add(15)
                ' The logo is added only in the non-custom header branch, and only when LogoPath
                ' is set.
                If My.Settings.LogoPath <> Nothing Then myPrint.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)
            End If

            myPrint.Add("DAILY INVOICE DETAIL REPORT", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            myPrint.Add(Today.ToShortDateString, fCN10, Brushes.Black, 25, 750, fCN10.GetHeight, jC)
            myPrint.Add(15)

            myPrint.Add("DRIVER", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            myPrint.Add(My.Settings.EnergyDriver, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, True)
            myPrint.Add("TRUCK", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            myPrint.Add(My.Settings.EnergyTruck, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL, True)
            myPrint.Add(5)
            myPrint.Add(Pens.Gray, 25, 775, 0)
            myPrint.Add(5)
            ' The column x positions used here (25, 135, 175, 500, 600, 700, 775) match the
            ' positions of the detail Adds in the loop. In each printed row, the last Add passes
            ' True.
            myPrint.Add("INVOICE", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            myPrint.Add("ACCOUNT", fCN10b, Brushes.Black, 175, fCN10b.GetHeight, jL, False)
            myPrint.Add("TANK SEQ", fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, False)
            myPrint.Add("TANK DESC", fCN10b, Brushes.Black, 600, fCN10b.GetHeight, jL, False)
            myPrint.Add("%FULL", fCN10b, Brushes.Black, 700, fCN10b.GetHeight, jL, True)
            myPrint.Add("ITEM", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            myPrint.Add("TAX", fCN10b, Brushes.Black, 135, fCN10b.GetHeight, jL, False)
            myPrint.Add("DESCRIPTION", fCN10b, Brushes.Black, 175, fCN10b.GetHeight, jL, False)
            myPrint.Add("QTY", fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jR, False)
            myPrint.Add("UPR", fCN10b, Brushes.Black, 600, fCN10b.GetHeight, jR, False)
            myPrint.Add("AMT", fCN10b, Brushes.Black, 700, fCN10b.GetHeight, jR, False)
            myPrint.Add("CODES", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            myPrint.Add(5)
            myPrint.Add(Pens.Gray, 25, 775, 0)
            myPrint.Add(15)

            ' Grouping depends on the rows arriving ordered by id_invoice. A header is printed
            ' only when the invoice number differs from the previous row's, so unordered rows
            ' would repeat an invoice's header.
            For Each invDR As data.invoice_detailRow In invDS.invoice_detail.Rows
                currInvNum = invDR.id_invoice

                If currInvNum <> lastInvNum Then
                    myPrint.Add("Inv " & currInvNum, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    Dim tmp As String = acctAdpt.LookupName(invDR.id_account)

                    ' Account names are cut to 27 characters so they do not run into the TANK SEQ
                    ' column at x = 500.
                    If tmp.Length > 27 Then
                        myPrint.Add(tmp.Substring(0, 27), fCN10b, Brushes.Black, 175, fCN10b.GetHeight, jL, False)
                    Else
                        myPrint.Add(acctAdpt.LookupName(invDR.id_account), fCN10b, Brushes.Black, 175, fCN10b.GetHeight, jL, False)
                    End If

                    lastInvNum = currInvNum

                End If

                ' Reset on every row. When EODSaveRepots is on, the tank description Add also
                ' passes True, as the %FULL Add always does.
                checkPrint = False
                If My.Settings.EODSaveRepots Then checkPrint = True

                myPrint.Add("Tank: " & invDR.id_tank, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, False)
                myPrint.Add(tnk.TankDescription(invDR.id_account, invDR.id_tank), fCN10b, Brushes.Black, 600, fCN10b.GetHeight, jL, checkPrint)
                myPrint.Add(invDR.id_full, fCN10b, Brushes.Black, 700, fCN10b.GetHeight, jL, True)

                Dim invSplit As String = "N"

                ' A new split adapter and table are created for each detail row. The invoice is
                ' marked "Y" if at least one split row exists for it on today's date.
                Dim splitAdp = New dataTableAdapters.invoice_splitsTableAdapter
                Dim splitDT = New data.invoice_splitsDataTable
                splitAdp.Fill_Invoice_Date(splitDT, currInvNum, CDate(Today.ToShortDateString))

                If splitDT.Rows.Count <> 0 Then
                    invSplit = "Y"
                End If

                myPrint.Add("Split: " & invSplit, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)

                myPrint.Add("Deliver to Cust: " & invDR.id_ddcno, fCN10b, Brushes.Black, 450, fCN10b.GetHeight, jR, False)

                ' The price level comes from the first invoice_detail2 row that matches this row's
                ' invoice, account, invoice date and sequence. An empty result, or an empty
                ' id_priceLevel, leaves pLevel blank.
                invDetail2Adpt.Fill_invoice_cust_invDate_seq(ds2, invDR.id_invoice, invDR.id_account, invDR.id_invdate, invDR.id_seq)

                Dim pLevel As String = ""
                If ds2.Rows.Count <> 0 Then
                    If Not IsNothing(ds2.Rows(0)) Then
                        Dim tmp As data.invoice_detail2Row = ds2.Rows(0)
                        If tmp.id_priceLevel <> "" Then pLevel = tmp.id_priceLevel
                    End If
                End If

                ' When there is a price level, it is printed after the driver on the same row and
                ' the row ends there. Otherwise the driver Add ends the row.
                If pLevel <> "" Then
                    myPrint.Add("Driver: " & invDR.id_driver, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, False)
                    myPrint.Add("Price Level: " & pLevel, fCN10b, Brushes.Black, 650, fCN10b.GetHeight, jL, True)
                Else
                    myPrint.Add("Driver: " & invDR.id_driver, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                End If

                ' Item lines and the trailing spacing are printed only for sequences below 900.
                ' Rows numbered 900 or higher still get their tank, split, delivery and driver
                ' lines.
                If invDR.id_seq < 900 Then
                    myPrint.Add(invDR.id_item, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    ' A row with no item and a zero amount prints only its description, starting
                    ' at the description column, with no codes or amounts.
                    If invDR.id_item = Nothing And invDR.id_amt = 0 Then
                        myPrint.Add(invDR.id_desc, fCN10, Brushes.Black, 175, fCN10b.GetHeight, jL, True)
                    Else
                        ' The CODES column joins the tran code, pay type and tran type with
                        ' commas. A blank pay type leaves a space between the commas, for example
                        ' "A, ,B".
                        If invDR.id_paytype <> Nothing Then
                            splitTicket = invDR.id_trancode & "," & invDR.id_paytype & "," & invDR.id_trantype
                        Else
                            splitTicket = invDR.id_trancode & ", ," & invDR.id_trantype
                        End If

                        myPrint.Add(invDR.id_code, fCN10, Brushes.Black, 135, fCN10.GetHeight, jL, False)
                        ' The description is limited to its first 25 characters. Quantity and unit
                        ' price are shown with 4 decimals and the amount with 2.
                        myPrint.Add(Mid(invDR.id_desc, 1, 25), fCN10, Brushes.Black, 175, fCN10.GetHeight, jL, False)
                        myPrint.Add(FormatNumber(invDR.id_qty, 4), fCN10, Brushes.Black, 500, fCN10.GetHeight, jR, False)
                        myPrint.Add("$" & FormatNumber(invDR.id_upr, 4), fCN10, Brushes.Black, 600, fCN10.GetHeight, jR, False)
                        myPrint.Add("$" & FormatNumber(invDR.id_amt, 2), fCN10, Brushes.Black, 700, fCN10.GetHeight, jR, False)
                        myPrint.Add(splitTicket, fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)

                        ' Only PP and BK contract types add a contract-number line. Any other
                        ' id_ctype adds nothing here.
                        Select Case invDR.id_ctype
                            Case "PP"
                                myPrint.Add("PREPAY CONTRACT # " & invDR.id_contract, fCN10, Brushes.Black, 175, fCN10.GetHeight, jL, True)
                            Case "BK"
                                myPrint.Add("BOOKING CONTRACT # " & invDR.id_contract, fCN10, Brushes.Black, 175, fCN10.GetHeight, jL, True)
                        End Select

                    End If
                    myPrint.Add(15)
                End If
            Next
            myPrint.Add(Pens.Gray, 25, 775, 0)


            ' The saved file name joins the driver setting with today's date as yyyyMMdd, for
            ' example "Daily Invoice Detail - DRV - " followed by the 8-digit date.
            If My.Settings.EODSaveRepots Then
                Dim pdfFileName As String = String.Format("Daily Invoice Detail - {0} - {1}", My.Settings.EnergyDriver, Today.ToString("yyyyMMdd"))
                ' Where isOSSupported returns True, the file name goes through the Document's
                ' eodFileName and the last Print argument is True. Otherwise the name is passed to
                ' UpdatePrinterSettings, and the program pauses half a second before printing with
                ' that argument False.
                If isOSSupported() Then
                    myPrint.eodFileName = pdfFileName
                    myPrint.Print(My.Settings.EnergyPrintCopies, False, My.Settings.PDFPrinter, False, True)
                Else
                    UpdatePrinterSettings(pdfFileName)
                    System.Threading.Thread.Sleep(500)
                    myPrint.Print(My.Settings.EnergyPrintCopies, False, My.Settings.PDFPrinter, False, False)
                End If
            Else
                ' With saving off, the printer argument is Nothing, and the copy count still comes
                ' from EnergyPrintCopies.
                myPrint.Print(My.Settings.EnergyPrintCopies, False, Nothing, False, False)
            End If


        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
#End Region

End Module
