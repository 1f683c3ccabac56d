Partial Public Class FarmPlanning
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints a saved plan of an account on the page printer: the company and account, the plan's
    ''' crop, field, soil test and needs, then its lines and total, as plan_master and plan_detail
    ''' hold them.
    ''' </summary>
    Private Sub PrintSAFP(ByVal account As Long, ByVal plan As Long)
        Dim dtMaster As New data.plan_masterDataTable
        Dim dtDetail As New data.plan_detailDataTable
        Dim dtFarm As New data.farm_masterDataTable
        Dim dtField As New data.field_masterDataTable
        Dim dtCrop As New data.crop_masterDataTable
        Dim taMaster As New dataTableAdapters.plan_masterTableAdapter
        Dim taDetail As New dataTableAdapters.plan_detailTableAdapter
        Dim taFarm As New dataTableAdapters.farm_masterTableAdapter
        Dim taField As New dataTableAdapters.field_masterTableAdapter
        Dim taCrop As New dataTableAdapters.crop_masterTableAdapter

        ' The three alignments are set here, before any doc.Add below passes them.
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        Dim rowMaster As data.plan_masterRow
        Dim rowFarm As data.farm_masterRow
        Dim rowField As data.field_masterRow
        Dim rowCrop As data.crop_masterRow
        Dim doc As Document

        Try
            ' Both tables are filled for the same account and plan. A plan with no detail rows
            ' still prints its header, an empty line table and the totals.
            taMaster.Fill_Account_Plan(dtMaster, account, plan)
            taDetail.Fill_Account_Plan(dtDetail, account, plan)
            ' With no saved plan Rows(0) throws, the Catch reports it and nothing is printed.
            rowMaster = dtMaster.Rows(0)

            doc = New Document
            doc.Add("FARM PLAN", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            doc.Add(5)
            Dim comp As New CompanyHeader()
            With comp
                doc.Add(.Name, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                ' Comparing a String with Nothing in Visual Basic also matches an empty string, so
                ' empty parts of the header are skipped as well as missing ones.
                If .Address1 <> Nothing Then doc.Add(.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                ' Or evaluates all three tests. Trim removes only outer spaces, so a missing state
                ' between city and zip leaves two spaces, e.g. "Ames" & " " & "" & " " & "50010"
                ' prints "Ames  50010".
                If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then doc.Add(Trim(.City & " " & .State & " " & .Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If .Phone <> Nothing Then doc.Add(.Phone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            End With
            doc.Add(15)

            Dim ai As New AccountInfo(account)
            doc.Add("Account # " & account, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            ' A company name takes the place of the person's name. Otherwise a missing first or
            ' last name leaves no stray space after Trim.
            If ai.CompanyName <> Nothing Then
                doc.Add(ai.CompanyName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            Else
                doc.Add(Trim(ai.FirstName.Trim & " " & ai.LastName.Trim), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            End If
            ' Trim is called on Address1 itself, so it must not be Nothing here. An address of
            ' only spaces is skipped.
            If ai.Address1.Trim <> Nothing Then doc.Add(ai.Address1.Trim, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            If ai.City <> Nothing Or ai.State <> Nothing Or ai.Zip <> Nothing Then doc.Add(Trim(ai.City & " " & ai.State & " " & ai.Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            doc.Add(15)

            ' The False here keeps the plan title on the same printed row as the crop year, which
            ' is right-aligned to 775. Across this method, the last argument is True only on the
            ' final cell of a row.
            doc.Add("PLAN " & plan & "  " & rowMaster.pm_desc, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            doc.Add("CROP YEAR " & rowMaster.pm_year, fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            ' Farm, field and crop are left out of a plan made without them.
            If Not IsDBNull(rowMaster("pm_farm")) AndAlso rowMaster.pm_farm <> Nothing Then
                taFarm.Fill_Account(dtFarm, account)
                ' The key array follows the table's key order, farm then account. When Find
                ' returns Nothing, only the farm code is printed.
                rowFarm = dtFarm.Rows.Find({rowMaster.pm_farm, account})
                doc.Add("FARM   " & rowMaster.pm_farm & If(rowFarm Is Nothing, "", " " & rowFarm.fm_desc), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                ' A field is looked up only inside the farm branch, so a plan with a field but no
                ' farm prints neither.
                If Not IsDBNull(rowMaster("pm_field")) AndAlso rowMaster.pm_field <> Nothing Then
                    taField.Fill_Account_Farm(dtField, account, rowMaster.pm_farm)
                    ' The key order here is field, farm, account. A field missing from the table
                    ' prints its code alone.
                    rowField = dtField.Rows.Find({rowMaster.pm_field, rowMaster.pm_farm, account})
                    doc.Add("FIELD  " & rowMaster.pm_field & If(rowField Is Nothing, "", " " & rowField.fd_desc1), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End If
            End If
            If Not IsDBNull(rowMaster("pm_crop")) AndAlso rowMaster.pm_crop <> Nothing Then
                ' The whole crop table is loaded, and the plan's crop is found by its single key.
                ' When the crop is not found, its code is printed instead of a description.
                taCrop.Fill(dtCrop)
                rowCrop = dtCrop.Rows.Find(rowMaster.pm_crop)
                doc.Add("CROP   " & If(rowCrop Is Nothing, rowMaster.pm_crop, rowCrop.cm_desc), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            End If
            doc.Add("ACRES  " & FormatNumber(rowMaster.pm_acres, 2), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            doc.Add("YIELD / ACRE  " & FormatNumber(rowMaster.pm_yield, 0), fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, True)
            doc.Add(10)
            ' The empty first cell starts the heading row, so N, P and K sit above the value
            ' columns.
            doc.Add("", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            doc.Add("N", fCN10b, Brushes.Black, 375, fCN10b.GetHeight, jR, False)
            doc.Add("P", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
            doc.Add("K", fCN10b, Brushes.Black, 575, fCN10b.GetHeight, jR, True)
            ' Each array holds a row label followed by the three plan_master column names whose
            ' values fill that row.
            For Each line In {New String() {"SOIL TEST (PPM)", "pm_ssN", "pm_ssP", "pm_ssK"}, New String() {"NEEDS (LBS / ACRE)", "pm_reqN", "pm_reqP", "pm_reqK"}}
                doc.Add(line(0), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                For i As Integer = 1 To 3
                    ' 275 + i * 100 gives 375, 475 and 575, the same right edges as the N, P and K
                    ' headings. A null value prints as a blank cell, and i = 3 ends the row.
                    doc.Add(If(IsDBNull(rowMaster(line(i))), "", FormatNumber(rowMaster(line(i)), 0)), fCN10, Brushes.Black, 275 + i * 100, fCN10.GetHeight, jR, i = 3)
                Next
            Next
            doc.Add(15)

            ' The gray pen spans 25 to 775, the same span as the text columns.
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)
            doc.Add("ITEM", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            doc.Add("DESCRIPTION", fCN10b, Brushes.Black, 110, fCN10b.GetHeight, jL, False)
            doc.Add("STAGE", fCN10b, Brushes.Black, 300, fCN10b.GetHeight, jL, False)
            doc.Add("QUANTITY", fCN10b, Brushes.Black, 565, fCN10b.GetHeight, jR, False)
            doc.Add("PRICE", fCN10b, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
            doc.Add("AMOUNT", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            doc.Add(5)
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(10)
            ' An empty filter selects every detail row, and the rows print in pd_seq order rather
            ' than in load order.
            For Each rowDetail As data.plan_detailRow In dtDetail.Select("", "pd_seq")
                doc.Add(rowDetail.pd_item, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                ' The description is cut to 22 characters before the STAGE column at 300.
                doc.Add(Strings.Left(rowDetail.pd_desc, 22), fCN10, Brushes.Black, 110, fCN10.GetHeight, jL, False)
                ' Starter lines get " (STARTER)" after their stage.
                doc.Add(rowDetail.pd_stage & If(CBool(rowDetail.pd_starter), " (STARTER)", ""), fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, False)
                doc.Add(FormatNumber(rowDetail.pd_qty, 2) & " " & rowDetail.pd_uom, fCN10, Brushes.Black, 565, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(rowDetail.pd_upr, 2), fCN10, Brushes.Black, 675, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(rowDetail.pd_amt, 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
            Next
            doc.Add(5)
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(10)
            doc.Add("PLAN TOTAL", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jL, False)
            ' The total is the stored pm_amt, not a sum of the printed line amounts.
            doc.Add("$" & FormatNumber(rowMaster.pm_amt, 2), fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            doc.Add("PER ACRE", fCN10, Brushes.Black, 475, fCN10.GetHeight, jL, False)
            ' The per-acre figure is pm_amt over pm_acres, e.g. 1500 / 40 prints $37.50.
            doc.Add("$" & FormatNumber(rowMaster.pm_amt / rowMaster.pm_acres, 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)

            ' Printing starts only after the whole document is built, so an exception in any step
            ' above prints nothing.
            doc.Print(1, False, Nothing, False, False)

        Catch ex As Exception
            ' Every failure above ends here, including a missing plan.
            ShowEx(ex, False, Nothing)
        Finally
            ' The adapters are disposed whether or not the print succeeded.
            taMaster.Dispose()
            taDetail.Dispose()
            taFarm.Dispose()
            taField.Dispose()
            taCrop.Dispose()
        End Try
    End Sub

End Class
