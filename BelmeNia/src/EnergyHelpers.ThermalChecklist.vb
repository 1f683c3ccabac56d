' Prints a vehicle inspection checklist for one truck on one date. It loads every inspection
' question and every answer, finds the answer row keyed by date and truck, and lays the page out
' from top to bottom on a Printer object. One vertical cursor, yLavel, moves down after each
' element, so each block's position depends on everything above it, and adding or removing a line
' shifts all that follows. The page holds the company header and optional logo, then date, time,
' truck, driver and odometer, then 52 ticked checklist rows, a notes block of questions 53 to 62,
' wrapped remarks and signature lines. At the end, isEOD and two settings decide whether the page
' goes to the PDF printer under a report file name or to the thermal printer.
Imports BelmeNia.dataTableAdapters
Partial Module EnergyHelpers

    ''' <summary>
    ''' idate and truck together select the answer row and are also printed on the page. isEOD only
    ''' matters at the end, where it is one of three conditions for sending the page to the PDF
    ''' printer rather than the thermal printer.
    ''' </summary>
    Sub PrintTVIER(idate As Date, truck As String, isEOD As Boolean)

        ' Collects the page's text, lines and logo through its Add calls. The one Print call at
        ' the end of the Try sends the collected page to a single printer.
        Dim pr As New Printer
        ' Filled in full at the start of the Try and then searched by question number with
        ' Rows.Find, so the table's primary key must be that single number column.
        Dim VITb As New data.VehicleInspectionQuestionsDataTable
        Dim VITa As New VehicleInspectionQuestionsTableAdapter
        ' One question-row variable is reused for every lookup. Each block overwrites it before
        ' reading Questions or _1st_Check, so no value carries over from one question to the next.
        Dim VIR As data.VehicleInspectionQuestionsRow

        ' Searched with a two-value key in date-then-truck order. The table's primary key must
        ' have exactly those two columns in that order for Rows.Find to accept the object array.
        Dim VIAWTb As New data.VehicleInspectionAnswersDataTable
        Dim VIAWTa As New VehicleInspectionAnswersTableAdapter
        ' The single answer row that supplies the time, driver, odometer, every checkbox, the note
        ' answers and the remarks for the whole page.
        Dim VIAWR As data.VehicleInspectionAnswersRow




        ' The three alignments are set before any AddText call uses them. Nearly every line is
        ' centred on the x passed in (jC), and the signature captions use near alignment (jL), so
        ' they start at the given x.
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        ' Every exception raised below lands in the Catch, whether from a missing question
        ' row, a missing answer row or printing. The Catch passes it on to the caller.
        Try

            ' xLavel and xAnsw are both 175, so a checked row and an unchecked row share the same
            ' centre line. xNote is 200, which puts an answered note 25 units right of an
            ' unanswered one. yLavel starts at 0 and is the running top edge for the next element.
            Dim xLavel As Int64 = 175
            Dim xAnsw As Int64 = 175
            Dim xNote As Int64 = 200
            Dim yLavel As Integer = 0

            ' Both tables are loaded in full before any lookup. Every Rows.Find below searches
            ' these in-memory copies rather than querying again.
            VITa.Fill(VITb)
            VIAWTa.Fill(VIAWTb)

            ' The date and truck values must be in the same order as the key columns. The row
            ' found here is read all the way down to the remarks, so it has to exist before any
            ' page content depends on it.
            VIAWR = VIAWTb.Rows.Find(New Object() {idate, truck})

            ' 10-unit top margin before the company name.
            yLavel += 10

            ' In Visual Basic, a String compared with Nothing is treated as an empty string. Each
            ' address, city/state/zip or phone line is therefore printed only when non-empty, and
            ' the cursor moves 10 only for lines actually printed. The company name is always
            ' printed.
            With My.Settings
                pr.AddText(My.Settings.CoName, fCN10b, Brushes.Black, 175, yLavel, jC) : yLavel += 10
                If .CoAddress1 <> Nothing Then pr.AddText(.CoAddress1, fCN10b, Brushes.Black, 175, yLavel, jC) : yLavel += 10
                If .CoAddress2 <> Nothing Then pr.AddText(.CoAddress2, fCN10b, Brushes.Black, 175, yLavel, jC) : yLavel += 10
                ' Trim only strips the ends of the joined string. City "" with state "TX" and zip
                ' "75001" gives " TX 75001", printed as "TX 75001". City "Austin", state "" and
                ' zip "78701" keeps the inner double space as "Austin  78701". Or evaluates all
                ' three tests; the line is printed if any part is non-empty.
                If .CoCity <> Nothing Or .CoState <> Nothing Or .CoZip <> Nothing Then pr.AddText(Trim(.CoCity & " " & .CoState & " " & .CoZip), fCN10b, Brushes.Black, 175, yLavel, jC) : yLavel += 10
                If .CoPhone <> Nothing Then pr.AddText(.CoPhone, fCN10b, Brushes.Black, 175, yLavel, jC) : yLavel += 10

            End With
            ' With a logo path set, the image is placed in a 200 by 150 box at x 85 and the cursor
            ' moves 90. Without one, the cursor moves only 15. For example, with only the company
            ' name set and no logo, the name prints at y 10 and the inspection header at y 35.
            If My.Settings.LogoPath <> Nothing Then
                pr.AddImage(My.Settings.LogoPath, 85, yLavel, 200, 150)
                yLavel += 90
            Else
                yLavel += 15
            End If

            ' Header block spacing continues that example: header at 35, date and time at 50,
            ' truck at 70, driver at 85, odometer at 100. The gray rule is at 125, and the first
            ' checklist row lands at 140.
            pr.AddText(My.Settings.EnergyVehicleInspectionHeader, fCN10b, Brushes.Black, xLavel, yLavel, jC) : yLavel += 15
            ' The date comes from the idate argument, but the time comes from the answer row's
            ' vi_time, so both parts describe the stored inspection.
            pr.AddText(String.Format("{0} {1}", idate.ToShortDateString, VIAWR.vi_time.ToShortTimeString), fCN10b, Brushes.Black, xLavel, yLavel, jC) : yLavel += 20

            pr.AddText("Truck:" & truck, fCN10b, Brushes.Black, xLavel, yLavel, jC) : yLavel += 15
            pr.AddText("Driver:" & VIAWR.vi_Driver, fCN10b, Brushes.Black, xLavel, yLavel, jC) : yLavel += 15
            pr.AddText("Odometer:" & VIAWR.vi_Odometer, fCN10b, Brushes.Black, xLavel, yLavel, jC) : yLavel += 25
            pr.AddLine(Pens.Gray, 25, yLavel, 400, yLavel) : yLavel += 15

            ' Each checklist block looks up one question by number. The row prints only when its
            ' Questions text is non-empty, and the 15-unit step after the block runs either way,
            ' so an empty question leaves a blank slot. A question "Brakes" with check label "A"
            ' prints "A - X - Brakes" when ticked and "A -  - Brakes" when not.
            VIR = VITb.Rows.Find(1)
            If VIR.Questions <> Nothing Then
                ' The answer column is read as a Boolean: True selects the line with the X, False
                ' the line with the blank between the dashes.
                If VIAWR.vi_Question_1 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            ' The step sits outside the If, so rows keep a fixed 15-unit pitch whether or not the
            ' question text exists.
            yLavel += 15
            ' Rows are interleaved: question n is followed by question n + 26. The two 26-question
            ' runs therefore alternate down the page as 1, 27, 2, 28 and so on, up to 26, 52.
            VIR = VITb.Rows.Find(27)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_27 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Second pair, questions 2 and 28, printed 30 and 45 units below the first checklist
            ' row. In general, pair k starts 30 × (k − 1) units below that row.
            VIR = VITb.Rows.Find(2)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_2 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(28)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_28 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Third pair, questions 3 and 29, at offsets 60 and 75 from the first checklist row.
            VIR = VITb.Rows.Find(3)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_3 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(29)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_29 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Fourth pair, questions 4 and 30, at offsets 90 and 105.
            VIR = VITb.Rows.Find(4)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_4 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(30)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_30 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Fifth pair, questions 5 and 31, at offsets 120 and 135.
            VIR = VITb.Rows.Find(5)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_5 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(31)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_31 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Sixth pair, questions 6 and 32, at offsets 150 and 165.
            VIR = VITb.Rows.Find(6)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_6 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(32)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_32 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Seventh pair, questions 7 and 33, at offsets 180 and 195.
            VIR = VITb.Rows.Find(7)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_7 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(33)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_33 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Eighth pair, questions 8 and 34, at offsets 210 and 225.
            VIR = VITb.Rows.Find(8)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_8 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(34)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_34 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Ninth pair, questions 9 and 35, at offsets 240 and 255.
            VIR = VITb.Rows.Find(9)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_9 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(35)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_35 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Tenth pair, questions 10 and 36, at offsets 270 and 285.
            VIR = VITb.Rows.Find(10)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_10 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(36)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_36 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Eleventh pair, questions 11 and 37, at offsets 300 and 315.
            VIR = VITb.Rows.Find(11)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_11 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(37)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_37 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Twelfth pair, questions 12 and 38, at offsets 330 and 345.
            VIR = VITb.Rows.Find(12)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_12 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(38)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_38 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Thirteenth pair, questions 13 and 39, at offsets 360 and 375.
            VIR = VITb.Rows.Find(13)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_13 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(39)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_39 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Fourteenth pair, questions 14 and 40, at offsets 390 and 405.
            VIR = VITb.Rows.Find(14)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_14 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(40)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_40 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Fifteenth pair, questions 15 and 41, at offsets 420 and 435.
            VIR = VITb.Rows.Find(15)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_15 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(41)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_41 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Sixteenth pair, questions 16 and 42, at offsets 450 and 465.
            VIR = VITb.Rows.Find(16)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_16 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(42)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_42 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Seventeenth pair, questions 17 and 43, at offsets 480 and 495.
            VIR = VITb.Rows.Find(17)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_17 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(43)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_43 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Eighteenth pair, questions 18 and 44, at offsets 510 and 525.
            VIR = VITb.Rows.Find(18)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_18 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(44)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_44 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Nineteenth pair, questions 19 and 45, at offsets 540 and 555.
            VIR = VITb.Rows.Find(19)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_19 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(45)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_45 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Twentieth pair, questions 20 and 46, at offsets 570 and 585.
            VIR = VITb.Rows.Find(20)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_20 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(46)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_46 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Twenty-first pair, questions 21 and 47, at offsets 600 and 615.
            VIR = VITb.Rows.Find(21)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_21 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(47)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_47 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Twenty-second pair, questions 22 and 48, at offsets 630 and 645.
            VIR = VITb.Rows.Find(22)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_22 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(48)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_48 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Twenty-third pair, questions 23 and 49, at offsets 660 and 675.
            VIR = VITb.Rows.Find(23)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_23 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(49)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_49 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Twenty-fourth pair, questions 24 and 50, at offsets 690 and 705.
            VIR = VITb.Rows.Find(24)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_24 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(50)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_50 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Twenty-fifth pair, questions 25 and 51, at offsets 720 and 735.
            VIR = VITb.Rows.Find(25)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_25 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15
            VIR = VITb.Rows.Find(51)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_51 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            yLavel += 15

            ' Last pair, questions 26 and 52, at offsets 750 and 765. The 52 rows together take
            ' 780 units, so in the earlier example they run from y 140 to y 905.
            VIR = VITb.Rows.Find(26)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_26 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If

            ' This step belongs to the pattern of the other pairs and moves the cursor from
            ' question 26's slot to question 52's slot.
            yLavel += 15
            VIR = VITb.Rows.Find(52)
            If VIR.Questions <> Nothing Then
                If VIAWR.vi_Question_52 Then
                    pr.AddText(VIR._1st_Check & " - X - " & VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                Else
                    pr.AddText(VIR._1st_Check & " -  - " & VIR.Questions, fCN8b, Brushes.Black, xLavel, yLavel, jC)
                End If
            End If
            ' Moves past question 52's slot. In the running example the cursor is now 920, where
            ' the gray rule below is drawn.
            yLavel += 15

            ' Gray rule closing the checklist. The 10-unit step after it places the first note 10
            ' units below the rule.
            pr.AddLine(Pens.Gray, 25, yLavel, 400, yLavel) : yLavel += 10

            ' The notes block, questions 53 to 62, is only entered when question 53 has text. If
            ' it has none, all ten notes and their nine cursor steps are skipped, and the next
            ' gray rule sits 25 units below this one instead of 160.
            VIR = VITb.Rows.Find(53)
            If VIR.Questions <> Nothing Then
                ' These answers are text, not checkboxes. An answer equal to exactly one space
                ' counts as unanswered: only the question is printed, centred at xAnsw (175). Any
                ' other value is appended after a space and centred at xNote (200).
                If VIAWR.vi_Question_53 <> " " Then
                    pr.AddText(VIR.Questions & " " & VIAWR.vi_Question_53, fCN8b, Brushes.Black, xNote, yLavel, jC)
                Else
                    pr.AddText(VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                End If
                ' Notes advance 15 each. Question 53 is at 10 below the rule and question 62 at
                ' 145 below it, and each later note is still skipped when its question text is
                ' empty.
                yLavel += 15
                ' Note 54 uses the same single-space rule as note 53. Its row still gets its
                ' 15-unit slot when the question text is empty.
                VIR = VITb.Rows.Find(54)
                If VIR.Questions <> Nothing Then
                    If VIAWR.vi_Question_54 <> " " Then
                        pr.AddText(VIR.Questions & " " & VIAWR.vi_Question_54, fCN8b, Brushes.Black, xNote, yLavel, jC)
                    Else
                        pr.AddText(VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                    End If
                End If
                yLavel += 15
                ' Note 55, 40 units below the checklist rule.
                VIR = VITb.Rows.Find(55)
                If VIR.Questions <> Nothing Then
                    If VIAWR.vi_Question_55 <> " " Then
                        pr.AddText(VIR.Questions & " " & VIAWR.vi_Question_55, fCN8b, Brushes.Black, xNote, yLavel, jC)
                    Else
                        pr.AddText(VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                    End If
                End If
                yLavel += 15
                ' Note 56, 55 units below the checklist rule.
                VIR = VITb.Rows.Find(56)
                If VIR.Questions <> Nothing Then
                    If VIAWR.vi_Question_56 <> " " Then
                        pr.AddText(VIR.Questions & " " & VIAWR.vi_Question_56, fCN8b, Brushes.Black, xNote, yLavel, jC)
                    Else
                        pr.AddText(VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                    End If
                End If
                yLavel += 15
                ' Note 57, 70 units below the checklist rule.
                VIR = VITb.Rows.Find(57)
                If VIR.Questions <> Nothing Then
                    If VIAWR.vi_Question_57 <> " " Then
                        pr.AddText(VIR.Questions & " " & VIAWR.vi_Question_57, fCN8b, Brushes.Black, xNote, yLavel, jC)
                    Else
                        pr.AddText(VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                    End If
                End If
                yLavel += 15
                ' Note 58, 85 units below the checklist rule.
                VIR = VITb.Rows.Find(58)
                If VIR.Questions <> Nothing Then
                    If VIAWR.vi_Question_58 <> " " Then
                        pr.AddText(VIR.Questions & " " & VIAWR.vi_Question_58, fCN8b, Brushes.Black, xNote, yLavel, jC)
                    Else
                        pr.AddText(VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                    End If
                End If
                yLavel += 15
                ' Note 59, 100 units below the checklist rule.
                VIR = VITb.Rows.Find(59)
                If VIR.Questions <> Nothing Then
                    If VIAWR.vi_Question_59 <> " " Then
                        pr.AddText(VIR.Questions & " " & VIAWR.vi_Question_59, fCN8b, Brushes.Black, xNote, yLavel, jC)
                    Else
                        pr.AddText(VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                    End If
                End If
                yLavel += 15
                ' Note 60, 115 units below the checklist rule.
                VIR = VITb.Rows.Find(60)
                If VIR.Questions <> Nothing Then
                    If VIAWR.vi_Question_60 <> " " Then
                        pr.AddText(VIR.Questions & " " & VIAWR.vi_Question_60, fCN8b, Brushes.Black, xNote, yLavel, jC)
                    Else
                        pr.AddText(VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                    End If
                End If
                yLavel += 15
                ' Note 61, 130 units below the checklist rule.
                VIR = VITb.Rows.Find(61)
                If VIR.Questions <> Nothing Then
                    If VIAWR.vi_Question_61 <> " " Then
                        pr.AddText(VIR.Questions & " " & VIAWR.vi_Question_61, fCN8b, Brushes.Black, xNote, yLavel, jC)
                    Else
                        pr.AddText(VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                    End If
                End If
                yLavel += 15
                ' Note 62, the last note slot, 145 units below the checklist rule. It has no step
                ' inside the block; the step after End If serves it.
                VIR = VITb.Rows.Find(62)
                If VIR.Questions <> Nothing Then
                    If VIAWR.vi_Question_62 <> " " Then
                        pr.AddText(VIR.Questions & " " & VIAWR.vi_Question_62, fCN8b, Brushes.Black, xNote, yLavel, jC)
                    Else
                        pr.AddText(VIR.Questions, fCN8b, Brushes.Black, xAnsw, yLavel, jC)
                    End If
                End If
            End If


            ' Runs whether or not the notes block printed. With notes, it moves past note 62's
            ' slot; without notes, it only adds spacing below the checklist rule.
            yLavel += 15
            pr.AddLine(Pens.Gray, 25, yLavel, 400, yLavel) : yLavel += 15

            ' Remarks heading and text print only when the remarks column is non-empty, using the
            ' same String-to-Nothing comparison as the header.
            If VIAWR.vi_Remarks <> Nothing Then
                pr.AddText("Remarks", fCN8b, Brushes.Black, xLavel, yLavel, jC) : yLavel += 15
                Dim tVar As String = VIAWR.vi_Remarks
                Dim tStr As String = Nothing
                Do Until tVar.Length < 50
                    tStr = tVar.Substring(0, 50)
                    pr.AddText(tStr, fCN8b, Brushes.Black, xLavel, yLavel, jC) : yLavel += 15
                    tVar = tVar.Remove(0, 50)
                Loop
                ' The cursor is not moved after this last fragment, so the 50-unit gap below is
                ' measured from this line's top.
                pr.AddText(tVar, fCN8b, Brushes.Black, xLavel, yLavel, jC)
            End If


            ' Leaves room above the signature rules: 50 units below the last remarks line, or
            ' below the rule after the notes when there are no remarks.
            yLavel += 50

            ' Each signature rule and its caption share the same y. The near-aligned captions
            ' start at x 65 and 325, inside the driver rule (10 to 250) and the date rule (300 to
            ' 400).
            pr.AddLine(Pens.Black, 10, yLavel, 250, yLavel)
            pr.AddText("Driver Signature", fCN8b, Brushes.Black, 65, yLavel, jL)
            pr.AddLine(Pens.Black, 300, yLavel, 400, yLavel)
            pr.AddText("Date", fCN8b, Brushes.Black, 325, yLavel, jL)

            ' And evaluates all three conditions without short-circuiting. The PDF path needs the
            ' save setting on, "VehicleInspection" to appear in the report order setting, and the
            ' caller to pass isEOD True. Any other combination prints one copy to the thermal
            ' printer.
            If My.Settings.EODSaveRepots And My.Settings.EODReportOrder.Contains("VehicleInspection") And isEOD Then
                ' The file name uses the driver setting and today's date as yyyyMMdd, not idate.
                ' Two reports saved on the same day for the same driver get the same name.
                Dim TempFileName As String = String.Format("Vehicle Inspection Report - {0} - {1}", My.Settings.EnergyDriver, Today.ToString("yyyyMMdd"))
                ' OSFullName is matched by substring. Windows 10 and 11 pass the file name through
                ' pr.eodFileName and call Print with its last argument True. Any other system
                ' updates printer settings with the name and calls Print with False.
                If My.Computer.Info.OSFullName.Contains("Microsoft Windows 10") Or My.Computer.Info.OSFullName.Contains("Microsoft Windows 11") Then
                    pr.eodFileName = TempFileName
                    pr.Print(My.Settings.PDFPrinter, My.Settings.EnergyPrintCopies, False, True)
                Else
                    Helpers.UpdatePrinterSettings(TempFileName)
                    ' Pauses the thread for 500 milliseconds between updating the printer settings
                    ' and starting the print, so Print always runs after that update call has
                    ' returned plus half a second.
                    System.Threading.Thread.Sleep(500)
                    pr.Print(My.Settings.PDFPrinter, My.Settings.EnergyPrintCopies, False, False)
                End If
            Else
                pr.Print(My.Settings.ThermalPrinter, 1, False, False)
            End If
        Catch ex As Exception
            ' A bare Throw keeps the original exception and its stack trace, so the caller sees
            ' where the failure actually happened inside this method.
            Throw
        End Try

    End Sub

End Module
