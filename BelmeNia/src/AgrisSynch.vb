''' <summary>
''' Moves data between the local typed dataset and outside files in two directions. Export writes
''' invoice headers, selected by the upload radios, and their detail lines as fixed-width text
''' records. Import reads an Access database through OleDb and replaces local master tables, chosen
''' by the import radios. Each direction runs on its own thread started from a button click. Both
''' threads set labels, progress bars and buttons directly, which depends on Load turning off the
''' cross-thread control check. The two file paths are loaded from My.Settings and stored back after
''' a run, and they are the only state carried between runs.
''' </summary>
Public Class AgrisSynch


    Private Sub AgrisSynch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both status labels start empty; the worker threads fill them with progress and result
        ' text.
        Me.LabelStatusUp.Text = Nothing
        Me.LabelStatusDown.Text = Nothing
        ' CheckForIllegalCrossThreadCalls is shared by every control in the process. With it
        ' False, ExportData and ImportData can touch form controls from their own threads without
        ' the cross-thread exception.
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False
        Control.CheckForIllegalCrossThreadCalls = False


        ' These are the paths stored by the last export or import that reached its settings line
        ' without an exception.
        Me.TextFileImport.Text = My.Settings.MCCImportPath
        Me.TextFileExport.Text = My.Settings.MCCExportPath


    End Sub

    Private Sub ButtonBrowseExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseExport.Click

        Try

            ' The filter only narrows what the dialog lists; whatever text is in TextFileExport is
            ' used as the output path.
            Me.SaveFileDialog.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
            ' FileName is copied only when a file is picked. Cancelling keeps the current path.
            If Me.SaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.TextFileExport.Text = Me.SaveFileDialog.FileName
            End If

        Catch ex As Exception

            Helpers.ShowEx(ex, False, Nothing)

        End Try

    End Sub

    Private Sub ButtonBrowseImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowseImport.Click

        Try

            ' The chosen file is later opened by ImportData through the Jet 4.0 OLE DB provider,
            ' which reads .mdb files.
            Me.OpenFileDialog.Filter = "MS Access files (*.mdb)|*.mdb|All files (*.*)|*.*"
            If Me.OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.TextFileImport.Text = Me.OpenFileDialog.FileName
            End If

        Catch ex As Exception

            Helpers.ShowEx(ex, False, Nothing)

        End Try

    End Sub

    Private Sub ButtonDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDone.Click

        Me.Close()

    End Sub

    Private Sub ButtonExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExport.Click

        Try

            ' ExportData runs on a new thread so the form keeps repainting. The thread is neither
            ' kept nor joined, and it reports only through the status label and progress bar it
            ' updates.
            Dim myThread As System.Threading.Thread = New System.Threading.Thread(AddressOf ExportData)
            myThread.Start()


        Catch ex As Exception

            ' Only a failure to create or start the thread lands here; errors inside ExportData
            ' are handled by its own Catch block.
            Helpers.ShowEx(ex, False, Nothing)

        End Try

    End Sub

    Private Sub ButtonImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonImport.Click

        Try

            ' The Import button stays disabled while this thread runs and is enabled again when
            ' the import ends.
            Me.ButtonImport.Enabled = False
            Dim myThread As System.Threading.Thread = New System.Threading.Thread(AddressOf ImportData)
            myThread.Start()

        Catch ex As Exception

            ' Re-enabled here because ImportData, which re-enables it in its Finally block, never
            ' started.
            Me.ButtonImport.Enabled = True

            Helpers.ShowEx(ex, False, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' All three radio handlers apply the same rule, so whichever of them fires, the date picker
    ''' ends up enabled for the date and since modes and disabled for the all mode.
    ''' </summary>
    Private Sub RadioUploadAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioUploadAll.CheckedChanged

        Me.DateTimeUpload.Enabled = Not Me.RadioUploadAll.Checked

    End Sub

    Private Sub RadioUploadDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioUploadDate.CheckedChanged

        Me.DateTimeUpload.Enabled = Not Me.RadioUploadAll.Checked

    End Sub

    Private Sub RadioUploadSince_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioUploadSince.CheckedChanged

        Me.DateTimeUpload.Enabled = Not Me.RadioUploadAll.Checked

    End Sub

    ''' <summary>
    ''' For each selected header it writes an ACRR0 record, except for cash sales. Unless the first
    ''' detail line is a service charge, it then writes an ACRI0 header carrying the tax summed over
    ''' all lines, and one ACRI1 record per untaxed line. It must run on the worker thread from
    ''' ButtonExport_Click, since it blocks while writing.
    ''' </summary>
    Private Sub ExportData()

        Dim adp As New dataTableAdapters.invoice_headerTableAdapter
        Dim adp2 As New dataTableAdapters.invoice_detailTableAdapter
        Dim dt As New data.invoice_headerDataTable
        Dim dt2 As New data.invoice_detailDataTable
        Dim dr As data.invoice_headerRow
        Dim dr1 As data.invoice_detailRow

        Dim TextFileWriter As System.IO.StreamWriter

        Try

            ' The False argument makes the writer overwrite an existing file. This happens before
            ' any rows are selected, so a run with nothing to upload still leaves an empty file.
            TextFileWriter = New System.IO.StreamWriter(Me.TextFileExport.Text, False)


            ' PAD FOR INVOICE FIELDS
            Dim PadS18 As Object = "                                        "
            ' Pad40 holds forty zeros and PadS18 forty spaces. Numbers get Pad40 in front and text
            ' gets PadS18 behind before Helpers.ssRight or Helpers.ssLeft is given a field width.
            Dim Pad40 As Object = "0000000000000000000000000000000000000000"
            ' Sign characters written in front of the unsigned magnitudes held in the flo9
            ' variables.
            Dim flc1Sum, flc1QtySum, flc1UprSum, flc1TaxSum As Object
            Dim flo9amount, flo9qty, flo9upr, flo9tax As Object

            ' DEFINE INVOICE FIELDS
            Dim i0 As Object = "ACRI0"
            ' The location fields of all three record types take their value from
            ' My.Settings.LocSales.
            Dim flc60 As Object = My.Settings.LocSales
            Dim flc1 As Object = " "
            Dim fln1A As Object = "1"
            Dim fln6home0 As Object = "      "
            Dim fln6test As Object = "      "
            Dim fln6blank4 As Object = "      "
            Dim fln6blank5 As Object = "      "
            Dim fln10empty0 As Object = "          "
            Dim fln2stax As Object = "  "
            Dim fln2RRCode As Object = "01"
            Dim flc1Sales As Object = " "
            Dim fln2terms As Object = "  "
            Dim fln3tcode As Object = "   "
            Dim flc3cuo As Object = "APC"
            Dim flc3salesp As Object = "   "
            Dim flc3cashacc As Object = "   "
            Dim flc3slmn As Object = "   "
            Dim flc3prop As Object = "   "
            Dim flc15prname As Object = "               "
            Dim flc10prphone As Object = "          "
            Dim flc10prfax As Object = "          "
            Dim flc15shtitle As Object = "               "
            Dim fln15shname As Object = "               "
            Dim flc25shtaddress As Object = "                         "
            Dim fln10shcsz As Object = "          "
            Dim fln10shphone As Object = "          "
            Dim fln10shfax As Object = "          "
            Dim fln20shattn As Object = "      "
            Dim fln9disc As Object = " 000000.00"
            Dim fln9deposit As Object = " 000000.00"
            Dim fln9lease As Object = " 000000.00"


            ' DEFINE DETAIL FIELDS
            Dim i1 As Object = "ACRI1"
            Dim flc1IM As Object = "M"
            Dim flc60loc As Object = My.Settings.LocSales
            Dim flc1Qty As Object = "C"
            Dim fln7Qty As Object = " 00.0000"
            Dim fln13del As Object = "             "
            Dim fln12tankn As Object = "             "
            Dim fln11meter6 As Object = "            "
            Dim fln25custno7 As Object = "                         "
            Dim fln6empty27 As Object = "      "
            Dim fln60loc2 As Object = My.Settings.LocSales
            Dim fln4empty24 As Object = "    "
            Dim fln4empty25 As Object = "    "
            Dim fln7Quantity1 As Object = " 00.0000"
            Dim fln7Quantity2 As Object = " 00.0000"
            Dim fln7Quantity3 As Object = " 00.0000"
            Dim fln7empty As Object = "       "
            Dim fln9Amount As Object = " 000000.00"
            Dim fln9txAmount As Object = " 000000.00"
            Dim fln9Total As Object = " 000000.00"
            Dim flc1blank3 As Object = " "
            Dim fln2blank3 As Object = "  "
            Dim fln3blank3 As Object = "   "
            Dim fln3blank4 As Object = "   "
            Dim fln6empty28 As Object = "      "
            Dim fln2blank5 As Object = "  "
            Dim fln2blank6 As Object = "  "
            Dim i2 As Object = "ACRR0"
            Dim fln1line As Object = "0"
            Dim fln2 As Object = "01"
            Dim fln60loc4 As Object = My.Settings.LocSales
            Dim flc1cuponly As Object = "B"
            Dim fln6empty As Object = "      "
            Dim fln10empty3 As Object = "          "
            Dim flc1Qty1 As Object = "I"
            Dim fln13amt1 As Object = "             "
            Dim fln6tax As Object = "      0.00"
            Dim fln2blank7 As Object = "  "
            Dim fln3blank5 As Object = "   "
            Dim fln9jobno As Object = "         "
            Dim flc1tax As Object = " "
            Dim fln15actno As Object = "               "
            Dim fln13val As Object = "             "
            Dim fln13lease As Object = "             "
            Dim fln13totalamt As Object = "             "
            Dim fln4blank5 As Object = "    "
            Dim fln4blank6 As Object = "    "
            Dim fln13serial As Object = "             "
            Dim fln15ref As Object = "               "
            Dim fln2blank8 As Object = "  "
            Dim fln5blank9 As Object = "     "
            Dim fln3blank6 As Object = "   "
            Dim fln3blank7 As Object = "   "
            Dim fln3blank8 As Object = "   "
            Dim fln3blank9 As Object = "   "
            Dim fln3blank10 As Object = "   "
            ' TotalTax first holds the sum for the whole invoice and is then overwritten for each
            ' line. TotalLease is only ever set to 0 in this method.
            Dim TotalTax, TotalLease As Double
            Dim tx As Tax
            Dim TotalRows, Rows As Integer


            ButtonDone.Enabled = False
            ButtonExport.Enabled = False

            ' Each upload radio is tested on its own. If none is checked, dt stays empty and the
            ' run reports nothing to upload.
            If Me.RadioUploadAll.Checked Then
                adp.Fill_Modified(dt)
            End If

            If Me.RadioUploadDate.Checked Then
                ' ToShortDateString formats the date with the current culture's short pattern, so
                ' the adapter receives a string rather than a Date.
                adp.Fill_Modified_Date(dt, Me.DateTimeUpload.Value.ToShortDateString)
            End If

            If Me.RadioUploadSince.Checked Then
                adp.Fill_Modified_DateSince(dt, Me.DateTimeUpload.Value.ToShortDateString)
            End If

            ' When no headers match, the writer created above is left empty and is disposed in
            ' Finally.
            If dt.Rows.Count = 0 Then

                Me.LabelStatusUp.Text = "Nothing to Upload"

            Else

                ' Maximum is one less than the row count because the value is raised after a row
                ' only while it is below Maximum. With 3 rows it goes 0, 1, 2 and stays at 2 for
                ' the last row; with 1 row Maximum is 0 and the bar never moves.
                Me.ProgressUp.Maximum = dt.Rows.Count - 1

                TotalRows = dt.Rows.Count
                Rows = 0

                For Each dr In dt.Rows

                    Rows += 1

                    Me.LabelStatusUp.Text = "Exporting ticket " & Rows & " of " & TotalRows & "..."

                    ' The header amount is split into a sign and a magnitude. An amount of -12.5
                    ' gives flc1Sum "-" and flo9amount 12.5, while 0 or more gives "0" and the
                    ' amount unchanged.
                    flc1Sum = " "

                    If dr.ih_amount < 0 Then
                        flo9amount = dr.ih_amount * -1
                        flc1Sum = "-"
                    Else
                        flo9amount = dr.ih_amount
                        flc1Sum = "0"
                    End If

                    ' These marks change dt in memory only. They reach the database only through
                    ' adp.Update below, when CheckMerge is ticked.
                    dr.ih_modified = 0
                    dr.ih_updated = Date.Now

                    ' RESET TAX
                    TotalTax = 0

                    ' INVOICE DETAIL ACCESS
                    dt2 = New data.invoice_detailDataTable
                    ' dt2 is recreated for each invoice, so detail rows from the previous invoice
                    ' never carry over.
                    adp2.Fill_invoice_Account_Date(dt2, dr.ih_invoice, dr.ih_account, dr.ih_invdate)
                    ' The first detail row decides the record type for the whole invoice. An
                    ' invoice with no detail rows makes Rows(0) throw, which ends the export in
                    ' the Catch block; the lines written so far are flushed when the writer is
                    ' disposed.
                    dr1 = dt2.Rows(0)

                    ' WRITE INVOICE LINE ITEMS TO TEXT FILE
                    Select Case dr1.id_trancode

                        ' A cash sale writes no ACRR0 record; it only sets stax code 02, which the
                        ' ACRI0 header below picks up.
                        Case 2 ' CASH SALE
                            fln1line = 1
                            flc1Qty1 = "I"
                            fln2stax = "02"

                        Case 3 'SERVICE CHARGE
                            fln1line = 0
                            flc1Qty1 = "R"

                            ' For a service charge the second date and the invoice reference are
                            ' six blanks. FormatNumber with TriState.False for leading digit,
                            ' parentheses and grouping gives plain digits: 1234.5 becomes
                            ' "1234.50" and 0.5 becomes ".50", before padding to 12.
                            TextFileWriter.WriteLine(i2 & fln1line & fln2 & fln60loc4 & Helpers.ssRight(Pad40 & dr.ih_invoice, 6) _
                                & dr.ih_invdate.ToString("yyMMdd") & "      " & Helpers.ssLeft(Helpers.ssRight(Pad40 & dr.ih_account, 7) & PadS18, 10) _
                                & flc1Qty1 & flc1Sum & Helpers.ssRight(Pad40 & FormatNumber(CDbl(flo9amount), 2, TriState.False, TriState.False, TriState.False), 12) _
                                & fln6tax & fln60loc4 & "      " & fln2blank7 & fln3blank5 & fln9jobno & dr.ih_invdate.ToString("yyMMdd") _
                                & flc1tax & fln15actno & fln13val & fln13lease & fln13totalamt & fln4blank5 & fln4blank6 _
                                & fln13serial & fln13serial & fln13serial & fln13serial & fln15ref & fln2blank8 & fln5blank9 _
                                & fln3blank6 & fln3blank7 & fln3blank8 & fln3blank9 & fln3blank10)

                        Case Else
                            fln1line = 1
                            flc1Qty1 = "I"
                            fln2stax = "01"

                            TextFileWriter.WriteLine(i2 & fln1line & fln2 & fln60loc4 & Helpers.ssRight(Pad40 & dr.ih_invoice, 6) _
                                & dr.ih_invdate.ToString("yyMMdd") & dr.ih_invdate.ToString("yyMMdd") & Helpers.ssLeft(Helpers.ssRight(Pad40 & dr.ih_account, 7) & PadS18, 10) _
                                & flc1Qty1 & flc1Sum & Helpers.ssRight(Pad40 & FormatNumber(CDbl(flo9amount), 2, TriState.False, TriState.False, TriState.False), 12) _
                                & fln6tax & fln60loc4 & Helpers.ssRight(Pad40 & dr.ih_invoice, 6) _
                                & fln2blank7 & fln3blank5 & fln9jobno & dr.ih_invdate.ToString("yyMMdd") _
                                & flc1tax & fln15actno & fln13val & fln13lease & fln13totalamt & fln4blank5 & fln4blank6 _
                                & fln13serial & fln13serial & fln13serial & fln13serial & fln15ref & fln2blank8 & fln5blank9 _
                                & fln3blank6 & fln3blank7 & fln3blank8 & fln3blank9 & fln3blank10)

                    End Select

                    ' FIND TAXES FOR EACH LINE ITEM
                    For Each dr1 In dt2.Rows
                        ' Lines whose id_code equals Nothing add no tax; for a String that also
                        ' matches an empty code. This pass sums tax over every line for the
                        ' header, including lines whose own ACRI1 record is skipped below.
                        If Not dr1.id_code = Nothing Then
                            tx = New Tax
                            ' A fresh Tax object is made for each line, and its TotalTax after
                            ' CalculateTax is added to the running sum.
                            tx.CalculateTax(dr1.id_code, dr1.id_glloc, dr1.id_qty, dr1.id_amt)
                            TotalTax += tx.TotalTax
                        End If
                    Next

                    ' IF NOT A SERVICE CHARGE WRITE INVOICED LINE ITEMS
                    If Not CType(dt2.Rows(0), data.invoice_detailRow).id_trancode = 3 Then

                        ' WRITE INVOICES TO THE TEXT FILE
                        TextFileWriter.WriteLine(i0 & flc60 & Helpers.ssRight(Pad40 & dr.ih_invoice, 6) _
                            & Helpers.ssLeft(Helpers.ssRight(Pad40 & dr.ih_account, 7) & PadS18, 10) & fln1A _
                            & dr.ih_invdate.ToString("yyMMdd") & dr.ih_invdate.ToString("yyMMdd") & fln6test & fln6blank4 & fln6blank5 _
                            & flc1Sum & Helpers.ssRight(Pad40 & FormatNumber(CDbl(flo9amount), 2, TriState.False, TriState.False, TriState.False), 12) _
                            & " " & Helpers.ssRight(Pad40 & FormatNumber(TotalTax, 2, TriState.False, TriState.False, TriState.False), 9) _
                            & fln10empty0 & fln2stax & flc1Sales & fln2terms & fln3tcode & flc3cuo & flc3salesp & flc3cashacc & flc3slmn & flc3prop _
                            & flc15prname & flc10prphone & flc10prfax & flc15shtitle & fln15shname & flc25shtaddress & fln2RRCode _
                            & fln10shcsz & fln10shphone & fln10shfax & fln20shattn & fln9disc & fln9deposit & fln9lease)

                        ' The ACRI0 header just written uses the summed TotalTax. This loop must
                        ' therefore come after it, because each pass overwrites TotalTax with the
                        ' tax of one line.
                        For Each dr1 In dt2.Rows

                            ' All four signs are reset for each line. The quantity, price and
                            ' amount signs use "0" for values of zero or more, while the tax sign
                            ' uses a blank.
                            flc1QtySum = " "
                            flc1UprSum = " "
                            flc1Sum = " "
                            flc1TaxSum = " "

                            ' A quantity of -3 is written as sign "-" and magnitude 3; the unit
                            ' price and amount below are split the same way.
                            If dr1.id_qty < 0 Then
                                flo9qty = dr1.id_qty * -1
                                flc1QtySum = "-"
                            Else
                                flo9qty = dr1.id_qty
                                flc1QtySum = "0"
                            End If

                            If dr1.id_upr < 0 Then
                                flo9upr = dr1.id_upr * -1
                                flc1UprSum = "-"
                            Else
                                flo9upr = dr1.id_upr
                                flc1UprSum = "0"
                            End If

                            If dr1.id_amt < 0 Then
                                ' Reusing flo9amount here is fine because the header line that
                                ' used the invoice amount has already been written.
                                flo9amount = dr1.id_amt * -1
                                flc1Sum = "-"
                            Else
                                flo9amount = dr1.id_amt
                                flc1Sum = "0"
                            End If

                            ' Reset for every line, so a contract number never carries over. A
                            ' nonzero contract is zero-padded to seven characters; zero leaves
                            ' seven blanks.
                            fln7empty = "       "
                            If dr1.id_contract <> 0 Then fln7empty = Helpers.ssRight(Pad40 & dr1.id_contract, 7)

                            ' A line without a code clears both tax and lease, so the previous
                            ' line's tax is not written again.
                            If Not dr1.id_code = Nothing Then
                                tx = New Tax
                                tx.CalculateTax(dr1.id_code, dr1.id_glloc, dr1.id_qty, dr1.id_amt)
                                TotalTax = tx.TotalTax
                            Else
                                TotalTax = 0
                                TotalLease = 0
                            End If

                            ' A line tax of -1.5 is written as "-" followed by 1.50; a positive
                            ' tax gets a blank sign.
                            If TotalTax < 0 Then
                                flo9tax = TotalTax * -1
                                flc1TaxSum = "-"
                            Else
                                flo9tax = TotalTax
                                flc1TaxSum = " "
                            End If

                            ' Only untaxed lines get an ACRI1 record, and lines with transaction
                            ' code 3 are left out even when the first line is not a service
                            ' charge. Quantity has four decimals and unit price five, so 2.5 and
                            ' 1.23456 become "2.5000" and "1.23456" before padding to 12.
                            If dr1.id_tax = 0 And Not dr1.id_trancode = 3 Then
                                TextFileWriter.WriteLine(i1 & flc1IM & flc60loc & Helpers.ssLeft(dr1.id_item & PadS18, 15) _
                                    & flc1Qty & flc1QtySum & Helpers.ssRight(Pad40 & FormatNumber(CDbl(flo9qty), 4, TriState.False, TriState.False, TriState.False), 12) _
                                    & flc1UprSum & Helpers.ssRight(Pad40 & FormatNumber(CDbl(flo9upr), 5, TriState.False, TriState.False, TriState.False), 12) _
                                    & flc1Sum & Helpers.ssRight(Pad40 & FormatNumber(CDbl(flo9amount), 2, TriState.False, TriState.False, TriState.False), 12) _
                                    & fln7Qty & " " & Helpers.ssRight(Pad40 & FormatNumber(TotalLease, 4, TriState.False, TriState.False, TriState.False), 7) _
                                    & fln13del & fln12tankn & fln11meter6 & fln25custno7 & fln6empty27 & fln60loc2 & fln4empty24 & fln4empty25 _
                                    & fln7Quantity1 & fln7Quantity2 & fln7Quantity3 & fln7empty _
                                    & flc1TaxSum & Helpers.ssRight(Pad40 & FormatNumber(CDbl(flo9tax), 2, TriState.False, TriState.False, TriState.False), 9) _
                                    & fln9Amount & fln9txAmount & fln9Total & flc1blank3 & fln2blank3 & fln3blank3 & fln3blank4 _
                                    & fln6empty28 & fln2blank5 & fln2blank6)
                            End If

                        Next

                    End If

                    ' UPDATED TICKET TO UPLOADED
                    If Me.CheckMerge.Checked Then
                        ' Update runs once per invoice on the whole table, so each call saves the
                        ' rows marked so far. Rows saved by an earlier call have no pending
                        ' changes and are not written again.
                        adp.Update(dt)
                    End If


                    ' Guarded so the value never passes Maximum, which the ProgressBar would
                    ' reject.
                    If Me.ProgressUp.Value <> Me.ProgressUp.Maximum Then
                        Me.ProgressUp.Value += 1
                    End If

                Next

                TextFileWriter.Close()

                ' Rows equals the header count here, since each header was counted once in the
                ' loop.
                If Rows = 1 Then
                    Me.LabelStatusUp.Text = "Upload Complete - 1 ticket was exported to " & Me.TextFileExport.Text
                Else
                    Me.LabelStatusUp.Text = "Upload Complete - " & Rows & " tickets were exported to " & Me.TextFileExport.Text
                End If

                Me.ProgressUp.Value = 0

            End If

            ' The export path is stored only when no exception was raised before this line.
            My.Settings.MCCExportPath = Me.TextFileExport.Text


        Catch ex As Exception

            ' Failures such as an unwritable path or a missing detail row are shown by
            ' Helpers.ShowEx. Headers already saved by earlier Update calls stay saved.
            Helpers.ShowEx(ex, False, Nothing)

        Finally

            dr = Nothing
            dr1 = Nothing

            adp.Dispose()
            adp2.Dispose()
            dt.Dispose()
            dt2.Dispose()
            ' The writer is Nothing only when its constructor threw. On the normal path it was
            ' already closed above.
            If TextFileWriter IsNot Nothing Then TextFileWriter.Dispose()

            Me.ButtonDone.Enabled = True

        End Try

    End Sub

    ''' <summary>
    ''' Sections run in a fixed order on one connection. Each section counts its source rows to size
    ''' the progress bar, copies every row into a new typed row, then empties the local table and
    ''' saves the new rows. Each section closes its reader before the next one opens another.
    ''' </summary>
    Private Sub ImportData()

        Dim lSQLConnString As String
        Dim lSQLConn As New OleDb.OleDbConnection
        Dim lSQLCmd As New OleDb.OleDbCommand
        Dim lSQLReader As OleDb.OleDbDataReader
        Dim RecordCount, RowCount1 As Integer

        Dim am_da As New dataTableAdapters.account_masterTableAdapter
        Dim am_dt As New data.account_masterDataTable
        Dim am_dr As data.account_masterRow

        Dim im_da As New dataTableAdapters.item_masterTableAdapter
        Dim im_dt As New data.item_masterDataTable
        Dim im_dr As data.item_masterRow

        Dim ib_da As New dataTableAdapters.item_balanceTableAdapter
        Dim ib_dt As New data.item_balanceDataTable
        Dim ib_dr As data.item_balanceRow

        Dim pc_da As New dataTableAdapters.price_codesTableAdapter
        Dim pc_dt As New data.price_codesDataTable
        Dim pc_dr As data.price_codesRow

        Dim tm_da As New dataTableAdapters.tank_masterTableAdapter
        Dim tm_dt As New data.tank_masterDataTable
        Dim tm_dr As data.tank_masterRow

        Dim tc_da As New dataTableAdapters.tax_codesTableAdapter
        Dim tc_dt As New data.tax_codesDataTable
        Dim tc_dr As data.tax_codesRow

        Dim cm_da As New dataTableAdapters.contract_masterTableAdapter
        Dim cm_dt As New data.contract_masterDataTable
        Dim cm_dr As data.contract_masterRow


        Try


            ' PROGRESS BAR MINIMUM IS 0 UPON START OF QUERY
            Me.ProgressDown.Minimum = 0
            RecordCount = 0
            RowCount1 = 0

            ' EST DATABASE CONNECTION
            lSQLConnString = String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Persist Security Info=True", Me.TextFileImport.Text)

            ' LET USER KNOW IMPORTING DATA
            Me.LabelStatusDown.Text = "Connecting..."

            ' Opening fails for a missing file or where the Jet 4.0 provider is not available, and
            ' it is available only to 32-bit processes. The exception goes to the Catch block
            ' before any table is touched.
            With lSQLConn
                .ConnectionString = lSQLConnString
                .Open()
            End With

            ' DEFINE COMMAND
            lSQLCmd.Connection = lSQLConn

            ' CONNECTION DONE
            Me.LabelStatusDown.Text = "Connected!"

            ' The general tables are replaced when All or General is chosen, and contracts are
            ' replaced further down when All or Contract is chosen, so All runs both.
            If Me.RadioImportAll.Checked Or Me.RadioImportGeneral.Checked Then

                ' ACCOUNT MASTER
                ' =================================
                ' GET INFO; PROGRESS BAR IS THE NUMBER OF RECORDS FOUND IN QUERY
                lSQLCmd.CommandText = "SELECT COUNT('Acct#') FROM FuelData"
                ' COUNT('Acct#') counts a string constant, which is never null, so it returns the
                ' number of rows in FuelData. The count only sizes the progress bar.
                RowCount1 = CType(lSQLCmd.ExecuteScalar, Integer)

                ' LET USER KNOW WHAT IS BEING IMPORTED
                Me.LabelStatusDown.Text = "Importing " & RowCount1 & " Customer Record(s)"
                With Me.ProgressDown
                    .Maximum = RowCount1
                    .Value = 0
                End With

                lSQLCmd.CommandText = "SELECT * FROM FuelData"
                lSQLReader = lSQLCmd.ExecuteReader()

                While lSQLReader.Read()

                    am_dr = am_dt.Newaccount_masterRow
                    With am_dr

                        ' Acct# is read without a null check, so a null account makes the cast
                        ' throw and stops the import before the local account table is emptied.
                        .am_account = CType(lSQLReader("Acct#"), Integer)
                        .am_updated = Date.Now

                        If Not IsDBNull(lSQLReader("FName")) Then .am_firstname = CType(lSQLReader("FName"), String)
                        If Not IsDBNull(lSQLReader("LName")) Then .am_lastname = CType(lSQLReader("LName"), String)
                        If Not IsDBNull(lSQLReader("Name")) Then .am_display = CType(lSQLReader("Name"), String)
                        If Not IsDBNull(lSQLReader("Address1")) Then .am_address1 = CType(lSQLReader("Address1"), String)
                        If Not IsDBNull(lSQLReader("Address2")) Then .am_address2 = CType(lSQLReader("Address2"), String)
                        If Not IsDBNull(lSQLReader("City")) Then .am_city = CType(lSQLReader("City"), String)
                        If Not IsDBNull(lSQLReader("State")) Then .am_state = CType(lSQLReader("State"), String)
                        ' The nested If keeps Zip only when it is present and numeric; otherwise
                        ' am_zip keeps its column default.
                        If Not IsDBNull(lSQLReader("Zip")) Then If IsNumeric(lSQLReader("Zip")) Then .am_zip = CType(lSQLReader("Zip"), Integer)

                        ' Text is cut to the local column widths; for example, a 30-character
                        ' first name keeps its first 25 characters.
                        If .am_firstname.Length > 25 Then .am_firstname = .am_firstname.Substring(0, 25)
                        If .am_lastname.Length > 25 Then .am_lastname = .am_lastname.Substring(0, 25)
                        If .am_display.Length > 150 Then .am_display = .am_display.Substring(0, 150)
                        If .am_address1.Length > 25 Then .am_address1 = .am_address1.Substring(0, 25)
                        If .am_address2.Length > 25 Then .am_address2 = .am_address2.Substring(0, 25)
                        If .am_city.Length > 25 Then .am_city = .am_city.Substring(0, 25)
                        If .am_state.Length > 2 Then .am_state = .am_state.Substring(0, 2)

                    End With

                    ' ADD ROW TO VAN DATABASE
                    am_dt.Rows.Add(am_dr)


                    ' UPDATE PROGRESS BAR
                    If Me.ProgressDown.Value < Me.ProgressDown.Maximum Then
                        Me.ProgressDown.Value += 1
                    End If

                End While

                ' IMPORT CUSTOMER DATA INTO VAN
                Me.LabelStatusDown.Text = "Saving Customers..."
                ' DeleteAll runs before Update so the local table ends up holding only the rows
                ' just read. The new rows are in the Added state and are inserted, not matched
                ' against the old ones.
                am_da.DeleteAll()
                am_da.Update(am_dt)
                ' The reader is closed before the next ExecuteScalar, because an OleDb connection
                ' allows only one open reader at a time.
                lSQLReader.Close()


                ' ITEM MASTER
                ' =================================
                lSQLCmd.CommandText = "SELECT COUNT(FuelCode) FROM FuelCodesTrans"
                RowCount1 = CType(lSQLCmd.ExecuteScalar, Integer)

                ' LET USER KNOW WHAT IS BEING IMPORTED
                Me.LabelStatusDown.Text = "Importing " & RowCount1 & " Item Record(s)"
                With Me.ProgressDown
                    .Maximum = RowCount1
                    .Value = 0
                End With

                lSQLCmd.CommandText = "SELECT * FROM FuelCodesTrans"
                lSQLReader = lSQLCmd.ExecuteReader()

                While lSQLReader.Read()

                    im_dr = im_dt.Newitem_masterRow
                    ' Each source item produces both an item row and a balance row, keyed by the
                    ' same FuelCode.
                    ib_dr = ib_dt.Newitem_balanceRow
                    With im_dr

                        .im_item = CType(lSQLReader("FuelCode"), String)
                        .im_updated = Date.Now

                        If Not IsDBNull(lSQLReader("Fuel")) Then .im_desc = CType(lSQLReader("Fuel"), String)
                        ' im_energy is set to 1 only when TankCode is present and true; otherwise
                        ' it keeps its default.
                        If Not IsDBNull(lSQLReader("TankCode")) Then If lSQLReader("TankCode") = True Then .im_energy = 1

                        If .im_desc.Length > 35 Then .im_desc = .im_desc.Substring(0, 35)
                        ' The display joins the trimmed description and the code; a description of
                        ' "Diesel" with code "D2" gives "Diesel (D2)".
                        .im_display = .im_desc & " (" & .im_item & ")"

                    End With

                    ' ADD ROW TO VAN DATABASE
                    im_dt.Rows.Add(im_dr)

                    'ITEM BALANCE
                    With ib_dr

                        .ib_item = CType(lSQLReader("FuelCode"), String)
                        ' Every imported item gets exactly one balance row, at the inventory
                        ' location from My.Settings.
                        .ib_loc = My.Settings.LocInv
                        .ib_updated = Date.Now

                        If Not IsDBNull(lSQLReader("Price")) Then If IsNumeric(lSQLReader("Price")) Then .ib_upr = CType(lSQLReader("Price"), Double)

                    End With

                    ' ADD ROW TO VAN DATABASE
                    ib_dt.Rows.Add(ib_dr)

                    ' UPDATE PROGRESS BAR
                    If Me.ProgressDown.Value < Me.ProgressDown.Maximum Then
                        Me.ProgressDown.Value += 1
                    End If

                End While

                ' IMPORT ITEM DATA INTO VAN
                Me.LabelStatusDown.Text = "Saving Items..."
                ' Items and balances are each emptied and then saved, items first.
                im_da.DeleteAll()
                im_da.Update(im_dt)
                ib_da.DeleteAll()
                ib_da.Update(ib_dt)
                lSQLReader.Close()


                ' PRICECODE MASTER
                ' =================================
                lSQLCmd.CommandText = "SELECT COUNT(PriceCode) FROM LPPrice"
                RowCount1 = CType(lSQLCmd.ExecuteScalar, Integer)

                ' LET USER KNOW WHAT IS BEING IMPORTED
                Me.LabelStatusDown.Text = "Importing " & RowCount1 & " Price Code Record(s)"
                With Me.ProgressDown
                    .Maximum = RowCount1
                    .Value = 0
                End With

                lSQLCmd.CommandText = "SELECT * FROM LPPrice"
                lSQLReader = lSQLCmd.ExecuteReader()

                While lSQLReader.Read()

                    ' A row whose PriceCode is null is built but never added, so it is dropped;
                    ' the progress bar still advances for it.
                    pc_dr = pc_dt.Newprice_codesRow
                    With pc_dr

                        If Not IsDBNull(lSQLReader("PriceCode")) Then .pc_pricecode = CType(lSQLReader("PriceCode"), String)
                        If Not IsDBNull(lSQLReader("Price")) Then If IsNumeric(lSQLReader("Price")) Then .pc_price = CType(lSQLReader("Price"), Double)

                    End With

                    ' IF PK IS NOT NULL ADD TO VAN DB
                    If Not pc_dr.IsNull("pc_pricecode") Then pc_dt.Rows.Add(pc_dr)

                    ' UPDATE PROGRESS BAR
                    If Me.ProgressDown.Value < Me.ProgressDown.Maximum Then
                        Me.ProgressDown.Value += 1
                    End If

                End While

                ' IMPORT PRICECODE DATA INTO VAN
                Me.LabelStatusDown.Text = "Saving Price Codes..."
                pc_da.DeleteAll()
                pc_da.Update(pc_dt)
                lSQLReader.Close()

                ' TANK MASTER
                ' =================================
                lSQLCmd.CommandText = "SELECT COUNT('Acct#') FROM TankList01"
                ' As with accounts, counting a string constant returns the number of rows in
                ' TankList01.
                RowCount1 = CType(lSQLCmd.ExecuteScalar, Integer)

                ' LET USER KNOW WHAT IS BEING IMPORTED
                Me.LabelStatusDown.Text = "Importing " & RowCount1 & " Tank Record(s)"
                With Me.ProgressDown
                    .Maximum = RowCount1
                    .Value = 0
                End With

                lSQLCmd.CommandText = "SELECT * FROM TankList01"
                lSQLReader = lSQLCmd.ExecuteReader()

                While lSQLReader.Read()

                    tm_dr = tm_dt.Newtank_masterRow
                    With tm_dr

                        ' The delivery account is optional here, but a row without one is not
                        ' added to tm_dt, so tanks with no account are dropped.
                        If Not IsDBNull(lSQLReader("DeliveryAcct#")) Then .tm_account = CType(lSQLReader("DeliveryAcct#"), Integer)
                        ' ID has no null check, so a null ID throws and stops the import before
                        ' the tank table is emptied.
                        .tm_tank = CType(lSQLReader("ID"), Integer)
                        .tm_updated = Date.Now
                        If Not IsDBNull(lSQLReader("PriceCode")) Then .tm_pricecode = CType(lSQLReader("PriceCode"), String)
                        If Not IsDBNull(lSQLReader("DeliveryType")) Then If IsNumeric(lSQLReader("DeliveryType")) Then .tm_dtyp = CType(lSQLReader("DeliveryType"), String)
                        If Not IsDBNull(lSQLReader("Size")) Then If IsNumeric(lSQLReader("Size")) Then .tm_size = CType(lSQLReader("Size"), Integer)
                        If Not IsDBNull(lSQLReader("Serial#")) Then .tm_serial = CType(lSQLReader("Serial#"), String)
                        If Not IsDBNull(lSQLReader("Latitude")) Then If IsNumeric(lSQLReader("Latitude")) Then .tm_lat = CType(lSQLReader("Latitude"), Double)
                        If Not IsDBNull(lSQLReader("Longitude")) Then If IsNumeric(lSQLReader("Longitude")) Then .tm_long = CType(lSQLReader("Longitude"), Double)
                        If Not IsDBNull(lSQLReader("TankNo")) Then .tm_desc = CType(lSQLReader("TankNo"), String)
                        If Not IsDBNull(lSQLReader("Comments")) Then .tm_comment1 = CType(lSQLReader("Comments"), String)
                        ' String.Format turns a DBNull into an empty string, so a tank with no
                        ' serial shows as "S1 - T2 [] (P)".
                        .tm_lookup = String.Format("{0} - {1} [{2}] ({3})", lSQLReader("SiteID"), lSQLReader("TankID"), lSQLReader("Serial#"), lSQLReader("PriceCode"))

                        ' The description is cut to 20 characters and the comment to 40.
                        If .tm_desc.Length > 20 Then .tm_desc = .tm_desc.Substring(0, 20)
                        If .tm_comment1.Length > 40 Then .tm_comment1 = .tm_comment1.Substring(0, 40)

                        If Not IsDBNull(lSQLReader("TaxCode")) Then .tm_taxcode = CType(lSQLReader("TaxCode"), String)

                    End With

                    ' IF PK IS NOT NULL ADD TO VAN DB
                    If Not tm_dr.IsNull("tm_account") Then tm_dt.Rows.Add(tm_dr)

                    ' UPDATE PROGRESS BAR
                    If Me.ProgressDown.Value < Me.ProgressDown.Maximum Then
                        Me.ProgressDown.Value += 1
                    End If

                End While

                ' IMPORT TANK DATA INTO VAN
                Me.LabelStatusDown.Text = "Saving Tanks..."
                tm_da.DeleteAll()
                tm_da.Update(tm_dt)
                lSQLReader.Close()


                ' TAX DOWNLOAD
                ' =================================
                lSQLCmd.CommandText = "SELECT COUNT(tc_code) FROM tax_codes"
                RowCount1 = CType(lSQLCmd.ExecuteScalar, Integer)

                ' LET USER KNOW WHAT IS BEING IMPORTED
                Me.LabelStatusDown.Text = "Importing " & RowCount1 & " Tax Record(s)"
                With Me.ProgressDown
                    .Maximum = RowCount1
                    .Value = 0
                End With

                lSQLCmd.CommandText = "SELECT * FROM tax_codes"
                lSQLReader = lSQLCmd.ExecuteReader()

                While lSQLReader.Read()

                    tc_dr = tc_dt.Newtax_codesRow
                    With tc_dr

                        .tc_code = CType(lSQLReader("tc_code"), String)
                        ' Tax codes are stored under the sales location, while item balances use
                        ' the inventory location.
                        .tc_loc = My.Settings.LocSales

                        If Not IsDBNull(lSQLReader("tc_code0")) Then .tc_code0 = CType(lSQLReader("tc_code0"), String)
                        If Not IsDBNull(lSQLReader("tc_code1")) Then .tc_code1 = CType(lSQLReader("tc_code1"), String)
                        If Not IsDBNull(lSQLReader("tc_code2")) Then .tc_code2 = CType(lSQLReader("tc_code2"), String)
                        If Not IsDBNull(lSQLReader("tc_code3")) Then .tc_code3 = CType(lSQLReader("tc_code3"), String)
                        If Not IsDBNull(lSQLReader("tc_code4")) Then .tc_code4 = CType(lSQLReader("tc_code4"), String)
                        If Not IsDBNull(lSQLReader("tc_code5")) Then .tc_code5 = CType(lSQLReader("tc_code5"), String)
                        If Not IsDBNull(lSQLReader("tc_code6")) Then .tc_code6 = CType(lSQLReader("tc_code6"), String)
                        If Not IsDBNull(lSQLReader("tc_code7")) Then .tc_code7 = CType(lSQLReader("tc_code7"), String)
                        If Not IsDBNull(lSQLReader("tc_code8")) Then .tc_code8 = CType(lSQLReader("tc_code8"), String)
                        If Not IsDBNull(lSQLReader("tc_code9")) Then .tc_code9 = CType(lSQLReader("tc_code9"), String)
                        If Not IsDBNull(lSQLReader("tc_desc")) Then .tc_desc = CType(lSQLReader("tc_desc"), String)
                        If Not IsDBNull(lSQLReader("tc_item")) Then .tc_item = CType(lSQLReader("tc_item"), String)
                        ' Rate and type are cast without a null check, so a missing value stops
                        ' the import in the Catch block.
                        .tc_rate = CType(lSQLReader("tc_rate"), Double)
                        .tc_type = CType(lSQLReader("tc_type"), String)

                    End With

                    ' ADD ROW TO VAN DATABASE
                    tc_dt.Rows.Add(tc_dr)

                    ' UPDATE PROGRESS BAR
                    If Me.ProgressDown.Value < Me.ProgressDown.Maximum Then
                        Me.ProgressDown.Value += 1
                    End If

                End While

                ' IMPORT TAX DATA INTO VAN
                Me.LabelStatusDown.Text = "Saving Taxes..."
                tc_da.DeleteAll()
                tc_da.Update(tc_dt)
                lSQLReader.Close()


            End If

            ' IMPORT CONTRACTS
            If Me.RadioImportContract.Checked Or Me.RadioImportAll.Checked Then

                ' CONTRACT MASTER
                ' =================================
                lSQLCmd.CommandText = "SELECT COUNT('Acct#') FROM Contracts WHERE Expired <> true"
                ' Only contracts not flagged Expired are counted and read. Rows where Expired is
                ' null are also left out, because a comparison with null never matches.
                RowCount1 = CType(lSQLCmd.ExecuteScalar, Integer)

                ' LET USER KNOW WHAT IS BEING IMPORTED
                Me.LabelStatusDown.Text = "Importing " & RowCount1 & " Contract Record(s)"
                With Me.ProgressDown
                    .Maximum = RowCount1
                    .Value = 0
                End With

                lSQLCmd.CommandText = "SELECT * FROM Contracts WHERE Expired <> true"
                lSQLReader = lSQLCmd.ExecuteReader()

                While lSQLReader.Read()

                    cm_dr = cm_dt.Newcontract_masterRow
                    With cm_dr

                        .cm_account = CType(lSQLReader("Acct#"), Integer)
                        .cm_contract = CType(lSQLReader("ContractID"), Integer)
                        If Not IsDBNull(lSQLReader("StartDate")) Then .cm_active = CType(lSQLReader("StartDate"), Date)
                        If Not IsDBNull(lSQLReader("EndDate")) Then .cm_expires = CType(lSQLReader("EndDate"), Date)
                        If Not IsDBNull(lSQLReader("Quantity")) Then If IsNumeric(lSQLReader("Quantity")) Then .cm_initial = CType(lSQLReader("Quantity"), Double)
                        If Not IsDBNull(lSQLReader("QtyRemain")) Then If IsNumeric(lSQLReader("QtyRemain")) Then .cm_balance = CType(lSQLReader("QtyRemain"), Double)
                        ' cm_cap is set to 1 only when ContractType is present, numeric and equal
                        ' to 2.
                        If Not IsDBNull(lSQLReader("ContractType")) Then If IsNumeric(lSQLReader("ContractType")) Then If lSQLReader("ContractType") = 2 Then .cm_cap = 1

                        ' A true Prepaid value gives type PP, and any other value gives BK.
                        If lSQLReader("Prepaid") = True Then
                            .cm_type = "PP"
                        Else
                            .cm_type = "BK"
                        End If

                        If Not IsDBNull(lSQLReader("FuelType")) Then .cm_item = CType(lSQLReader("FuelType"), String)
                        If Not IsDBNull(lSQLReader("Price")) Then If IsNumeric(lSQLReader("Price")) Then .cm_upr = CType(lSQLReader("Price"), Double)
                        If Not IsDBNull(lSQLReader("Deposit")) Then If IsNumeric(lSQLReader("Deposit")) Then .cm_deposit = CType(lSQLReader("Deposit"), Double)

                    End With

                    ' ADD ROW TO VAN DATABASE
                    cm_dt.Rows.Add(cm_dr)

                    ' UPDATE PROGRESS BAR
                    If Me.ProgressDown.Value < Me.ProgressDown.Maximum Then
                        Me.ProgressDown.Value += 1
                    End If

                End While

                ' IMPORT CONTRACT DATA INTO VAN
                Me.LabelStatusDown.Text = "Saving Contracts..."
                ' The local contract table is emptied only once every source row has been read, so
                ' a read or cast that fails leaves it as it was. The same holds for every section.
                cm_da.DeleteAll()
                cm_da.Update(cm_dt)
                lSQLReader.Close()

            End If

            ' SAVE SETTING PATH
            My.Settings.MCCImportPath = Me.TextFileImport.Text

            ' SHOW COMPLETE INTO IMPORT IS COMPLETE
            Me.LabelStatusDown.Text = "Import Complete"
            ' The bar is reset after the last section, so it shows empty once the import is
            ' complete.
            Me.ProgressDown.Value = 0

        Catch SQLex As Exception

            ' Sections that finished before the failure stay replaced. The failing section and all
            ' later ones keep their old rows, unless the failure came while the local table was
            ' being saved.
            Helpers.ShowEx(SQLex, False, Nothing)

        Finally

            ' Disposing the connection closes it along with the Jet file handle it holds.
            lSQLConn.Dispose()
            lSQLCmd.Dispose()
            lSQLReader = Nothing

            am_da.Dispose()
            am_dt.Dispose()
            am_dr = Nothing

            im_da.Dispose()
            im_dt.Dispose()
            im_dr = Nothing

            ib_da.Dispose()
            ib_dt.Dispose()
            ib_dr = Nothing

            pc_da.Dispose()
            pc_dt.Dispose()
            pc_dr = Nothing

            tm_da.Dispose()
            tm_dt.Dispose()
            tm_dr = Nothing

            tc_da.Dispose()
            tc_dt.Dispose()
            tc_dr = Nothing

            ' Re-enabled whatever the outcome, pairing with the disable in ButtonImport_Click.
            Me.ButtonImport.Enabled = True

        End Try

    End Sub

End Class
