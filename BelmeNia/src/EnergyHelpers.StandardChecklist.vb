' Builds a vehicle inspection report for one date and truck and sends it to a printer. PrintVIER
' fills two typed tables, the question texts keyed by question number and the answer records keyed
' by date and truck, and finds the one answer record it needs. It then adds items to a new
' Document in a fixed top-to-bottom sequence: the company header and logo, the title and time, the
' truck, driver and odometer, 26 rows of paired yes/no checks (questions 1 to 26 on the left, 27
' to 52 on the right), up to ten free-text answers (53 to 62), remarks and a signature line. Every
' Add call shares the module-level alignment objects jL, jC and jR and the fonts fCN10 and fCN10b.
' At the end the Document goes either to the normal print path or, for end-of-day runs with saving
' turned on, to the printer named by My.Settings.PDFPrinter under a generated file name.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Module EnergyHelpers
#Region "Energy Printing"

    ''' <summary>
    ''' Prints the inspection stored for the date idate and the truck named by truck, which together
    ''' must identify exactly one answer record. isEOD only matters at the end, where it helps
    ''' choose between the normal print path and the end-of-day save path. Preconditions are that an
    ''' answer record exists for the pair and that the question table holds every row numbered 1
    ''' through 62. Nothing is returned, and any failure reaches the caller as an exception.
    ''' </summary>
    Public Sub PrintVIER(ByVal idate As DateTime, ByVal truck As String, ByVal isEOD As Boolean)
        ' Declared outside the Try but assigned only inside it, so a fresh Document is built on
        ' every call and nothing carries over from an earlier report.
        Dim d As Document
        ' The question table supplies the printed text for each numbered item: its _1st_Check
        ' label and its Questions text. The answers come from the answer table declared below.
        Dim viqTable As New data.VehicleInspectionQuestionsDataTable
        Dim viqTableAdapter As New dataTableAdapters.VehicleInspectionQuestionsTableAdapter
        Dim viqRow As data.VehicleInspectionQuestionsRow
        ' The answer table holds one row per inspection, with a vi_Question_N column for each
        ' question number N, plus time, driver, odometer and remarks.
        Dim viaTable As New data.VehicleInspectionAnswersDataTable
        Dim viaTableAdapter As New dataTableAdapters.VehicleInspectionAnswersTableAdapter
        Dim viaRow As data.VehicleInspectionAnswersRow
        ' The names of these two flags do not match how they are used. LastTwoAnswersWereYes
        ' becomes True when the left-column entry of a pair was printed, and LastAnswerWasYes when
        ' the right-column entry was printed, whatever the answers were. Together they decide
        ' whether a pair needs extra spacing.
        Dim LastTwoAnswersWereYes As Boolean = False
        Dim LastAnswerWasYes As Boolean = False


        ' These alignment objects are shared at module level, so each call sets them again before
        ' any text is added. Every Add call below reads them.
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        ' Any exception from here on lands in the Catch at the end, which passes it on to the
        ' caller. Because Print is the last step, a failure anywhere before it means
        ' nothing is printed or saved.
        Try
            ' Fill loads every question row and every answer row on each call. The lookups below
            ' then run against these in-memory copies by primary key, not against the database.
            viqTableAdapter.Fill(viqTable)
            viaTableAdapter.Fill(viaTable)
            ' The key array must follow the answer table's primary-key column order, with the date
            ' first and the truck second. Find returns Nothing when no record matches. The first
            ' member access on viaRow, in the date line below, would then raise an exception that
            ' the Catch hands back to the caller.
            viaRow = viaTable.Rows.Find({idate, truck})
            ' Items added to d keep the order of the calls below, so moving a block of Add calls
            ' moves that part of the report.
            d = New Document

            '   print the cooperator header (App.coName, And App.CoAddress, etc...)
            d.Add(My.Settings.CoName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL)
            ' In Visual Basic, comparing a String with Nothing treats Nothing as the empty string.
            ' This test therefore skips the line both when the setting is unset and when it is "".
            ' The same rule applies to every "<> Nothing" test in this method.
            If My.Settings.CoAddress1 <> Nothing Then d.Add(My.Settings.CoAddress1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL)
            If My.Settings.CoAddress2 <> Nothing Then d.Add(My.Settings.CoAddress2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL)
            ' City, state and zip share one line whenever any one of them is set. Trim removes
            ' only leading and trailing blanks. For example, city "Springfield", an empty state
            ' and zip "12345" give "Springfield  12345", keeping the double space in the middle,
            ' while an empty city alone would lose its leading space.
            If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then d.Add(Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL)
            If My.Settings.CoPhone <> Nothing Then d.Add(My.Settings.CoPhone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL)
            ' The numeric-only Add calls put vertical gaps between sections: 15 between header
            ' blocks and 5 next to the gray rules.
            d.Add(15)
            ' The logo is added only when a path is configured. Its position comes from the fixed
            ' numbers in this call, not from the text lines around it.
            If My.Settings.LogoPath <> Nothing Then d.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)
            ' The title and the date line are centered with a start of 25 and a width of 750. That
            ' span ends at 775, the same right end as the gray rules drawn below.
            d.Add(My.Settings.EnergyVehicleInspectionHeader, fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            ' The date part comes from the idate argument and the time part from the record's
            ' vi_time, each in the current culture's short format. Any date portion stored in
            ' vi_time is ignored.
            d.Add(String.Format("{0} {1}", idate.ToShortDateString, viaRow.vi_time.ToShortTimeString), fCN10, Brushes.Black, 25, 750, fCN10.GetHeight, jC)
            d.Add(15)
            ' Each label is added with False as its last argument, and its value follows at x 125
            ' with no Boolean. The label at 25 and the value at 125 share a line, giving a
            ' two-column block.
            d.Add("Truck:", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            d.Add(truck, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL)
            d.Add("Driver:", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            d.Add(viaRow.vi_Driver, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL)
            d.Add("Odometer:", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            ' vi_Odometer is passed straight to Add with no formatting of its own.
            d.Add(viaRow.vi_Odometer, fCN10, Brushes.Black, 125, fCN10.GetHeight, jL)
            d.Add(15)

            ' The gray rule runs from x 25 to 775 and separates the header from the checklist. The
            ' same rule is drawn again before the free-text answers and before the remarks.
            d.Add(Pens.Gray, 25, 775)
            d.Add(5)

            ' The first check pair: question 1 on the left and question 27 on the right. Pair k
            ' always pairs question k with question k+26, so the 26 pairs cover questions 1 to 52.
            ' The answer column read for each entry must carry the same number as the question row
            ' that was found.
            viqRow = viqTable.Rows.Find(1)
            ' A question whose text is empty or Nothing prints nothing, not even its label or
            ' answer, and its column slot on that row stays blank.
            If viqRow.Questions <> Nothing Then
                ' A Yes answer draws the label, an "X" and the question text in the fCN10b font. A
                ' No answer draws the label and the question text in fCN10 with no mark, leaving
                ' the X position at 75 empty.
                If viaRow.vi_Question_1 Then
                    ' The left column uses x 25 for the _1st_Check label, 75 for the mark and 100
                    ' for the question text. Every one of these calls passes False as its last
                    ' argument.
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                ' The flag is set after either branch, so it records that the left entry was
                ' printed, not that the answer was Yes.
                LastTwoAnswersWereYes = True
            End If

            ' The right column reuses the left column's layout shifted by 400: label at 425, mark
            ' at 475, text at 500.
            viqRow = viqTable.Rows.Find(27)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_27 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    ' Only the right-column question text passes True as its last argument. The
                    ' left-column calls of a pair all pass False.
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            ' This adds spacing when a pair printed its left entry but not its right entry. That
            ' is the one case where no True call followed the pair's False calls. For example, if
            ' question 1 has text and question 27 is blank, the flags are True and False and
            ' d.Add(15) runs. If both entries are printed, or neither is, nothing extra is added.
            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            ' Both flags must be cleared before the next pair. Otherwise a left entry printed in
            ' an earlier pair could trigger the spacing again for a later pair that printed
            ' nothing.
            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 2 and 28. This block, and every pair after it up to 26 and 52, repeats pair one
            ' with only the numbers changed, so a change to positions, fonts or the spacing rule
            ' has to be made in all 26 pairs.
            viqRow = viqTable.Rows.Find(2)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_2 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            ' If question row 28 is missing from the question table, Find returns Nothing and
            ' reading Questions raises an exception. The whole report then fails before anything
            ' is printed.
            viqRow = viqTable.Rows.Find(28)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_28 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            ' Here both entries of the pair printed, so the flags are True and True and the test
            ' is False. No spacing is added because the right entry's True call already ended the
            ' pair.
            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 3 and 29. The _1st_Check label comes from the question row, not from the answer
            ' record, so the same label prints whether the answer is Yes or No.
            viqRow = viqTable.Rows.Find(3)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_3 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(29)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_29 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            ' When both questions of a pair have empty text, both flags stay False, nothing is
            ' printed for the pair and no spacing is added, so the row disappears from the report.
            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 4 and 30. Adding a new check pair requires a question row with the new number
            ' and a matching vi_Question_N column in the answer table, and the new block must
            ' follow this same order of lookup, print, flag and spacing test.
            viqRow = viqTable.Rows.Find(4)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_4 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            ' The right entry sets LastAnswerWasYes regardless of the answer. A No answer on
            ' question 30 still suppresses the spacing just as a Yes does.
            viqRow = viqTable.Rows.Find(30)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_30 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 5 and 31. The label and the question text of each entry always use the same
            ' font, chosen by that entry's own answer.
            viqRow = viqTable.Rows.Find(5)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_5 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(31)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_31 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            ' With question 5 printed and question 31 blank, the flags read True and False here,
            ' so 15 is added before pair 6.
            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 6 and 32. The pairs go down the page in order of their left-hand number, so the
            ' right column reads 27, 28, 29 and so on alongside 1, 2, 3.
            viqRow = viqTable.Rows.Find(6)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_6 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(32)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_32 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 7 and 33.
            viqRow = viqTable.Rows.Find(7)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_7 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(33)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_33 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 8 and 34. The left and right entries of a row are independent: a Yes on one
            ' side does not change the font or mark of the other.
            viqRow = viqTable.Rows.Find(8)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_8 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(34)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_34 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 9 and 35.
            viqRow = viqTable.Rows.Find(9)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_9 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(35)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_35 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 10 and 36.
            viqRow = viqTable.Rows.Find(10)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_10 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(36)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_36 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 11 and 37. The answer columns are read through the typed row's properties, so
            ' vi_Question_37 is tied by name to question number 37, and a mismatch there would
            ' print another question's answer.
            viqRow = viqTable.Rows.Find(11)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_11 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(37)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_37 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 12 and 38.
            viqRow = viqTable.Rows.Find(12)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_12 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(38)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_38 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 13 and 39, the middle of the checklist: 13 pairs come before and after it.
            viqRow = viqTable.Rows.Find(13)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_13 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(39)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_39 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 14 and 40.
            viqRow = viqTable.Rows.Find(14)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_14 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(40)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_40 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 15 and 41.
            viqRow = viqTable.Rows.Find(15)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_15 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(41)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_41 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 16 and 42.
            viqRow = viqTable.Rows.Find(16)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_16 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(42)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_42 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 17 and 43.
            viqRow = viqTable.Rows.Find(17)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_17 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(43)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_43 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 18 and 44.
            viqRow = viqTable.Rows.Find(18)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_18 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(44)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_44 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 19 and 45.
            viqRow = viqTable.Rows.Find(19)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_19 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(45)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_45 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 20 and 46.
            viqRow = viqTable.Rows.Find(20)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_20 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(46)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_46 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 21 and 47.
            viqRow = viqTable.Rows.Find(21)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_21 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(47)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_47 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 22 and 48.
            viqRow = viqTable.Rows.Find(22)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_22 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(48)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_48 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 23 and 49.
            viqRow = viqTable.Rows.Find(23)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_23 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(49)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_49 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 24 and 50.
            viqRow = viqTable.Rows.Find(24)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_24 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(50)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_50 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 25 and 51.
            viqRow = viqTable.Rows.Find(25)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_25 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(51)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_51 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' Pair 26 and 52, the last check pair. After it the flags are cleared as usual, though
            ' nothing later reads them.
            viqRow = viqTable.Rows.Find(26)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_26 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 75, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 100, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 100, fCN10.GetHeight, jL, False)
                End If
                LastTwoAnswersWereYes = True
            End If

            viqRow = viqTable.Rows.Find(52)
            If viqRow.Questions <> Nothing Then
                If viaRow.vi_Question_52 Then
                    d.Add(viqRow._1st_Check, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, False)
                    d.Add("X", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 500, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(viqRow._1st_Check, fCN10, Brushes.Black, 425, fCN10.GetHeight, jL, False)
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, True)
                End If
                LastAnswerWasYes = True
            End If

            ' The same spacing rule ends the checklist. If question 26 printed and question 52 did
            ' not, 15 is added before the separator below.
            If LastTwoAnswersWereYes And LastAnswerWasYes = False Then d.Add(15)

            LastTwoAnswersWereYes = False
            LastAnswerWasYes = False

            ' A gap of 5, a gray rule and a gap of 15 separate the checklist from the free-text
            ' answers. There is 15 after the rule here, where there was 5 after the rule below the
            ' header.
            d.Add(5)
            d.Add(Pens.Gray, 25, 775)
            d.Add(15)

            ' Questions 53 to 62 hold text answers, not Yes/No values. The whole group is printed
            ' only when question 53 has text.
            viqRow = viqTable.Rows.Find(53)
            If viqRow.Questions <> Nothing Then
                ' Only an answer equal to a single space counts as unanswered. Any other value,
                ' including an empty string, takes the answered path and is printed at x 425 in
                ' fCN10b, beside its question at 25.
                If viaRow.vi_Question_53 <> " " Then
                    d.Add(viqRow.Questions, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add(viaRow.vi_Question_53, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, True)
                Else
                    ' When unanswered, only the question is printed, in fCN10, and it passes True
                    ' itself because no answer follows it on the line.
                    d.Add(viqRow.Questions, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End If

                ' This lookup and the ones after it are nested inside question 53's test. If
                ' question 53 has no text, questions 54 to 62 are skipped even when they have text
                ' of their own.
                viqRow = viqTable.Rows.Find(54)
                If viqRow.Questions <> Nothing Then
                    ' This is the same single-space rule as question 53. Each of questions 54 to
                    ' 62 is tested on its own, so answered and unanswered ones can be mixed in any
                    ' order.
                    If viaRow.vi_Question_54 <> " " Then
                        d.Add(viqRow.Questions, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        d.Add(viaRow.vi_Question_54, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, True)
                    Else
                        d.Add(viqRow.Questions, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If
                End If

                ' Question 55. This block and those that follow repeat question 54's pattern, with
                ' the question at 25 and any answer at 425.
                viqRow = viqTable.Rows.Find(55)
                If viqRow.Questions <> Nothing Then
                    If viaRow.vi_Question_55 <> " " Then
                        d.Add(viqRow.Questions, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        d.Add(viaRow.vi_Question_55, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, True)
                    Else
                        d.Add(viqRow.Questions, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If
                End If

                viqRow = viqTable.Rows.Find(56)
                If viqRow.Questions <> Nothing Then
                    If viaRow.vi_Question_56 <> " " Then
                        d.Add(viqRow.Questions, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        d.Add(viaRow.vi_Question_56, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, True)
                    Else
                        d.Add(viqRow.Questions, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If
                End If

                ' Question 57. An answer is printed as stored, so a long answer starting at x 425
                ' has only the rest of the line to fit in.
                viqRow = viqTable.Rows.Find(57)
                If viqRow.Questions <> Nothing Then
                    If viaRow.vi_Question_57 <> " " Then
                        d.Add(viqRow.Questions, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        d.Add(viaRow.vi_Question_57, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, True)
                    Else
                        d.Add(viqRow.Questions, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If
                End If

                viqRow = viqTable.Rows.Find(58)
                If viqRow.Questions <> Nothing Then
                    If viaRow.vi_Question_58 <> " " Then
                        d.Add(viqRow.Questions, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        d.Add(viaRow.vi_Question_58, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, True)
                    Else
                        d.Add(viqRow.Questions, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If
                End If

                viqRow = viqTable.Rows.Find(59)
                If viqRow.Questions <> Nothing Then
                    If viaRow.vi_Question_59 <> " " Then
                        d.Add(viqRow.Questions, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        d.Add(viaRow.vi_Question_59, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, True)
                    Else
                        d.Add(viqRow.Questions, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If
                End If

                ' Question 60.
                viqRow = viqTable.Rows.Find(60)
                If viqRow.Questions <> Nothing Then
                    If viaRow.vi_Question_60 <> " " Then
                        d.Add(viqRow.Questions, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        d.Add(viaRow.vi_Question_60, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, True)
                    Else
                        d.Add(viqRow.Questions, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If
                End If

                viqRow = viqTable.Rows.Find(61)
                If viqRow.Questions <> Nothing Then
                    If viaRow.vi_Question_61 <> " " Then
                        d.Add(viqRow.Questions, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        d.Add(viaRow.vi_Question_61, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, True)
                    Else
                        d.Add(viqRow.Questions, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If
                End If

                ' Question 62 is the last free-text question. After it the nested group ends along
                ' with question 53's test.
                viqRow = viqTable.Rows.Find(62)
                If viqRow.Questions <> Nothing Then
                    If viaRow.vi_Question_62 <> " " Then
                        d.Add(viqRow.Questions, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        d.Add(viaRow.vi_Question_62, fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jL, True)
                    Else
                        d.Add(viqRow.Questions, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If
                End If

            End If

            ' The remarks and signature are separated from the answers by the same 5, rule and 15
            ' sequence.
            d.Add(5)
            d.Add(Pens.Gray, 25, 775)
            d.Add(15)

            ' The remarks heading and text appear only when vi_Remarks is neither Nothing nor
            ' empty, by the same String comparison rule as the header settings.
            If viaRow.vi_Remarks <> Nothing Then
                d.Add("Remarks", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                ' Unlike the single-line calls, the remarks get a width of 750 and a fixed height
                ' of 30 in place of the font height.
                d.Add(viaRow.vi_Remarks, fCN10, Brushes.Black, 25, 750, 30, jL)
            End If

            '' print signature
            d.Add(30)
            ' The signature and date are left as blank lines to be filled in by hand on paper.
            ' Nothing from the record is printed here.
            d.Add("SIGNATURE: ____________________________________  DATE: ______________ ", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)

            ' The save path requires all three conditions: saving is switched on, the report order
            ' setting contains "VehicleInspection", and the caller passed isEOD. Visual Basic's
            ' And evaluates all three before combining them, and any one False sends the report to
            ' the normal print path below.
            If My.Settings.EODSaveRepots And My.Settings.EODReportOrder.Contains("VehicleInspection") And isEOD Then
                ' The file name is built from the trimmed report header, the EnergyDriver setting
                ' and today's date in yyyyMMdd form, separated by " - ". It uses today's date and
                ' the configured driver, not idate or the record's vi_Driver, so reprinting an
                ' older inspection at end of day still names it by today.
                Dim tFileName As String = String.Format("{0} - {1} - {2}", My.Settings.EnergyVehicleInspectionHeader.Trim, My.Settings.EnergyDriver, Date.Today.ToString("yyyyMMdd"))
                ' The branch is chosen by a substring test on the operating system's full name.
                ' Any name containing either "Microsoft Windows 10" or "Microsoft Windows 11"
                ' takes the first path.
                If My.Computer.Info.OSFullName.Contains("Microsoft Windows 10") Or My.Computer.Info.OSFullName.Contains("Microsoft Windows 11") Then
                    ' On this path the file name goes to the Document itself before Print is
                    ' called. Print is then called with the PDFPrinter setting and True as its
                    ' last argument.
                    d.eodFileName = tFileName
                    d.Print(My.Settings.EnergyPrintCopies, False, My.Settings.PDFPrinter, False, True)
                Else
                    ' On other systems the file name goes through Helpers.UpdatePrinterSettings
                    ' instead of the Document. The document's own eodFileName is not set here.
                    Helpers.UpdatePrinterSettings(tFileName)
                    ' The thread pauses for half a second between updating the printer settings
                    ' and printing, and that order of update, wait and print is kept. The pause
                    ' also blocks the calling thread for that time.
                    System.Threading.Thread.Sleep(500)
                    ' Same arguments as the Windows 10/11 path except that the last one is False.
                    d.Print(My.Settings.EnergyPrintCopies, False, My.Settings.PDFPrinter, False, False)
                End If
            Else
                ' The normal path prints the configured number of copies. Its second argument is
                ' the negation of EnergyPrintDefault, so turning that setting on passes False.
                d.Print(My.Settings.EnergyPrintCopies, Not My.Settings.EnergyPrintDefault)
            End If
        Catch ex As Exception
            ' A bare Throw rethrows the caught exception with its original stack trace, so the
            ' caller sees where the failure actually happened.
            Throw

        End Try
    End Sub

#End Region
End Module
