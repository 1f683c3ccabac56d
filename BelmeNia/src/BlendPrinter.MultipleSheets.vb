' Prints fertilizer blend sheets (or VRT application work orders) for one blend and account, one
' printed document per entry in the batch-fraction array. The blend master and detail rows, the
' farm rows, the item source table and the derived-formula table are loaded once. Each page is
' then built top to bottom into a fresh Document: header, customer and field details, totals,
' per-batch amounts, the product table, the nutrient analysis, derived-from notes, comments and
' signature lines. Each page is printed as soon as it is built. Layout relies on class-level
' alignment objects (jL, jC, jR), fonts (fCN8 … fCN12b) and the values root, acct and lbs, which
' must be set before the call.
Imports System.Data.SqlClient
Imports System.Text
Partial Public Class BlendPrinter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and prints one page per element of f, scaling quantities on each page by that element
    ''' (for example f = {0.6, 0.4} gives a 60 % page and a 40 % page). The blend and account must
    ''' identify an existing blend_master row. When noGA is True, the guaranteed-analysis block is
    ''' left out. printer names the target printer, and the number of copies comes from
    ''' TextBlendCopy.
    ''' </summary>
    Private Sub PrintFBS(ByVal blend As Long, ByVal account As Long, ByVal batchsize As Integer, ByVal noGA As Boolean, ByVal f() As Double, ByVal printer As String)
        Dim unit As String
        Dim unitamt As Double

        Dim blendgallons As Double
        Dim pergallons As Double
        ' Largest quantity × rate factor found among fertilizer-type rows when the Ranco layout is
        ' on. It is never reset inside the page loop, but each pass recomputes it from the same
        ' rows, so the maximum does not change between pages.
        Dim rpmstotal As Double
        Dim perrpm As Double
        ' Holds qty × factor while searching for the maximum, and later the bare per-item factor
        ' used for the RPMs column.
        Dim rlrate As Double
        ' Vertical box height for the long comment fields, chosen from their text length further
        ' down.
        Dim sz As Double
        Dim unitfactor As New UnitConversion
        ' Loop index into f. It also supplies the "Page n of m" number and decides which page
        ' carries the chemicals and services lists.
        Dim nutrientfactor As Integer
        Dim dt_tank As New data.blend_detailDataTable
        Dim dt_mast As New data.blend_masterDataTable
        Dim dt_farms As New data.farm_masterDataTable
        Dim dt_field As New data.field_masterDataTable
        Dim dt_factor As New data.final_factorDataTable
        Dim dt_source As New data.item_sourceDataTable
        Dim dt_deriv As New data.formula_derivedDataTable
        Dim ta_tank As New BelmeNia.dataTableAdapters.blend_detailTableAdapter
        Dim ta_mast As New BelmeNia.dataTableAdapters.blend_masterTableAdapter
        Dim ta_farms As New BelmeNia.dataTableAdapters.farm_masterTableAdapter
        Dim ta_field As New BelmeNia.dataTableAdapters.field_masterTableAdapter
        Dim ta_source As New BelmeNia.dataTableAdapters.item_sourceTableAdapter
        Dim ta_items As New BelmeNia.dataTableAdapters.item_masterTableAdapter
        Dim ta_split As New BelmeNia.dataTableAdapters.splits_masterTableAdapter
        Dim ta_factor As New dataTableAdapters.final_factorTableAdapter
        Dim ta_deriv As New dataTableAdapters.formula_derivedTableAdapter
        Dim ta_image As New BelmeNia.dataTableAdapters.field_imagesTableAdapter

        '******************************************************************************************************************
        'PAGE LEFT ALIGN
        '******************************************************************************************************************
        jL.Alignment = StringAlignment.Near
        'PAGE CENTER ALIGN
        '******************************************************************************************************************
        jC.Alignment = StringAlignment.Center
        'PAGE RIGHT ALIGN
        '******************************************************************************************************************
        jR.Alignment = StringAlignment.Far
        'DATABASE FIELDS
        Dim dr_s As data.blend_detailRow
        ' Row variables are reassigned by Rows.Find lookups. Find returns Nothing when no key
        ' matches, so the later member accesses on dr_m, dr_d and dr_f depend on those rows
        ' existing.
        Dim dr_m As data.blend_masterRow
        Dim dr_f As data.farm_masterRow
        Dim dr_d As data.field_masterRow
        Dim dr_factor As data.final_factorRow
        Dim dr_derived As data.formula_derivedRow
        'OTHER STUFF
        Dim rpt As Document
        ' These objects are rebuilt on every page inside the loop rather than once.
        Dim comp As CompanyHeader
        Dim acctInfo As AccountInfo
        ' Any exception anywhere in the page loop stops the remaining pages and goes to the
        ' handler at the bottom. Pages already printed stay printed.
        Try

            ' The master and detail tables are filtered by both blend and account. The farm,
            ' source and derived tables are filled once here and reused for every page.
            ta_mast.Fill_Blend_Account(dt_mast, blend, account)
            ta_tank.Fill_Blend_Account(dt_tank, blend, account)
            ta_farms.Fill_Account(dt_farms, account)
            ta_source.Fill(dt_source)
            ta_deriv.Fill(dt_deriv)

            ' Composite primary key lookup (blend, account). If no row matches, dr_m is Nothing
            ' and the next line throws, so nothing prints.
            dr_m = dt_mast.Rows.Find(New Object() {blend, account})
            ' The formula number is kept to find the matching "derived from" row after the
            ' analysis block.
            Dim formula As Integer = dr_m.bm_formula
            ' UBound(f) + 1 pages are produced. An array of length 1 gives a single page whose
            ' quantities are scaled by f(0).
            For nutrientfactor = 0 To UBound(f)
                ' The cumulative-weight column starts again at zero on every page, because it is
                ' declared inside the loop.
                Dim cumLBS As Double = 0
                ' A new Document per page, so nothing from the previous page carries over.
                rpt = New Document
                If dr_m.bm_vrt = 0 Then
                    ' bm_vrt = 0 selects the blend-sheet title; any other value produces the VRT
                    ' work order title. The title is centred in a 750-wide box starting at x = 25.
                    rpt.Add("FERTILIZER BLEND SHEET", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
                Else
                    rpt.Add("VRT APPLICATION WORKORDER", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
                End If
                rpt.Add(5)
                ' Looks up the first stored image (index 0) for this farm and field under the
                ' class-level acct. The file name is fetched twice: once to test for a value and
                ' once to build root\acct\file for the picture at the upper right.
                If ta_image.FieldImage(acct, dr_m.bm_farm, dr_m.bm_field, 0) <> Nothing Then
                    rpt.AddImage(String.Format("{0}\{1}\{2}", root, acct, ta_image.FieldImage(acct, dr_m.bm_farm, dr_m.bm_field, 0)), 575, 120, 200, 120)

                End If

                ' Two header layouts. With a logo, the company block stands alone on the left and
                ' the order number and date share lines with the customer block. Without a logo,
                ' the order number and date share lines with the company name.
                If My.Settings.LogoPath <> Nothing Then
                    rpt.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)
                    comp = New CompanyHeader(0)
                    With comp
                        ' Entries passed False are followed by another entry at a larger x on the
                        ' same row; True closes the row.
                        rpt.Add(.Name, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                        If .Location <> Nothing Then rpt.Add(.Location, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        If .Address1 <> Nothing Then rpt.Add(.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        If .Address2 <> Nothing Then rpt.Add(.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        ' City, state and zip are joined with single spaces and only the outer
                        ' blanks are trimmed. City "Ames", blank state and zip "50010" gives "Ames
                        ' 50010", with two spaces kept inside.
                        If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then rpt.Add(Trim(.City & " " & .State & " " & .Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        If .Phone <> Nothing Then rpt.Add(.Phone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)

                    End With
                    ' Add with a single number inserts vertical spacing before the next block.
                    rpt.Add(15)
                    acctInfo = New AccountInfo(account)

                    rpt.Add("Account #" & account, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    rpt.Add("Order #", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)

                    ' When a pick number exists it follows the blend number in parentheses: blend
                    ' 1234 and pick " A7 " print as "1234(A7)". The no-logo layout shows the blend
                    ' number alone.
                    If dr_m.bm_pickno.Trim <> "" Then
                        rpt.Add(blend & "(" & dr_m.bm_pickno.Trim & ")", fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    Else
                        rpt.Add(blend, fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    End If
                    If acctInfo.CompanyName <> Nothing Then
                        rpt.Add(acctInfo.CompanyName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    Else
                        ' With no company name on the account, the trimmed first and last names
                        ' are used; Trim removes the extra space when one of them is blank.
                        rpt.Add(Trim(acctInfo.FirstName.Trim + " " + acctInfo.LastName.Trim), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    End If
                    rpt.Add("Date", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    ' The order date is printed in month/day/year form, right-aligned at x = 775.
                    rpt.Add(dr_m.bm_orderdate.ToString("MM/dd/yyyy"), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    If acctInfo.Address1 <> Nothing Then rpt.Add(acctInfo.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If acctInfo.Address2 <> Nothing Then rpt.Add(acctInfo.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If acctInfo.City <> Nothing Or acctInfo.State <> Nothing Or acctInfo.Zip <> Nothing Then rpt.Add(Trim(acctInfo.City & " " & acctInfo.State & " " & acctInfo.Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    ' Split number 0 means no split. Otherwise the split number and its
                    ' description from splits_master are added under the address.
                    If dr_m.bm_split <> 0 Then
                        rpt.Add(5)
                        rpt.Add("Split #" & dr_m.bm_split, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        rpt.Add(ta_split.SplitDescription(dr_m.bm_split), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    End If

                Else
                    ' Same company and customer data as the logo layout, but here the order number
                    ' and date sit beside the first company line. Every customer line ends its own
                    ' row.
                    comp = New CompanyHeader(0)
                    With comp


                        rpt.Add(.Name, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        rpt.Add("Order #", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                        rpt.Add(blend, fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                        rpt.Add("Date", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                        rpt.Add(dr_m.bm_orderdate.ToString("MM/dd/yyyy"), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                        If .Location <> Nothing Then rpt.Add(.Location, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        If .Address1 <> Nothing Then rpt.Add(.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        If .Address2 <> Nothing Then rpt.Add(.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then rpt.Add(Trim(.City & " " & .State & " " & .Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        If .Phone <> Nothing Then rpt.Add(.Phone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)

                    End With
                    rpt.Add(15)
                    acctInfo = New AccountInfo(account)
                    rpt.Add("Account #" & account, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If acctInfo.CompanyName <> Nothing Then
                        rpt.Add(acctInfo.CompanyName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    Else
                        rpt.Add(Trim(acctInfo.FirstName.Trim + " " + acctInfo.LastName.Trim), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    End If
                    If acctInfo.Address1 <> Nothing Then rpt.Add(acctInfo.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If acctInfo.Address2 <> Nothing Then rpt.Add(acctInfo.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If acctInfo.City <> Nothing Or acctInfo.State <> Nothing Or acctInfo.Zip <> Nothing Then rpt.Add(Trim(acctInfo.City & " " & acctInfo.State & " " & acctInfo.Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If dr_m.bm_split <> 0 Then
                        rpt.Add(5)
                        rpt.Add("Split #" & dr_m.bm_split, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        rpt.Add(ta_split.SplitDescription(dr_m.bm_split), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    End If

                End If
                rpt.Add(10)
                ' The whole farm/field block is dropped when the AgronomyNoPrintFarmFieldHeader
                ' setting is on; the crop line below still prints.
                If My.Settings.AgronomyNoPrintFarmFieldHeader = False Then
                    ' With a farm on the blend, real farm, field and location data are printed.
                    ' Without one, blank underscored lines are printed for handwriting.
                    If dr_m.bm_farm <> Nothing Then
                        If My.Settings.BlendPrintFarmFieldID Then
                            ' BlendPrintFarmFieldID decides whether the raw farm and field codes
                            ' appear before their descriptions.
                            rpt.Add("Farm      " & dr_m.bm_farm & " " & ta_farms.FarmDesc(dr_m.bm_farm, dr_m.bm_account), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        Else
                            rpt.Add("Farm      " & ta_farms.FarmDesc(dr_m.bm_farm, dr_m.bm_account), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        End If
                        If dr_m.bm_field <> Nothing Then
                            ' Field rows are loaded per page, only for this account and farm, and
                            ' then found by the three-part key field, farm, account. A field code
                            ' with no matching row leaves dr_d as Nothing.
                            ta_field.Fill_Account_Farm(dt_field, dr_m.bm_account, dr_m.bm_farm)
                            dr_d = dt_field.Rows.Find(New Object() {dr_m.bm_field, dr_m.bm_farm, dr_m.bm_account})
                            If My.Settings.BlendPrintFarmFieldID Then
                                rpt.Add("Field     " & dr_m.bm_field & " " & dr_d.fd_desc1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                            Else
                                rpt.Add("Field     " & dr_d.fd_desc1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                            End If
                        Else
                            rpt.Add("Field     ", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        End If
                        rpt.Add(5)
                        ' County, township, range and section come from the farm row loaded before
                        ' the loop, found by farm and account.
                        dr_f = dt_farms.Rows.Find(New Object() {dr_m.bm_farm, dr_m.bm_account})
                        rpt.Add("County    " & dr_f.fm_county, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                        rpt.Add("Township  " & dr_f.fm_township, fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, True)
                        rpt.Add("Range     " & dr_f.fm_range, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                        rpt.Add("Section   " & dr_f.fm_section, fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, False)
                        ' The grid label is right-aligned at x = 750. An empty string is still
                        ' added when there is no grid so the row is closed.
                        If dr_m.bm_grid <> "" Then
                            rpt.Add("Grid:  " & dr_m.bm_grid, fCN10, Brushes.Black, 750, fCN10.GetHeight, jR, True)
                        Else
                            rpt.Add("", fCN10, Brushes.Black, 750, fCN10.GetHeight, jR, True)
                        End If

                    Else
                        ' Placeholder lines use the 12-point line height, which leaves a little
                        ' more room for writing.
                        rpt.Add("Farm       _________________", fCN10, Brushes.Black, 25, fCN12.GetHeight, jL, True)
                        rpt.Add("Field      _________________", fCN10, Brushes.Black, 25, fCN12.GetHeight, jL, True)
                        rpt.Add(5)
                        rpt.Add("County     _________________", fCN10, Brushes.Black, 25, fCN12.GetHeight, jL, False)
                        rpt.Add("Township   _________________", fCN10, Brushes.Black, 300, fCN12.GetHeight, jL, True)
                        rpt.Add("Range      _________________", fCN10, Brushes.Black, 25, fCN12.GetHeight, jL, False)
                        rpt.Add("Section    _________________", fCN10, Brushes.Black, 300, fCN12.GetHeight, jL, False)
                        If dr_m.bm_grid <> "" Then
                            rpt.Add("Grid:  " & dr_m.bm_grid, fCN10, Brushes.Black, 750, fCN10.GetHeight, jR, True)
                        Else
                            rpt.Add("", fCN10, Brushes.Black, 750, fCN10.GetHeight, jR, True)
                        End If
                    End If
                End If
                rpt.Add(5)
                rpt.Add("Crop      " & dr_m.bm_crop, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                ' When the blend has its own item, the acres value shares a row with the item code
                ' and description; otherwise the acres line ends its own row.
                If dr_m.bm_item <> Nothing Then
                    rpt.Add("Acres     " & dr_m.bm_acres, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    rpt.Add(String.Format("Blend Item: ({0}) {1}", dr_m.bm_item, Helpers.ItemDescription(dr_m.bm_item, 0)), fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, True)
                Else
                    rpt.Add("Acres     " & dr_m.bm_acres, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                End If
                If dr_m.bm_comments <> Nothing Then
                    rpt.Add(10)
                    rpt.Add("Blend Comments", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    rpt.Add(dr_m.bm_comments, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End If
                rpt.Add(10)

                ' Ranco sizing. rpmstotal becomes the largest bd_qty × ff_factor among F, A and R
                ' rows with non-zero quantity and a factor row. The factor table is refilled on
                ' each page.
                If My.Settings.BlendRanco Then
                    ta_factor.Fill(dt_factor)
                    For Each dr_s In dt_tank.Rows
                        If dr_s.bd_qty <> 0 Then
                            If dr_s.bd_code = "F" Or dr_s.bd_code = "A" Or dr_s.bd_code = "R" Then

                                dr_factor = dt_factor.Rows.Find(New Object() {dr_s.bd_item})
                                If dr_factor IsNot Nothing Then
                                    rlrate = dr_s.bd_qty * dr_factor.ff_factor
                                    If rlrate > rpmstotal Then
                                        rpmstotal = rlrate
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' Example: rpmstotal 300 with BlendRancoRPM 100 gives perrpm 3. Then lbs 600
                    ' gives pergallons 600 / 3 = 200. If BlendRancoPPM is 150, perrpm is raised to
                    ' 3 × 200 / 150 = 4.
                    perrpm = rpmstotal / My.Settings.BlendRancoRPM

                    ' When perrpm is zero the division is skipped, so pergallons keeps the value
                    ' it already had.
                    If perrpm <> 0 Then
                        pergallons = lbs / perrpm
                    End If

                    If pergallons > My.Settings.BlendRancoPPM Then
                        perrpm = perrpm * pergallons / My.Settings.BlendRancoPPM
                    End If

                End If

                ' bm_liquid = 1 selects the liquid layout in gallons; any other value selects the
                ' dry layout in tons and pounds.
                If dr_m.bm_liquid = 1 Then
                    For Each dr_s In dt_tank.Rows
                        Select Case dr_s.bd_code
                            Case "F"
                                blendgallons = blendgallons + (dr_s.bd_qty / ta_source.WeightPerGallon(dr_s.bd_item).Value)
                            Case "R"
                                blendgallons = blendgallons + (dr_s.bd_qty / ta_source.WeightPerGallon(dr_s.bd_item).Value)
                            Case "A"
                                blendgallons = blendgallons + unitfactor.Convert(dr_s.bd_us, "GAL", dr_s.bd_qty)
                        End Select
                    Next
                    ' bm_weight is treated as pounds per gallon. With 10,000 lbs at 10 lbs/gal
                    ' over 50 acres, Total GAL is 1,000 and GAL/Acre is 20.
                    rpt.Add("Weight/GAL", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    rpt.Add(FormatNumber(dr_m.bm_weight, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    rpt.Add("Total GAL", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, False)
                    rpt.Add(FormatNumber(dr_m.bm_qty / dr_m.bm_weight, 2), fCN10, Brushes.Black, 525, fCN10.GetHeight, jR, True)
                    rpt.Add("GAL/Acre", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    rpt.Add(FormatNumber(dr_m.bm_qty / dr_m.bm_weight / dr_m.bm_acres, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    rpt.Add("Total LBS", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, False)
                    rpt.Add(FormatNumber(dr_m.bm_qty, 2), fCN10, Brushes.Black, 525, fCN10.GetHeight, jR, True)
                Else
                    ' 2,000 pounds per ton: 10,000 lbs gives 5.00 TON, and over 50 acres gives 200
                    ' LBS/Acre.
                    rpt.Add("Density", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    rpt.Add(FormatNumber(dr_m.bm_weight, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    rpt.Add("Total TON", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, False)
                    rpt.Add(FormatNumber(dr_m.bm_qty / 2000, 2), fCN10, Brushes.Black, 525, fCN10.GetHeight, jR, True)
                    rpt.Add("LBS/Acre", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    rpt.Add(FormatNumber(dr_m.bm_qty / dr_m.bm_acres, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    rpt.Add("Total LBS", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, False)
                    rpt.Add(FormatNumber(dr_m.bm_qty, 2), fCN10, Brushes.Black, 525, fCN10.GetHeight, jR, True)

                    If My.Settings.BlendRanco Then
                        rpt.Add("MIN/BATCH", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                        ' MIN/BATCH is lbs divided by the pergallons value from the sizing step:
                        ' with the numbers above, 600 / 200 = 3.00.
                        rpt.Add(FormatNumber(lbs / pergallons, 2), fCN10b, Brushes.Black, 250, fCN10b.GetHeight, jR, True)
                    End If

                End If
                rpt.Add(10)
                If dr_m.bm_liquid = 1 Then
                    rpt.Add("GAL/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    ' Every per-batch figure is the whole-blend figure times this page's fraction.
                    ' With 10,000 lbs and f = 0.25, LBS/Batch shows 2,500.
                    rpt.Add(FormatNumber(dr_m.bm_qty / dr_m.bm_weight * f(nutrientfactor), 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    ' The page counter sits beside the first per-batch value: index 0 of a
                    ' three-element f prints "Page 1 of 3".
                    rpt.Add(String.Format("Page {0} of {1}", nutrientfactor + 1, UBound(f) + 1), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    rpt.Add("LBS/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    rpt.Add(FormatNumber(dr_m.bm_qty * f(nutrientfactor), 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    rpt.Add("Acres/Batch", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    rpt.Add(FormatNumber(dr_m.bm_acres * f(nutrientfactor), 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                Else
                    rpt.Add("TON/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    rpt.Add(FormatNumber(dr_m.bm_qty / 2000 * f(nutrientfactor), 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    rpt.Add(String.Format("Page {0} of {1}", nutrientfactor + 1, UBound(f) + 1), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    rpt.Add("LBS/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    rpt.Add(FormatNumber(dr_m.bm_qty * f(nutrientfactor), 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    rpt.Add("Acres/Batch", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    rpt.Add(FormatNumber(dr_m.bm_acres * f(nutrientfactor), 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                End If

                rpt.Add(5)
                ' Gray horizontal rule from x = 25 to x = 775 separating the totals from the
                ' product table.
                rpt.Add(Drawing.Pens.Gray, 25, 775, 0)
                rpt.Add(5)
                ' The Ranco table lists material, RPMs, rate per acre and total weight. The other
                ' table lists total, rate, this page's batch amount and a running cumulative
                ' weight.
                If My.Settings.BlendRanco Then
                    Dim hasFertilizer As Boolean
                    Dim hasChem As Boolean
                    Dim hasSrv As Boolean
                    rpt.Add("PRODUCT", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    rpt.Add("MATERIAL", fCN10b, Brushes.Black, 350, fCN10b.GetHeight, jR, False)
                    rpt.Add("RPMs", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
                    rpt.Add("RATE", fCN10b, Brushes.Black, 625, fCN10b.GetHeight, jR, False)
                    rpt.Add("TOTAL", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                    rpt.Add("DESCRIPTION", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    rpt.Add("", fCN10b, Brushes.Black, 350, fCN10b.GetHeight, jR, False)
                    rpt.Add("", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
                    rpt.Add("PER ACRE", fCN10b, Brushes.Black, 625, fCN10b.GetHeight, jR, False)
                    rpt.Add("WEIGHT", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                    rpt.Add(5)
                    rpt.Add(Drawing.Pens.Gray, 25, 775, 0)
                    rpt.Add(5)
                    ' Pre-scan so the CHEMICALS and SERVICES headings appear only when at least
                    ' one row of that group has a non-zero quantity. Code C is chemical; F, A and
                    ' R are the fertilizer group; any other code counts as a service.
                    For Each dr_s In dt_tank.Rows
                        If dr_s.bd_qty <> 0 Then
                            If dr_s.bd_code = "F" Or dr_s.bd_code = "A" Or dr_s.bd_code = "R" Then hasFertilizer = True
                            If dr_s.bd_code = "C" Then hasChem = True
                            If dr_s.bd_code <> "F" And dr_s.bd_code <> "C" And dr_s.bd_code <> "A" And dr_s.bd_code <> "R" Then hasSrv = True
                        End If
                    Next
                    ' Fertilizer-group rows print in table order. F and R rows are shown in their
                    ' own unit, and A rows are converted between units.
                    For Each dr_s In dt_tank.Rows
                        If dr_s.bd_code = "F" Or dr_s.bd_code = "A" Or dr_s.bd_code = "R" Then

                            If dr_s.bd_qty <> 0 Then
                                If dr_s.bd_code = "F" Or dr_s.bd_code = "R" Then
                                    unit = dr_s.bd_ua
                                    unitamt = 1
                                    ' For liquid blends, pounds are turned into gallons by
                                    ' dividing by the item's weight per gallon from item_source;
                                    ' .Value requires that weight to exist.
                                    If dr_m.bm_liquid = 1 Then
                                        unit = "GAL"
                                        unitamt = ta_source.WeightPerGallon(dr_s.bd_item).Value
                                    End If

                                    ' Items with no final_factor row show 0 in the RPMs column.
                                    dr_factor = dt_factor.Rows.Find(New Object() {dr_s.bd_item})
                                    If dr_factor IsNot Nothing Then
                                        rlrate = dr_factor.ff_factor
                                    Else
                                        rlrate = 0
                                    End If

                                    rpt.Add(Helpers.ItemDescription(dr_s.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                    rpt.Add(String.Format("{0}{1}", FormatNumber(dr_s.bd_qty / unitamt, 1), unit.PadLeft(4, " "c)), fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                    ' RPMs per item = qty × factor / perrpm. For example, 300 lbs
                                    ' with factor 1 and perrpm 4 gives 75.0.
                                    rpt.Add(FormatNumber(dr_s.bd_qty * rlrate / perrpm, 1), fCN12b, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                    rpt.Add(String.Format("{0}{1}", FormatNumber(dr_s.bd_rate / unitamt, 2), unit.PadLeft(4, " "c)), fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                                    rpt.Add(FormatNumber(dr_s.bd_qty / unitamt, 1), fCN12, Brushes.Black, 775, fCN12b.GetHeight, jR, True)

                                    ' EPA numbers, when the item has one, go on their own
                                    ' small-font line under the item.
                                    If ta_items.EPANumber(dr_s.bd_item).Length <> 0 Then
                                        rpt.Add(ta_items.EPANumber(dr_s.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                    End If
                                    rpt.Add(5)

                                End If
                                If dr_s.bd_code = "A" Then
                                    rpt.Add(Helpers.ItemDescription(dr_s.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                    ' A rows are stored in bd_ua and shown converted to bd_us,
                                    ' with the bd_us label. The rate column keeps the unconverted
                                    ' bd_ua value and label.
                                    rpt.Add(String.Format("{0}{1}", FormatNumber(unitfactor.Convert(dr_s.bd_ua, dr_s.bd_us, dr_s.bd_qty), 1), dr_s.bd_us.PadLeft(4, " "c)), fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                    rpt.Add("", fCN10b, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                    rpt.Add(String.Format("{0}{1}", FormatNumber(dr_s.bd_rate, 2), dr_s.bd_ua.PadLeft(4, " "c)), fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, True)

                                    If ta_items.EPANumber(dr_s.bd_item).Length <> 0 Then
                                        rpt.Add(ta_items.EPANumber(dr_s.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                    End If
                                    rpt.Add(5)
                                End If
                            End If
                        End If


                    Next
                    If hasChem Then
                        rpt.Add("--- CHEMICALS ---", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    End If
                    ' In the Ranco layout the chemical and service lists print on every page with
                    ' whole-blend quantities, not scaled by f.
                    For Each dr_s In dt_tank.Rows
                        If dr_s.bd_code = "C" Then
                            If dr_s.bd_qty <> 0 Then
                                rpt.Add(Helpers.ItemDescription(dr_s.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                rpt.Add(String.Format("{0}{1}", FormatNumber(unitfactor.Convert(dr_s.bd_ua, dr_s.bd_us, dr_s.bd_qty), 1), dr_s.bd_us.PadLeft(4, " "c)), fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                rpt.Add(String.Format("{0}{1}", FormatNumber(dr_s.bd_rate, 2), dr_s.bd_ua.PadLeft(4, " "c)), fCN10, Brushes.Black, 625, fCN12b.GetHeight, jR, True)

                                If ta_items.EPANumber(dr_s.bd_item).Length <> 0 Then
                                    rpt.Add(ta_items.EPANumber(dr_s.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                End If
                                rpt.Add(5)

                            End If
                        End If
                    Next
                    If hasSrv Then
                        rpt.Add("--- SERVICES ---", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    End If
                    For Each dr_s In dt_tank.Rows
                        If dr_s.bd_code <> "F" And dr_s.bd_code <> "C" And dr_s.bd_code <> "A" And dr_s.bd_code <> "R" Then
                            If dr_s.bd_qty <> 0 Then
                                rpt.Add(Helpers.ItemDescription(dr_s.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                ' Services show only a quantity and its unit, with no rate column.
                                rpt.Add(String.Format("{0}{1}", FormatNumber(dr_s.bd_qty, 1), dr_s.bd_us.PadLeft(4, " "c)), fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, True)
                                rpt.Add(5)

                            End If

                        End If
                    Next
                Else


                    ' Header for the non-Ranco table, used for both blend sheets and VRT work
                    ' orders.
                    rpt.Add("PRODUCT", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    rpt.Add("TOTAL", fCN10b, Brushes.Black, 350, fCN10b.GetHeight, jR, False)
                    rpt.Add("RATE", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
                    rpt.Add("MATERIAL", fCN10b, Brushes.Black, 625, fCN10b.GetHeight, jR, False)
                    rpt.Add("CUMULATIVE", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                    rpt.Add("DESCRIPTION", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    rpt.Add("UNITS", fCN10b, Brushes.Black, 350, fCN10b.GetHeight, jR, False)
                    rpt.Add("PER ACRE", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
                    rpt.Add("PER BATCH", fCN10b, Brushes.Black, 625, fCN10b.GetHeight, jR, False)
                    rpt.Add("WEIGHT", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                    rpt.Add(5)
                    rpt.Add(Drawing.Pens.Gray, 25, 775, 0)
                    rpt.Add(5)
                    ' These flags are computed the same way as in the Ranco branch; only hasChem
                    ' and hasSrv decide headings.
                    Dim hasFertilizer As Boolean
                    Dim hasChem As Boolean
                    Dim hasSrv As Boolean
                    For Each dr_s In dt_tank.Rows
                        If dr_s.bd_qty <> 0 Then
                            If dr_s.bd_code = "F" Or dr_s.bd_code = "A" Or dr_s.bd_code = "R" Then hasFertilizer = True
                            If dr_s.bd_code = "C" Then hasChem = True
                            If dr_s.bd_code <> "F" And dr_s.bd_code <> "C" And dr_s.bd_code <> "A" And dr_s.bd_code <> "R" Then hasSrv = True
                        End If
                    Next
                    For Each dr_s In dt_tank.Rows
                        If dr_s.bd_code = "F" Or dr_s.bd_code = "A" Or dr_s.bd_code = "R" Then

                            If dr_s.bd_qty <> 0 Then
                                If dr_s.bd_code = "F" Or dr_s.bd_code = "R" Then
                                    unit = dr_s.bd_ua
                                    unitamt = 1
                                    If dr_m.bm_liquid = 1 Then
                                        unit = "GAL"
                                        unitamt = ta_source.WeightPerGallon(dr_s.bd_item).Value

                                    End If
                                    ' Running total of this page's batch pounds over F and R rows
                                    ' in table order. Rows of 3,000 and 1,000 lbs with f = 0.5
                                    ' show 1,500 then 2,000. A rows do not add to it.
                                    cumLBS += dr_s.bd_qty * f(nutrientfactor)
                                    rpt.Add(Helpers.ItemDescription(dr_s.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                    rpt.Add(String.Format("{0}{1}", FormatNumber(dr_s.bd_qty / unitamt, 1), unit.PadLeft(4, " "c)), fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                    ' A VRT blend has no single per-acre rate, so the rate cell
                                    ' says "VRT" and the cumulative cell is left blank.
                                    If dr_m.bm_vrt Then
                                        rpt.Add("VRT", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                    Else
                                        rpt.Add(String.Format("{0}{1}", FormatNumber(dr_s.bd_rate / unitamt, 2), unit.PadLeft(4, " "c)), fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                    End If
                                    ' Batch material = qty × f ÷ unitamt. A liquid item of 2,000
                                    ' lbs at 10 lbs/gal with f = 0.5 shows 100.00 GAL.
                                    rpt.Add(String.Format("{0}{1}", FormatNumber(dr_s.bd_qty * f(nutrientfactor) / unitamt, 2), unit.PadLeft(4, " "c)), fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                                    If dr_m.bm_vrt Then
                                        rpt.Add("", fCN12b, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                                    Else
                                        rpt.Add(String.Format("{0}{1}", FormatNumber(cumLBS, 2), "LBS".PadLeft(4, " "c)), fCN12b, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                                    End If
                                    If ta_items.EPANumber(dr_s.bd_item).Length <> 0 Then
                                        rpt.Add(ta_items.EPANumber(dr_s.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                    End If
                                    rpt.Add(5)
                                End If
                                If dr_s.bd_code = "A" Then
                                    rpt.Add(Helpers.ItemDescription(dr_s.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                    rpt.Add(String.Format("{0}{1}", FormatNumber(unitfactor.Convert(dr_s.bd_ua, dr_s.bd_us, dr_s.bd_qty), 1), dr_s.bd_us.PadLeft(4, " "c)), fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                    If dr_m.bm_vrt Then
                                        rpt.Add("", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                    Else
                                        rpt.Add(String.Format("{0}{1}", FormatNumber(dr_s.bd_rate, 2), dr_s.bd_ua.PadLeft(4, " "c)), fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                    End If
                                    ' For A rows the batch amount is the converted total times
                                    ' this page's fraction. This is the row's last cell, so it
                                    ' ends the line.
                                    rpt.Add(String.Format("{0}{1}", FormatNumber(unitfactor.Convert(dr_s.bd_ua, dr_s.bd_us, dr_s.bd_qty) * f(nutrientfactor), 2), dr_s.bd_us.PadLeft(4, " "c)), fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, True)

                                    If ta_items.EPANumber(dr_s.bd_item).Length <> 0 Then
                                        rpt.Add(ta_items.EPANumber(dr_s.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                    End If
                                    rpt.Add(5)
                                End If
                            End If
                        End If


                    Next
                    ' In this layout chemicals and services are listed once, on the first page
                    ' only, and with whole-blend quantities.
                    If nutrientfactor = 0 Then
                        If hasChem Then
                            rpt.Add("--- CHEMICALS ---", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                        End If
                        For Each dr_s In dt_tank.Rows
                            If dr_s.bd_code = "C" Then
                                If dr_s.bd_qty <> 0 Then
                                    rpt.Add(Helpers.ItemDescription(dr_s.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                    rpt.Add(String.Format("{0}{1}", FormatNumber(unitfactor.Convert(dr_s.bd_ua, dr_s.bd_us, dr_s.bd_qty), 1), dr_s.bd_us.PadLeft(4, " "c)), fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                    ' The VRT branch still ends the row with True so the next item
                                    ' starts on a new line.
                                    If dr_m.bm_vrt Then
                                        rpt.Add("", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, True)
                                    Else
                                        rpt.Add(String.Format("{0}{1}", FormatNumber(dr_s.bd_rate, 2), dr_s.bd_ua.PadLeft(4, " "c)), fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, True)
                                    End If
                                    If ta_items.EPANumber(dr_s.bd_item).Length <> 0 Then
                                        rpt.Add(ta_items.EPANumber(dr_s.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                    End If
                                    rpt.Add(5)

                                End If
                            End If
                        Next
                        If hasSrv Then
                            rpt.Add("--- SERVICES ---", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                        End If
                        For Each dr_s In dt_tank.Rows
                            If dr_s.bd_code <> "F" And dr_s.bd_code <> "C" And dr_s.bd_code <> "A" And dr_s.bd_code <> "R" Then
                                If dr_s.bd_qty <> 0 Then
                                    rpt.Add(Helpers.ItemDescription(dr_s.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                    rpt.Add(String.Format("{0}{1}", FormatNumber(dr_s.bd_qty, 1), dr_s.bd_us.PadLeft(4, " "c)), fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, True)
                                    rpt.Add(5)

                                End If

                            End If
                        Next
                    End If
                End If

                rpt.Add(Drawing.Pens.Gray, 25, 775, 0)
                rpt.Add(15)
                ' The analysis is fed every F and R row's item and pounds plus its nutrient type
                ' and requested amount, then calculated against the blend's total pounds. It is
                ' computed even when the block is not printed.
                Dim AnalysisUtil As New Analysis(dt_source)
                For Each dr_s In dt_tank.Rows
                    If dr_s.bd_code = "F" Or dr_s.bd_code = "R" Then
                        AnalysisUtil.AddNutrient(dr_s.bd_item, dr_s.bd_qty)
                        AnalysisUtil.AddRec(dr_s.bd_type, dr_s.bd_requested)
                    End If
                Next
                AnalysisUtil.Calculate(dr_m.bm_qty)
                ' The analysis table is printed only when the caller allows it and the blend is
                ' not VRT.
                If noGA = False And Not dr_m.bm_vrt Then
                    rpt.Add(10)
                    rpt.Add(Drawing.Pens.Gray, 25, 775, 0)
                    rpt.Add(5)
                    ' Eleven nutrient columns spaced 50 units apart from x = 275 to x = 775. The
                    ' header, analysis and recommendation rows all use these positions.
                    rpt.Add("N", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jR, False)
                    rpt.Add("P", fCN10b, Brushes.Black, 325, fCN10b.GetHeight, jR, False)
                    rpt.Add("K", fCN10b, Brushes.Black, 375, fCN10b.GetHeight, jR, False)
                    rpt.Add("B", fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jR, False)
                    rpt.Add("Ca", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
                    rpt.Add("Cu", fCN10b, Brushes.Black, 525, fCN10b.GetHeight, jR, False)
                    rpt.Add("Fe", fCN10b, Brushes.Black, 575, fCN10b.GetHeight, jR, False)
                    rpt.Add("Mg", fCN10b, Brushes.Black, 625, fCN10b.GetHeight, jR, False)
                    rpt.Add("Mn", fCN10b, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
                    rpt.Add("S", fCN10b, Brushes.Black, 725, fCN10b.GetHeight, jR, False)
                    rpt.Add("Zn", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                    rpt.Add(5)
                    rpt.Add(Drawing.Pens.Gray, 25, 775, 0)
                    rpt.Add(5)
                    rpt.Add("Guaranteed Analysis", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    ' Analysis values are fractions scaled to percent, so 0.105 prints as 10.5.
                    ' Recommendation values print unscaled.
                    rpt.Add(FormatNumber(AnalysisUtil.N * 100, 1), fCN10, Brushes.Black, 275, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.P * 100, 1), fCN10, Brushes.Black, 325, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.K * 100, 1), fCN10, Brushes.Black, 375, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.B * 100, 1), fCN10, Brushes.Black, 425, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.CA * 100, 1), fCN10, Brushes.Black, 475, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.CU * 100, 1), fCN10, Brushes.Black, 525, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.FE * 100, 1), fCN10, Brushes.Black, 575, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.MG * 100, 1), fCN10, Brushes.Black, 625, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.MN * 100, 1), fCN10, Brushes.Black, 675, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.S * 100, 1), fCN10, Brushes.Black, 725, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.ZN * 100, 1), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    rpt.Add("Recommendation", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    rpt.Add(FormatNumber(AnalysisUtil.Nrec, 1), fCN10, Brushes.Black, 275, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.Prec, 1), fCN10, Brushes.Black, 325, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.Krec, 1), fCN10, Brushes.Black, 375, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.Brec, 1), fCN10, Brushes.Black, 425, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.CArec, 1), fCN10, Brushes.Black, 475, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.CUrec, 1), fCN10, Brushes.Black, 525, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.FErec, 1), fCN10, Brushes.Black, 575, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.MGrec, 1), fCN10, Brushes.Black, 625, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.MNrec, 1), fCN10, Brushes.Black, 675, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.Srec, 1), fCN10, Brushes.Black, 725, fCN10.GetHeight, jR, False)
                    rpt.Add(FormatNumber(AnalysisUtil.ZNrec, 1), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    rpt.Add(5)
                    rpt.Add(Drawing.Pens.Gray, 25, 775, 0)
                    rpt.Add(25)
                End If
                ' Looks up the "derived from" text by the master's formula number. If no row
                ' matches, the section is skipped.
                dr_derived = dt_deriv.Rows.Find(New Object() {formula})
                If dr_derived IsNot Nothing Then
                    With dr_derived
                        ' The heading prints only when at least one of the ten slots has text; the
                        ' loop below then prints just the non-empty slots, in order.
                        If .fr_derived01 <> Nothing Or .fr_derived02 <> Nothing Or .fr_derived03 <> Nothing Or .fr_derived04 <> Nothing Or .fr_derived05 <> Nothing Or .fr_derived06 <> Nothing Or .fr_derived07 <> Nothing Or .fr_derived08 <> Nothing Or .fr_derived09 <> Nothing Or .fr_derived10 <> Nothing Then
                            rpt.Add("DERIVED FROM", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                            If .fr_derived01 <> Nothing Then rpt.Add(.fr_derived01, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                            If .fr_derived02 <> Nothing Then rpt.Add(.fr_derived02, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                            If .fr_derived03 <> Nothing Then rpt.Add(.fr_derived03, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                            If .fr_derived04 <> Nothing Then rpt.Add(.fr_derived04, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                            If .fr_derived05 <> Nothing Then rpt.Add(.fr_derived05, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                            If .fr_derived06 <> Nothing Then rpt.Add(.fr_derived06, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                            If .fr_derived07 <> Nothing Then rpt.Add(.fr_derived07, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                            If .fr_derived08 <> Nothing Then rpt.Add(.fr_derived08, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                            If .fr_derived09 <> Nothing Then rpt.Add(.fr_derived09, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                            If .fr_derived10 <> Nothing Then rpt.Add(.fr_derived10, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                            rpt.Add(15)
                        End If

                    End With
                End If

                ' Box height grows in steps of 16 for about every 85 characters. For example, 200
                ' characters falls in 171–255 and gets 48, and 300 characters gets 64. The text is
                ' wrapped in a 750-wide box.
                If dr_m.bm_comment1 <> Nothing Then
                    Select Case dr_m.bm_comment1.Length
                        Case Is > 255
                            sz = 4 * 16
                        Case 171 To 255
                            sz = 3 * 16
                        Case 86 To 170
                            sz = 2 * 16
                        Case Is <= 85
                            sz = 16
                    End Select

                    rpt.Add(dr_m.bm_comment1, fCN10b, Brushes.Black, 25, 750, sz, jL)
                    rpt.Add(5)
                End If
                ' The same sizing is applied to the fourth comment field.
                If dr_m.bm_comment4 <> Nothing Then
                    Select Case dr_m.bm_comment4.Length
                        Case Is > 255
                            sz = 4 * 16
                        Case 171 To 255
                            sz = 3 * 16
                        Case 86 To 170
                            sz = 2 * 16
                        Case Is <= 85
                            sz = 16
                    End Select
                    rpt.Add(dr_m.bm_comment4, fCN10b, Brushes.Black, 25, 750, sz, jL)
                    rpt.Add(5)
                End If
                ' Applicator and notification fill-in lines are skipped when the
                ' AgronomyNoPrintBlendApplicator setting is on.
                If My.Settings.AgronomyNoPrintBlendApplicator = False Then
                    rpt.Add(15)
                    rpt.Add("Applicator Lic# __________________  Time ___:___ AM/PM  LBS HAULED _____________  WIND DIR. _____  VEL. _____", fCN8, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    rpt.Add(5)
                    rpt.Add("WPS Notification Date  ___/___/___  Time ___:___ AM/PM  CONTACT NAME _______________  REC. BY _______________", fCN8, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End If


                rpt.Add(15)
                ' A signature line ends every page.
                rpt.Add("Signed: ____________________________________  Date: ______________ ", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)


                ' The copy count is parsed from the TextBlendCopy box for each page. Text that is
                ' not a number makes CInt throw, which stops printing at that page.
                rpt.Print(CInt(TextBlendCopy.Text), False, printer, False, False)
            Next
        Catch ex As Exception
            ' Any failure while loading, building or printing is passed to ShowEx rather than to
            ' the caller.
            ShowEx(ex, True, Nothing)
        Finally
            ' The data tables and adapters are disposed whether or not printing succeeded.
            dt_source.Dispose()
            dt_tank.Dispose()
            dt_mast.Dispose()
            dt_farms.Dispose()
            dt_field.Dispose()
            dt_factor.Dispose()
            dt_deriv.Dispose()

            ta_tank.Dispose()
            ta_mast.Dispose()
            ta_farms.Dispose()
            ta_field.Dispose()
            ta_source.Dispose()
            ta_items.Dispose()
            ta_split.Dispose()
            ta_factor.Dispose()
            ta_deriv.Dispose()

            ' The local references are cleared after disposal.
            rpt = Nothing
            comp = Nothing
            acctInfo = Nothing
            unitfactor = Nothing

        End Try
    End Sub
End Class
