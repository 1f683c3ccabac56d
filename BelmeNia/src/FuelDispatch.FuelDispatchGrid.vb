' Adds two actions on the LP calls grid of the fuel dispatch form: unscheduling the selected calls
' and printing a fuel delivery report of every row in the grid. Both map each grid row back to its
' U7LPCALLS row in the shared dataset by calling Find with the CNO, SEQ and DATEPK values taken
' from the grid cells. Unscheduling edits those data rows in place, flags them MODIFIED and then
' calls SendCalls once. Printing reads the same rows, loads tank details for each row through
' conn, lays everything out in a Document and prints it. Errors in either action go to ShowEx.
#Region "Imports"

Imports MySql.Data.MySqlClient
Imports LineControls.Drawing.Printing
Imports System.Drawing.Printing

#End Region

Partial Public Class FuelDispatch
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

    ' does nothing after the thread has completed.
    Private Sub ThreadDone()

    End Sub


#Region "Buttons"

    ''' <summary>
    ''' Resets each selected call to unscheduled. A grid row whose key has no match leaves
    ''' U7LPCallsRow as Nothing, so the next index throws; the Catch then ends the loop and
    ''' SendCalls is skipped, while rows already edited stay edited in the dataset.
    ''' </summary>
    Private Sub UnscheduleLPCall()
        Dim U7LPCallsRow As DataRow
        Try
            For Each gr As DataGridViewRow In DataGridLPCalls.SelectedRows
                ' Rows.Find matches the values against the table's primary key columns in key
                ' order, so this array must list CNO, SEQ, DATEPK in that same order.
                U7LPCallsRow = dataset.Tables("U7LPCALLS").Rows.Find(New Object() {gr.Cells("CNO").Value, gr.Cells("SEQ").Value, gr.Cells("DATEPK").Value})

                ' Calls with a status above 7 keep their schedule, date, sequence and truck.
                If U7LPCallsRow("STATUS") <= 7 Then  ' 7 is the last status to change the current call status
                    U7LPCallsRow("SCHD") = False
                    U7LPCallsRow("SDATE") = DBNull.Value
                    U7LPCallsRow("SSEQ") = 0
                    U7LPCallsRow("STRUCK") = 0
                    ' The new status depends on whether a driver remains on the call: DRVR 12 with
                    ' DNOT True gives 1, while DRVR 0 gives 0 whatever DNOT holds. VB's And
                    ' evaluates both sides.
                    If U7LPCallsRow("DRVR") <> 0 And U7LPCallsRow("DNOT") = True Then
                        U7LPCallsRow("STATUS") = 1
                    Else
                        U7LPCallsRow("STATUS") = 0
                    End If
                End If
                ' This sits outside the status check, so every selected row is flagged MODIFIED,
                ' including rows left unchanged because their status is above 7.
                U7LPCallsRow("MODIFIED") = True

            Next

            ' Called once after the loop, so all selected edits are passed on together.
            SendCalls()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

#End Region


#Region "Printing"

    Public Sub PrintLPCalls()
        ' jL, jC and jR are the shared alignments used by every d.Add below, so they are set
        ' before any layout is added.
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        Dim d As Document = Nothing
        Try

            d = New Document

            ' Each header line is added only when its value is non-empty. In VB, comparing a
            ' String with Nothing also treats "" as Nothing.
            Dim CompanyHeader As New CompanyHeader(0)
            With CompanyHeader
                d.Add(.Name, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                If .Location <> Nothing Then d.Add(.Location, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If .Address1 <> Nothing Then d.Add(.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If .Address2 <> Nothing Then d.Add(.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                ' Trim drops the outer spaces when City or Zip is blank, for example "  55555"
                ' becomes "55555". A blank State in the middle still leaves two inner spaces.
                If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then d.Add(Trim(.City & " " & .State & " " & .Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If .Phone <> Nothing Then d.Add(.Phone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            End With
            d.Add(15)

            If My.Settings.LogoPath <> Nothing Then
                d.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)
            End If

            d.Add("FUEL DELIVERY REPORT", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            d.Add(DateTime.Now.ToShortDateString, fCN10, Brushes.Black, 25, 750, fCN10.GetHeight, jC)
            d.Add(15)

            d.Add(Pens.Gray, 25, 775)
            d.Add(5)

            ' The column headings come in two groups, each closed by a call that passes True. The
            ' data rows below reuse the same x positions, so each value falls under its heading.
            d.Add("DELIVERY LOC", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            d.Add("COD", fCN10b, Brushes.Black, 200, fCN10b.GetHeight, jL, False)
            d.Add("TANK INFORMATION", fCN10b, Brushes.Black, 250, fCN10b.GetHeight, jL, False)
            d.Add("QTY", fCN10b, Brushes.Black, 525, fCN10b.GetHeight, jR, False)
            d.Add("RTE", fCN10b, Brushes.Black, 550, fCN10b.GetHeight, jL, False)
            d.Add("DRVR", fCN10b, Brushes.Black, 600, fCN10b.GetHeight, jL, False)
            d.Add("NXDD", fCN10b, Brushes.Black, 700, fCN10b.GetHeight, jR, False)
            d.Add("% FULL", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            d.Add("KFACT", fCN10b, Brushes.Black, 550, fCN10b.GetHeight, jR, False)
            d.Add("LST DELDT", fCN10b, Brushes.Black, 650, fCN10b.GetHeight, jR, False)
            d.Add("CMPFDT", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            d.Add(5)
            d.Add(Pens.Gray, 25, 775)
            d.Add(5)

            Dim U7LPCallsRow As DataRow
            Dim fillText As String
            Dim Tank As oTank
            Dim skip1 As Boolean
            Dim skip2 As Boolean
            Dim skip3 As Boolean

            ' Walks every row in the grid in display order, not only the selected ones.
            For Each gr As DataGridViewRow In DataGridLPCalls.Rows
                U7LPCallsRow = dataset.Tables("U7LPCALLS").Rows.Find(New Object() {gr.Cells("CNO").Value, gr.Cells("SEQ").Value, gr.Cells("DATEPK").Value})

                ' A grid row with no matching data row prints nothing, but it still gets the
                ' separator added after this block.
                If U7LPCallsRow IsNot Nothing Then
                    ' FILL True prints the word FILL in the QTY column; otherwise the stored
                    ' quantity is printed.
                    If U7LPCallsRow("FILL") = True Then
                        fillText = "FILL"
                    Else
                        fillText = U7LPCallsRow("QTY")
                    End If
                    ' A new oTank is built for every printed row, so each report row reads its
                    ' tank through conn.
                    Tank = New oTank(conn, U7LPCallsRow("CNO"), U7LPCallsRow("SEQ"))
                    ' The skip flags are reset for each call and record which delivery address
                    ' parts have already been printed.
                    skip1 = False
                    skip2 = False
                    skip3 = False

                    d.Add(String.Format("ACCOUNT: {0}", U7LPCallsRow("CNO")), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add(U7LPCallsRow("COD"), fCN10b, Brushes.Black, 200, fCN10b.GetHeight, jL, False)
                    d.Add(Tank.TankDescription, fCN10b, Brushes.Black, 250, fCN10b.GetHeight, jL, False)
                    d.Add(fillText, fCN10, Brushes.Black, 525, fCN10b.GetHeight, jR, False)
                    d.Add(U7LPCallsRow("ROUTE"), fCN10, Brushes.Black, 550, fCN10b.GetHeight, jL, False)
                    d.Add(U7LPCallsRow("DRVR"), fCN10, Brushes.Black, 600, fCN10b.GetHeight, jL, False)
                    d.Add(CType(U7LPCallsRow("NXDD"), String), fCN10, Brushes.Black, 700, fCN10b.GetHeight, jR, False)
                    d.Add(String.Format("{0}%", FormatNumber(U7LPCallsRow("PFULL"), 0)), fCN10, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                    ' Names longer than 28 characters are cut to their first 27. A 30-character
                    ' name prints 27 characters, while a name of exactly 28 prints in full.
                    If U7LPCallsRow("NAME").length > 28 Then
                        d.Add(U7LPCallsRow("NAME").substring(0, 27), fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    Else
                        d.Add(U7LPCallsRow("NAME"), fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    End If
                    d.Add(U7LPCallsRow("CONTACT"), fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    d.Add(String.Format("TANK:   {0}", U7LPCallsRow("SEQ")), fCN10, Brushes.Black, 250, fCN10b.GetHeight, jL, False)
                    d.Add(CType(Tank.Kfactor, String), fCN10, Brushes.Black, 550, fCN10b.GetHeight, jR, False)
                    d.Add(CType(Tank.lastfill, String), fCN10, Brushes.Black, 650, fCN10b.GetHeight, jR, False)
                    d.Add(CType(Tank.ComputedFillDate, String), fCN10, Brushes.Black, 775, fCN10b.GetHeight, jR, True)

                    ' DAD1, DAD2 and the city/state line fill up to three left-column lines in
                    ' that order, each used at most once and null parts skipped. Example: DAD1
                    ' null, DAD2 and DCITY set gives DAD2 beside SERIAL, the city beside SIZE, and
                    ' nothing beside Last DD.
                    If Not IsDBNull(U7LPCallsRow("DAD1")) And skip1 = False Then
                        d.Add(U7LPCallsRow("DAD1"), fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        skip1 = True
                    ElseIf Not IsDBNull(U7LPCallsRow("DAD2")) And skip2 = False Then
                        d.Add(U7LPCallsRow("DAD2"), fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        skip2 = True
                    ElseIf Not IsDBNull(U7LPCallsRow("DCITY")) And skip3 = False Then
                        ' Trim removes the trailing space when DSTATE is empty.
                        d.Add(Trim(String.Format("{0} {1}", U7LPCallsRow("DCITY"), U7LPCallsRow("DSTATE"))), fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        skip3 = True
                    End If

                    d.Add(String.Format("SERIAL: {0}", Tank.SerialNumber), fCN10, Brushes.Black, 250, fCN10b.GetHeight, jL, True)

                    ' Only DAD2 or the city can still be pending here, because DAD1 was either
                    ' printed above or is null.
                    If Not IsDBNull(U7LPCallsRow("DAD2")) And skip2 = False Then
                        d.Add(U7LPCallsRow("DAD2"), fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        skip2 = True
                    ElseIf Not IsDBNull(U7LPCallsRow("DCITY")) And skip3 = False Then
                        d.Add(Trim(String.Format("{0} {1}", U7LPCallsRow("DCITY"), U7LPCallsRow("DSTATE"))), fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        skip3 = True
                    End If

                    d.Add(String.Format("SIZE:   {0}", Tank.TankCapacity), fCN10, Brushes.Black, 250, fCN10b.GetHeight, jL, False)
                    d.Add("PRICE TYPE", fCN10b, Brushes.Black, 575, fCN10b.GetHeight, jR, False)
                    d.Add(Tank.PriceType, fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, True)

                    ' This is the last chance for the city line, which is printed here only if
                    ' both address lines above were used.
                    If Not IsDBNull(U7LPCallsRow("DCITY")) And skip3 = False Then
                        d.Add(Trim(String.Format("{0} {1}", U7LPCallsRow("DCITY"), U7LPCallsRow("DSTATE"))), fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        skip3 = True
                    End If

                    d.Add("Last DD      ", fCN10b, Brushes.Black, 575, fCN10b.GetHeight, jR, False)
                    d.Add(CType(Tank.LastDegreeDay, String), fCN10, Brushes.Black, 600, fCN10b.GetHeight, jL, True)

                    d.Add(5)
                    ' The call's order comments OCMT1 and OCMT2 and its CCMT1 and CCMT2 are each
                    ' printed on their own line.
                    d.Add(U7LPCallsRow("OCMT1"), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    d.Add(U7LPCallsRow("OCMT2"), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    d.Add(U7LPCallsRow("CCMT1"), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    d.Add(U7LPCallsRow("CCMT2"), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)

                    If Tank.Instruction1 <> Nothing Then d.Add(Tank.Instruction1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If Tank.Instruction2 <> Nothing Then d.Add(Tank.Instruction2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If Tank.Instruction3 <> Nothing Then d.Add(Tank.Instruction3, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If Tank.Instruction4 <> Nothing Then d.Add(Tank.Instruction4, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If Tank.Instruction5 <> Nothing Then d.Add(Tank.Instruction5, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)


                    ' A tank comment is printed only when it is non-empty and differs from the
                    ' call comment in the same position, so identical text is not printed twice.
                    If Tank.Comment1 <> Nothing And Tank.Comment1 <> U7LPCallsRow("OCMT1") Then d.Add(Tank.Comment1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If Tank.Comment2 <> Nothing And Tank.Comment2 <> U7LPCallsRow("OCMT2") Then d.Add(Tank.Comment2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If Tank.Comment3 <> Nothing And Tank.Comment3 <> U7LPCallsRow("CCMT1") Then d.Add(Tank.Comment3, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If Tank.Comment4 <> Nothing And Tank.Comment4 <> U7LPCallsRow("CCMT2") Then d.Add(Tank.Comment4, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)

                End If

                ' The light separator is added after every grid row, including rows with no
                ' matching data.
                d.Add(5)
                d.Add(Pens.LightGray, 25, 775)
                d.Add(5)

            Next

            d.Add(Pens.Gray, 25, 775)
            d.Add(15)

            ' Printing happens only after the whole report is laid out. An exception from any row
            ' therefore goes to ShowEx, and nothing is printed.
            d.Print(My.Settings.EnergyPrintCopies, Not (My.Settings.EnergyPrintDefault))
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            d = Nothing
        End Try

    End Sub

#End Region

End Class
