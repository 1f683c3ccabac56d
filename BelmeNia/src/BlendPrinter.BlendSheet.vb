' Builds and prints a blend sheet, or a VRT application work order, for one blend of one account.
' It loads the blend master and detail rows plus farm, field, item, final-factor and
' derived-formula tables through typed table adapters. It then appends text, images and rules to a
' Document from top to bottom and prints it to the named printer. The sheet runs from the company
' and customer header, location and acreage, through totals, a per-batch product table and a batch
' checklist, to the nutrient analysis, DERIVED FROM lines, comments, a location disclaimer and
' signature lines. My.Settings flags and class fields (lbs, weight, root, acct, pg and ep) decide
' which branches run and feed the arithmetic. All work sits in one Try: a failed lookup or
' conversion before the Print call reports through ShowEx and nothing prints, and Finally disposes
' the tables and adapters.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Partial Public Class BlendPrinter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The blend and account parameters together select one blend_master row and its detail rows.
    ''' When noGA is True the nutrient-analysis table is left out. The printer name is passed
    ''' unchanged to Document.Print. Nothing is returned: the only results are the printed sheet or
    ''' a ShowEx report.
    ''' </summary>
    Private Sub PrintBSE(ByVal blend As Long, ByVal account As Long, ByVal batchsize As Integer, ByVal noGA As Boolean, ByVal printer As String)
        ' batches starts as bm_batches, with zero forced to 1, and passes through RoundUp. It is
        ' then the divisor for every per-batch figure and the count for the checklist loop. In the
        ' ep = 1 layout it is reduced by one, so it counts only the full batches.
        Dim batches As Double
        ' In the ep = 1 layout, FullFraction is the share of the blend carried by the full batches
        ' and wgt is the share left for the remainder batch. Both come from the same total, so
        ' FullFraction + wgt = 1. For example, 10000 of 12000 lbs gives 0.8333 and 0.1667.
        Dim FullFraction As Double
        Dim wgt As Double
        ' BatchGal is the gallon figure for each full batch. FertGal is the gallon total of the
        ' liquid detail rows. The remainder batch shows FertGal minus BatchGal times the
        ' full-batch count.
        Dim BatchGal As Double
        Dim FertGal As Double
        ' FertLBS is the running total printed in the CUMULATIVE WEIGHT column. It grows row by
        ' row down a product table. It is set back to zero before the remainder-batch table so
        ' that table starts its own total.
        Dim FertLBS As Double

        ' These flags are set by a prescan of the detail rows with a nonzero quantity and are only
        ' ever set to True. CHMonFile and SVconFile decide whether the CHEMICALS and SERVICES
        ' headings print, so an empty section gets no heading.
        Dim DBonFile As Boolean
        Dim CHMonFile As Boolean
        Dim SVconFile As Boolean
        ' converter turns detail quantities between the unit codes stored on each row (bd_ua and
        ' bd_us) and into GAL. Each Convert call passes two unit codes followed by the amount.
        Dim converter As New UnitConversion
        ' formula is copied from bm_formula once the master row is found. Near the end it is the
        ' key into formula_derived for the DERIVED FROM lines.
        Dim formula As Integer
        ' These three values are only computed when My.Settings.BlendRanco is True. ranco_factor
        ' first holds the largest quantity-times-factor product over the F and A rows. ranco_liq
        ' becomes the printed MIN/BATCH figure, and ranco_lbsacre is the ratio lbs / ranco_liq
        ' used to cap it.
        Dim ranco_liq As Double
        Dim ranco_factor As Double
        Dim ranco_lbsacre As Double

        ' Every section below walks this same table again. Row order in the table therefore sets
        ' the print order within each section.
        Dim dtbdetail As New data.blend_detailDataTable

        Dim dtbmaster As New data.blend_masterDataTable
        Dim dtfarm As New data.farm_masterDataTable
        Dim dtfield As New data.field_masterDataTable
        Dim dtfinal_factor As New data.final_factorDataTable
        Dim dtitem As New data.item_sourceDataTable
        Dim dtformula_derived As New data.formula_derivedDataTable

        ' The adapters are declared before the Try so the Finally block can dispose them whether
        ' or not the body finishes.
        Dim tbadtl As New dataTableAdapters.blend_detailTableAdapter
        Dim tbamast As New dataTableAdapters.blend_masterTableAdapter
        Dim tbafarm As New dataTableAdapters.farm_masterTableAdapter
        Dim tbafield As New dataTableAdapters.field_masterTableAdapter
        Dim tbaitem As New dataTableAdapters.item_sourceTableAdapter
        Dim tbaitem_master As New dataTableAdapters.item_masterTableAdapter
        Dim tbasplits_master As New dataTableAdapters.splits_masterTableAdapter
        Dim tbafinal_factor As New dataTableAdapters.final_factorTableAdapter
        Dim tbaformula_derived As New dataTableAdapters.formula_derivedTableAdapter
        Dim tbaImage As New dataTableAdapters.field_imagesTableAdapter

        ' The shared alignment objects are set on each call. Every later Add that passes jL, jC or
        ' jR then gets near, centred or far alignment.
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        Dim r As data.blend_detailRow
        Dim row As data.blend_masterRow
        Dim rowfarm As data.farm_masterRow
        Dim rowfield As data.field_masterRow
        Dim rowfinal_factor As data.final_factorRow
        Dim rowderived As data.formula_derivedRow
        Dim doc As Document
        Dim company As CompanyHeader
        Dim customer As AccountInfo

        Try
            ' Master and detail are filled for the same blend and account pair.
            ' DataTable.Rows.Find below needs the master table's primary key to be exactly (blend,
            ' account), in that column order.
            tbamast.Fill_Blend_Account(dtbmaster, blend, account)
            tbadtl.Fill_Blend_Account(dtbdetail, blend, account)

            ' Farms are loaded for the whole account, and items and formula_derived rows are
            ' loaded in full. The keyed lookups further down then search these in-memory tables.
            tbafarm.Fill_Account(dtfarm, account)
            tbaitem.Fill(dtitem)

            tbaformula_derived.Fill(dtformula_derived)

            ' Rows.Find returns Nothing when no master row matches. The next line then throws, and
            ' the Catch reports it before any page is printed.
            row = dtbmaster.Rows.Find(New Object() {blend, account})

            formula = row.bm_formula

            doc = New Document

            ' A nonzero bm_vrt changes only the title here. Later, the same flag replaces per-acre
            ' rates with VRT or a blank and drops the cumulative weights.
            If row.bm_vrt <> 0 Then
                doc.Add("VRT APPLICATION WORKORDER", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            Else
                doc.Add("FERTILIZER BLEND SHEET", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            End If

            doc.Add(5)


            ' The image lookup uses the acct field, not the account parameter, and FieldImage is
            ' queried twice with the same arguments. A non-empty result is treated as a file name
            ' and joined under root\acct\ to form the image path.
            If tbaImage.FieldImage(acct, row.bm_farm, row.bm_field, 0) <> Nothing Then
                doc.AddImage($"{root}\{acct}\{tbaImage.FieldImage(acct, row.bm_farm, row.bm_field, 0)}", 575, 120, 200, 120)
            End If


            ' VB string comparison treats Nothing as an empty string, so this branch runs only
            ' when LogoPath is non-empty. With a logo, the company block stacks down the left and
            ' the Order # and Date lines drop beside the customer block. Without a logo, they sit
            ' beside the company name.
            If My.Settings.LogoPath <> Nothing Then
                doc.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)

                ' Company details come from CompanyHeader(0). Each optional line prints only when
                ' it is non-empty, so a missing field leaves no blank row.
                company = New CompanyHeader(0)
                With company
                    doc.Add(.Name, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    If .Location <> Nothing Then doc.Add(.Location, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address1 <> Nothing Then doc.Add(.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address2 <> Nothing Then doc.Add(.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    ' The outer Trim removes only the ends of the joined text. For example, City
                    ' "Ames", State "" and Zip "50010" prints "Ames  50010" with two spaces, while
                    ' an empty City gives "IA 50010".
                    If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then doc.Add(Trim(.City & " " & .State & " " & .Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Phone <> Nothing Then doc.Add(.Phone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End With
                doc.Add(15)
                ' The customer record is built from the account parameter, and the following lines
                ' print its name and address under the company block.
                customer = New AccountInfo(account)

                ' A call ending in False is followed by more calls for the same row, and the call
                ' ending in True closes it. Here Account #, Order # and the order number share one
                ' row.
                doc.Add("Account #" & account, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                doc.Add("Order #", fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, False)
                ' A non-blank pick number is appended in parentheses. For example, blend 1042 with
                ' bm_pickno "A7 " prints 1042(A7). Trim is called directly on the column, so a
                ' DBNull value would throw on access.
                If row.bm_pickno.Trim <> "" Then
                    doc.Add(blend & "(" & row.bm_pickno.Trim & ")", fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                Else
                    doc.Add(blend, fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                End If
                ' CompanyName takes priority. Otherwise the trimmed first and last names are
                ' joined, and the outer Trim drops the separating space when either one is empty.
                If customer.CompanyName <> Nothing Then
                    doc.Add(customer.CompanyName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                Else
                    doc.Add(Trim(customer.FirstName.Trim & " " & customer.LastName.Trim), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                End If
                doc.Add("Date", fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, False)
                ' The order date prints as a zero-padded month and day with a four-digit year.
                doc.Add(row.bm_orderdate.ToString("MM/dd/yyyy"), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                If customer.Address1 <> Nothing Then doc.Add(customer.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If customer.Address2 <> Nothing Then doc.Add(customer.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If customer.City <> Nothing Or customer.State <> Nothing Or customer.Zip <> Nothing Then doc.Add(Trim(customer.City & " " & customer.State & " " & customer.Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                ' A nonzero split number adds two lines: the split number, and its description
                ' looked up in splits_master.
                If row.bm_split <> 0 Then
                    doc.Add(5)
                    doc.Add("Split #" & row.bm_split, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    doc.Add(tbasplits_master.SplitDescription(row.bm_split), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                End If
            Else
                ' Without a logo, the company name, Order # and order number share the first row.
                ' Date and its value take the second row, before the company address lines.
                company = New CompanyHeader(0)
                With company
                    doc.Add(.Name, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    doc.Add("Order #", fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, False)
                    If row.bm_pickno.Trim <> "" Then
                        doc.Add(blend & "(" & row.bm_pickno.Trim & ")", fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    Else
                        doc.Add(blend, fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    End If
                    doc.Add("Date", fCN10, Brushes.Black, 500, fCN10.GetHeight, jL, False)
                    doc.Add(row.bm_orderdate.ToString("MM/dd/yyyy"), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    If .Location <> Nothing Then doc.Add(.Location, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address1 <> Nothing Then doc.Add(.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address2 <> Nothing Then doc.Add(.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then doc.Add(Trim(.City & " " & .State & " " & .Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Phone <> Nothing Then doc.Add(.Phone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End With
                doc.Add(15)
                customer = New AccountInfo(account)

                ' Account # ends its own row here because Order # and Date were already printed
                ' beside the company name.
                doc.Add("Account #" & account, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If customer.CompanyName <> Nothing Then
                    doc.Add(customer.CompanyName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                Else
                    doc.Add(Trim(customer.FirstName.Trim & " " & customer.LastName.Trim), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                End If
                If customer.Address1 <> Nothing Then doc.Add(customer.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If customer.Address2 <> Nothing Then doc.Add(customer.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If customer.City <> Nothing Or customer.State <> Nothing Or customer.Zip <> Nothing Then doc.Add(Trim(customer.City & " " & customer.State & " " & customer.Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If row.bm_split <> 0 Then
                    doc.Add(5)
                    doc.Add("Split #" & row.bm_split, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    doc.Add(tbasplits_master.SplitDescription(row.bm_split), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                End If
            End If

            doc.Add(10)

            ' When AgronomyNoPrintFarmFieldHeader is True, the whole location block is skipped:
            ' farm, field, county, township, range, section and grid.
            If My.Settings.AgronomyNoPrintFarmFieldHeader = False Then
                ' bm_farm is compared with Nothing, which VB reads as the type's default value. A
                ' blend with no farm falls to the Else branch, which prints underscore lines for
                ' hand entry.
                If row.bm_farm <> Nothing Then
                    ' BlendPrintFarmFieldID puts the raw farm ID before the farm description
                    ' looked up by FarmDesc for this farm and the blend's account.
                    If My.Settings.BlendPrintFarmFieldID Then
                        doc.Add("Farm      " & row.bm_farm & " " & tbafarm.FarmDesc(row.bm_farm, row.bm_account), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    Else
                        doc.Add("Farm      " & tbafarm.FarmDesc(row.bm_farm, row.bm_account), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If
                    If row.bm_field <> Nothing Then
                        ' Fields are loaded only for this account and farm. The Find key order
                        ' (field, farm, account) must match the table's primary-key column order,
                        ' or the lookup will not match.
                        tbafield.Fill_Account_Farm(dtfield, row.bm_account, row.bm_farm)
                        rowfield = dtfield.Rows.Find(New Object() {row.bm_field, row.bm_farm, row.bm_account})
                        If My.Settings.BlendPrintFarmFieldID Then
                            doc.Add("Field     " & row.bm_field & " " & rowfield.fd_desc1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        Else
                            doc.Add("Field     " & rowfield.fd_desc1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        End If
                    Else
                        doc.Add("Field     ", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If
                    doc.Add(5)
                    ' The farm row comes from dtfarm, which was filled for the whole account. Its
                    ' key is (farm, account), and it supplies county, township, range and section.
                    rowfarm = dtfarm.Rows.Find(New Object() {row.bm_farm, row.bm_account})
                    doc.Add("County    " & rowfarm.fm_county, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    doc.Add("Township  " & rowfarm.fm_township, fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, True)
                    doc.Add("Range     " & rowfarm.fm_range, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    doc.Add("Section   " & rowfarm.fm_section, fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, False)
                    ' Grid text goes right-aligned at x 750 to close the Section row. When there
                    ' is no grid, an empty string still closes that row.
                    If row.bm_grid <> "" Then
                        doc.Add("Grid:  " & row.bm_grid, fCN10, Brushes.Black, 750, fCN10.GetHeight, jR, True)
                    Else
                        doc.Add("", fCN10, Brushes.Black, 750, fCN10.GetHeight, jR, True)
                    End If
                Else
                    ' These hand-entry lines draw in fCN10 but pass fCN12.GetHeight as the row
                    ' height.
                    doc.Add("Farm       _________________", fCN10, Brushes.Black, 25, fCN12.GetHeight, jL, True)
                    doc.Add("Field      _________________", fCN10, Brushes.Black, 25, fCN12.GetHeight, jL, True)
                    doc.Add(5)
                    doc.Add("County     _________________", fCN10, Brushes.Black, 25, fCN12.GetHeight, jL, False)
                    doc.Add("Township   _________________", fCN10, Brushes.Black, 300, fCN12.GetHeight, jL, True)
                    doc.Add("Range      _________________", fCN10, Brushes.Black, 25, fCN12.GetHeight, jL, False)
                    doc.Add("Section    _________________", fCN10, Brushes.Black, 300, fCN12.GetHeight, jL, False)
                    If row.bm_grid <> "" Then
                        doc.Add("Grid:  " & row.bm_grid, fCN10, Brushes.Black, 750, fCN10.GetHeight, jR, True)
                    Else
                        doc.Add("", fCN10, Brushes.Black, 750, fCN10.GetHeight, jR, True)
                    End If
                End If
            End If

            doc.Add(5)

            ' Crop always prints on its own row. Acres shares its row with the blend item only
            ' when bm_item is set.
            doc.Add("Crop      " & row.bm_crop, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            If row.bm_item <> Nothing Then
                doc.Add("Acres     " & row.bm_acres, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                ' The blend item prints as its ID in parentheses followed by ItemDescription,
                ' starting at x 300 on the Acres row.
                doc.Add($"Blend Item: ({row.bm_item}) {ItemDescription(row.bm_item, 0)}", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, True)
            Else

                doc.Add("Acres     " & row.bm_acres, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
            End If

            ' Blend comments get a bold heading and the comment text. The text is drawn in fCN10b
            ' but with fCN10's height.
            If row.bm_comments <> Nothing Then
                doc.Add(10)
                doc.Add("Blend Comments", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                doc.Add(row.bm_comments, fCN10b, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            End If

            doc.Add(10)

            ' The Ranco figures must be computed before the totals block, because MIN/BATCH prints
            ' there and the RPM column later divides by ranco_liq. final_factor is filled only
            ' here, and the Ranco product table is drawn only when this same setting is on, so its
            ' lookups always find a filled table.
            If My.Settings.BlendRanco Then
                tbafinal_factor.Fill(dtfinal_factor)
                For Each r In dtbdetail.Rows
                    ' Rows with zero quantity are skipped, and so are F or A rows with no
                    ' final_factor entry. Neither can raise the maximum.
                    If r.bd_qty = 0 Then Continue For
                    If r.bd_code = "F" Or r.bd_code = "A" Then
                        rowfinal_factor = dtfinal_factor.Rows.Find(New Object() {r.bd_item})
                        If rowfinal_factor Is Nothing Then Continue For
                        ' For example, rows of 2000 lbs at factor 0.3 and 1500 lbs at factor 0.5
                        ' give 600 and 750, so ranco_factor ends at 750.
                        Dim itemlbs As Double = r.bd_qty * rowfinal_factor.ff_factor
                        If itemlbs > ranco_factor Then ranco_factor = itemlbs
                    End If
                Next

                ' With ranco_factor 750 and BlendRancoRPM 100, ranco_liq is 7.5. With lbs 3000,
                ' ranco_lbsacre is 3000 / 7.5 = 400. If ranco_liq is zero, ranco_lbsacre stays 0
                ' and the later divisions by it are skipped.
                ranco_liq = ranco_factor / My.Settings.BlendRancoRPM
                If ranco_liq <> 0 Then ranco_lbsacre = lbs / ranco_liq
                ' If the ratio exceeds BlendRancoPPM, ranco_liq is scaled up so that lbs /
                ' ranco_liq equals the PPM limit. For example, ratio 400 with PPM 320 gives 7.5 ×
                ' 400 / 320 = 9.375, and 3000 / 9.375 = 320. When the ratio is at or under the
                ' limit, ranco_liq keeps its earlier value.
                If ranco_lbsacre > My.Settings.BlendRancoPPM Then
                    ranco_liq = ranco_liq * ranco_lbsacre / My.Settings.BlendRancoPPM
                ElseIf ranco_lbsacre <> 0 Then
                    ranco_liq = lbs / ranco_lbsacre
                End If
            End If

            ' For liquid blends, FertGal adds up gallons over the detail rows. F and R pounds are
            ' divided by the item's weight per gallon, and A rows go through the converter from
            ' bd_us to GAL. FertGal is used only in the remainder batch of the ep = 1 layout.
            If row.bm_liquid = 1 Then
                For Each r In dtbdetail.Rows
                    Select Case r.bd_code
                        Case Is = "F"
                            ' An item with no WeightPerGallon value makes .Value throw, which
                            ' aborts the sheet through the Catch.
                            FertGal = FertGal + (r.bd_qty / tbaitem.WeightPerGallon(r.bd_item).Value)
                        Case Is = "R"
                            FertGal = FertGal + (r.bd_qty / tbaitem.WeightPerGallon(r.bd_item).Value)
                        Case Is = "A"
                            FertGal += converter.Convert(r.bd_us, "GAL", r.bd_qty)
                    End Select
                Next
                ' Liquid totals divide bm_qty by bm_weight. For example, 12000 lbs at 11.5 lbs/gal
                ' is 1043.48 GAL, and over 80 acres that is 13.04 GAL/Acre. A zero bm_weight or
                ' bm_acres gives an infinite or NaN value rather than an error, because these are
                ' Double divisions.
                doc.Add("Weight/GAL", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                doc.Add(FormatNumber(row.bm_weight, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                doc.Add("Total GAL", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, False)
                doc.Add(FormatNumber((row.bm_qty / row.bm_weight), 2), fCN10, Brushes.Black, 525, fCN10.GetHeight, jR, True)
                doc.Add("GAL/Acre", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                doc.Add(FormatNumber(row.bm_qty / row.bm_weight / row.bm_acres, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                doc.Add("Total LBS", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, False)
                doc.Add(FormatNumber(row.bm_qty, 2), fCN10, Brushes.Black, 525, fCN10.GetHeight, jR, True)
            Else
                ' Dry totals: 12000 lbs prints as 6.00 TON (÷ 2000) and, over 80 acres, 150.00
                ' LBS/Acre. bm_weight is shown under the Density label.
                doc.Add("Density", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                doc.Add(FormatNumber(row.bm_weight, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                doc.Add("Total TON", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, False)
                doc.Add(FormatNumber(row.bm_qty / 2000, 2), fCN10, Brushes.Black, 525, fCN10.GetHeight, jR, True)
                doc.Add("LBS/Acre", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                doc.Add(FormatNumber(row.bm_qty / row.bm_acres, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                doc.Add("Total LBS", fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, False)
                doc.Add(FormatNumber(row.bm_qty, 2), fCN10, Brushes.Black, 525, fCN10.GetHeight, jR, True)
                ' MIN/BATCH appears only for dry blends with Ranco on. It shows the capped
                ' ranco_liq from above.
                If My.Settings.BlendRanco = True Then
                    doc.Add("MIN/BATCH", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    doc.Add(FormatNumber(ranco_liq, 2), fCN10b, Brushes.Black, 250, fCN10b.GetHeight, jR, True)
                End If
            End If

            doc.Add(10)

            ' Both branches start from bm_batches, so pg does not change the starting batch count.
            ' pg only matters later in the ep = 1 arithmetic.
            If pg = 0 Then
                batches = row.bm_batches
            Else
                batches = row.bm_batches

            End If

            ' Forcing zero to one keeps every later division by batches defined and makes the
            ' checklist show at least one slot.
            If batches = 0 Then batches = 1

            ' In the ep = 0 layout the blend is split evenly across the batch count, so every
            ' per-batch figure is the total divided by batches.
            If ep = 0 Then
                batches = RoundUp(batches)
                If row.bm_liquid = 1 Then
                    doc.Add("GAL/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    ' For example, 1043.48 GAL over 4 batches is 260.87 GAL/Batch, 12000 lbs gives
                    ' 3000.00 LBS/Batch, and 80 acres gives 20.00 Acres/Batch.
                    doc.Add(FormatNumber(((row.bm_qty / row.bm_weight) / batches), 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    doc.Add("Number of Batches", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    doc.Add(batches, fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    doc.Add("LBS/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    doc.Add(FormatNumber(row.bm_qty / batches, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    doc.Add("Acres/Batch", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    doc.Add(FormatNumber(row.bm_acres / batches, 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                Else
                    doc.Add("TON/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    doc.Add(FormatNumber((row.bm_qty / 2000) / batches, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    doc.Add("Number of Batches", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    doc.Add(batches, fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    doc.Add("LBS/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    doc.Add(FormatNumber(row.bm_qty / batches, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    doc.Add("Acres/Batch", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    doc.Add(FormatNumber(row.bm_acres / batches, 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                End If
                doc.Add(5)

                doc.Add(Pens.Gray, 25, 775, 0)

                doc.Add(5)
                ' The Ranco layout swaps in a MATERIAL total, an RPMs column and a per-acre rate.
                ' It has no per-batch or cumulative figures.
                If My.Settings.BlendRanco Then

                    doc.Add("PRODUCT", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    doc.Add("MATERIAL", fCN10b, Brushes.Black, 350, fCN10b.GetHeight, jR, False)
                    doc.Add("RPMs", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
                    doc.Add("RATE", fCN10b, Brushes.Black, 625, fCN10b.GetHeight, jR, False)
                    doc.Add("TOTAL", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                    doc.Add("DESCRIPTION", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    doc.Add("", fCN10b, Brushes.Black, 350, fCN10b.GetHeight, jR, False)
                    doc.Add("", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
                    doc.Add("PER ACRE", fCN10b, Brushes.Black, 625, fCN10b.GetHeight, jR, False)
                    doc.Add("WEIGHT", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                    doc.Add(5)
                    doc.Add(Pens.Gray, 25, 775, 0)
                    doc.Add(5)
                    ' The prescan must finish before any heading is drawn, since a heading needs
                    ' to know about rows that come later in the table. Only rows with a nonzero
                    ' quantity count.
                    For Each r In dtbdetail.Rows
                        If r.bd_qty <> 0 Then
                            If r.bd_code = "F" Or r.bd_code = "A" Or r.bd_code = "R" Then DBonFile = True
                            If r.bd_code = "C" Then CHMonFile = True
                            If r.bd_code <> "F" And r.bd_code <> "C" And r.bd_code <> "A" And r.bd_code <> "R" Then SVconFile = True
                        End If
                    Next
                    ' F and R rows may be shown in gallons. A rows are converted to their bd_us
                    ' unit. Both are listed before the CHEMICALS section.
                    For Each r In dtbdetail.Rows
                        If r.bd_code = "F" Or r.bd_code = "A" Or r.bd_code = "R" Then
                            If r.bd_qty <> 0 Then
                                If r.bd_code = "F" Or r.bd_code = "R" Then
                                    ' For liquid blends, the unit label becomes GAL and pounds are
                                    ' divided by the item's weight per gallon. For example, 2300
                                    ' lbs at 11.5 prints 200.0 GAL. For dry blends the factor
                                    ' stays 1.0 and bd_ua is shown as stored.
                                    Dim ua = r.bd_ua
                                    Dim factor = 1.0
                                    If row.bm_liquid = 1 Then
                                        ua = "GAL"
                                        factor = tbaitem.WeightPerGallon(r.bd_item)
                                    End If
                                    ' ranco_factor is reused here for each row's own factor, which
                                    ' is safe because ranco_liq has already been fixed. A row with
                                    ' no final_factor entry gets 0 and so shows 0.0 RPMs.
                                    rowfinal_factor = dtfinal_factor.Rows.Find(New Object() {r.bd_item})
                                    If rowfinal_factor IsNot Nothing Then
                                        ranco_factor = rowfinal_factor.ff_factor
                                    Else
                                        ranco_factor = 0
                                    End If
                                    doc.Add(ItemDescription(r.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                    ' PadLeft(4) right-justifies the unit code in four characters.
                                    ' For example, "LB" becomes "  LB" and "GAL" becomes " GAL",
                                    ' so the unit labels line up in the column.
                                    doc.Add($"{FormatNumber(r.bd_qty / factor, 1)}{ua.PadLeft(4, " ")}", fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                    ' RPMs are the row's quantity times its factor, divided by
                                    ' ranco_liq. For example, 2000 × 0.3 / 7.5 = 80.0. If
                                    ' ranco_liq is zero the column prints 0.
                                    doc.Add(FormatNumber(If(ranco_liq <> 0, (r.bd_qty * ranco_factor) / ranco_liq, 0), 1), fCN12b, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                    doc.Add($"{FormatNumber(r.bd_rate / factor, 2)}{ua.PadLeft(4, " ")}", fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                                    doc.Add(FormatNumber(r.bd_qty / factor, 1), fCN12, Brushes.Black, 775, fCN12b.GetHeight, jR, True)

                                    ' EPANumber's Length is used as a Boolean, so any non-empty
                                    ' number prints on its own line in small bold type under the
                                    ' product row.
                                    If tbaitem_master.EPANumber(r.bd_item).Length Then doc.Add(tbaitem_master.EPANumber(r.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                    doc.Add(5)
                                End If

                                If r.bd_code = "A" Then
                                    doc.Add(ItemDescription(r.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                    ' A rows show the total converted from bd_ua to bd_us. The
                                    ' rate, however, stays in bd_ua units, and the RPMs cell is
                                    ' left blank.
                                    doc.Add($"{FormatNumber(converter.Convert(r.bd_ua, r.bd_us, r.bd_qty), 1)}{r.bd_us.PadLeft(4, " ")}", fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                    doc.Add("", fCN10b, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                    doc.Add($"{FormatNumber(r.bd_rate, 2)}{r.bd_ua.PadLeft(4, " ")}", fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, True)
                                    If tbaitem_master.EPANumber(r.bd_item).Length Then doc.Add(tbaitem_master.EPANumber(r.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                    doc.Add(5)
                                End If
                            End If
                        End If
                    Next

                    If CHMonFile = True Then doc.Add("--- CHEMICALS ---", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)

                    ' Chemical rows print the converted total and the rate in bd_ua units, always
                    ' after every F, A and R row.
                    For Each r In dtbdetail.Rows
                        If r.bd_code = "C" Then
                            If r.bd_qty <> 0 Then
                                doc.Add(ItemDescription(r.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                doc.Add($"{FormatNumber(converter.Convert(r.bd_ua, r.bd_us, r.bd_qty), 1)}{r.bd_us.PadLeft(4, " ")}", fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                doc.Add($"{FormatNumber(r.bd_rate, 2)}{r.bd_ua.PadLeft(4, " ")}", fCN10, Brushes.Black, 625, fCN12b.GetHeight, jR, True)
                                If tbaitem_master.EPANumber(r.bd_item).Length Then doc.Add(tbaitem_master.EPANumber(r.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                doc.Add(5)
                            End If
                        End If
                    Next
                    If SVconFile = True Then doc.Add("--- SERVICES ---", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    ' Any code other than F, C, A and R is listed as a service, with only its raw
                    ' quantity and bd_us unit.
                    For Each r In dtbdetail.Rows
                        If r.bd_code <> "F" And r.bd_code <> "C" And r.bd_code <> "A" And r.bd_code <> "R" Then
                            If r.bd_qty <> 0 Then
                                doc.Add(ItemDescription(r.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                doc.Add($"{FormatNumber(r.bd_qty, 1)}{r.bd_us.PadLeft(4, " ")}", fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, True)
                                doc.Add(5)
                            End If
                        End If
                    Next
                Else

                    ' The standard layout adds MATERIAL PER BATCH and CUMULATIVE WEIGHT columns to
                    ' the total and rate.
                    doc.Add("PRODUCT", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    doc.Add("TOTAL", fCN10b, Brushes.Black, 350, fCN10b.GetHeight, jR, False)
                    doc.Add("RATE", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
                    doc.Add("MATERIAL", fCN10b, Brushes.Black, 625, fCN10b.GetHeight, jR, False)
                    doc.Add("CUMULATIVE", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                    doc.Add("DESCRIPTION", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    doc.Add("UNITS", fCN10b, Brushes.Black, 350, fCN10b.GetHeight, jR, False)
                    doc.Add("PER ACRE", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
                    doc.Add("PER BATCH", fCN10b, Brushes.Black, 625, fCN10b.GetHeight, jR, False)
                    doc.Add("WEIGHT", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                    doc.Add(5)
                    doc.Add(Pens.Gray, 25, 775, 0)
                    doc.Add(5)
                    For Each r In dtbdetail.Rows
                        If r.bd_qty <> 0 Then
                            If r.bd_code = "F" Or r.bd_code = "A" Or r.bd_code = "R" Then DBonFile = True
                            If r.bd_code = "C" Then CHMonFile = True
                            If r.bd_code <> "F" And r.bd_code <> "C" And r.bd_code <> "A" And r.bd_code <> "R" Then SVconFile = True
                        End If
                    Next
                    For Each r In dtbdetail.Rows
                        If r.bd_code = "F" Or r.bd_code = "A" Or r.bd_code = "R" Then
                            If r.bd_qty <> 0 Then
                                If r.bd_code = "F" Or r.bd_code = "R" Then
                                    Dim ua = r.bd_ua
                                    Dim factor = 1.0
                                    If row.bm_liquid = 1 Then
                                        ua = "GAL"
                                        factor = tbaitem.WeightPerGallon(r.bd_item)
                                    End If
                                    ' FertLBS adds each F or R row's pounds per batch in table
                                    ' order. For example, rows of 2000 and 1000 lbs over 4 batches
                                    ' print 500.00 LBS and then 750.00 LBS. The sum stays in
                                    ' pounds even when the row shows gallons.
                                    FertLBS = FertLBS + (r.bd_qty / batches)

                                    doc.Add(ItemDescription(r.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                    doc.Add($"{FormatNumber(r.bd_qty / factor, 1)}{ua.PadLeft(4, " ")}", fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                    ' For VRT blends the rate is replaced by the text VRT, and the
                                    ' cumulative cell is left blank.
                                    If row.bm_vrt <> 0 Then
                                        doc.Add("VRT", fCN10, Brushes.Black, 475, fCN10.GetHeight, jR, False)
                                    Else
                                        doc.Add($"{FormatNumber(r.bd_rate / factor, 2)}{ua.PadLeft(4, " ")}", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                    End If
                                    ' Per-batch material is the row total divided by batches, then
                                    ' converted by the liquid factor. For example, 2300 lbs over 4
                                    ' batches at 11.5 lbs/gal prints 50.00 GAL.
                                    doc.Add($"{FormatNumber((r.bd_qty / batches) / factor, 2)}{ua.PadLeft(4, " ")}", fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                                    If row.bm_vrt <> 0 Then
                                        doc.Add("", fCN12b, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                                    Else
                                        doc.Add($"{FormatNumber(FertLBS, 2)}{"LBS".PadLeft(4, " ")}", fCN12b, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                                    End If

                                    If tbaitem_master.EPANumber(r.bd_item).Length Then doc.Add(tbaitem_master.EPANumber(r.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                    doc.Add(5)
                                End If

                                If r.bd_code = "A" Then
                                    doc.Add(ItemDescription(r.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                    doc.Add($"{FormatNumber(converter.Convert(r.bd_ua, r.bd_us, r.bd_qty), 1)}{r.bd_us.PadLeft(4, " ")}", fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                    If row.bm_vrt <> 0 Then
                                        doc.Add("VRT", fCN10, Brushes.Black, 475, fCN10.GetHeight, jR, False)
                                    Else
                                        doc.Add($"{FormatNumber(r.bd_rate, 2)}{r.bd_ua.PadLeft(4, " ")}", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                    End If
                                    ' A rows divide the converted total by batches, but they do
                                    ' not add to FertLBS.
                                    doc.Add($"{FormatNumber((converter.Convert(r.bd_ua, r.bd_us, r.bd_qty) / batches), 2)}{r.bd_us.PadLeft(4, " ")}", fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, True)
                                    If tbaitem_master.EPANumber(r.bd_item).Length Then doc.Add(tbaitem_master.EPANumber(r.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                    doc.Add(5)
                                End If
                            End If
                        End If
                    Next

                    If CHMonFile = True Then doc.Add("--- CHEMICALS ---", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)

                    For Each r In dtbdetail.Rows
                        If r.bd_code = "C" Then
                            If r.bd_qty <> 0 Then
                                doc.Add(ItemDescription(r.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                doc.Add($"{FormatNumber(converter.Convert(r.bd_ua, r.bd_us, r.bd_qty), 1)}{r.bd_us.PadLeft(4, " ")}", fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                If row.bm_vrt <> 0 Then
                                    doc.Add("", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, True)
                                Else
                                    doc.Add($"{FormatNumber(r.bd_rate, 2)}{r.bd_ua.PadLeft(4, " ")}", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, True)
                                End If
                                If tbaitem_master.EPANumber(r.bd_item).Length Then doc.Add(tbaitem_master.EPANumber(r.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                doc.Add(5)
                            End If
                        End If
                    Next
                    If SVconFile = True Then doc.Add("--- SERVICES ---", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    For Each r In dtbdetail.Rows
                        If r.bd_code <> "F" And r.bd_code <> "C" And r.bd_code <> "A" And r.bd_code <> "R" Then
                            If r.bd_qty <> 0 Then
                                doc.Add(ItemDescription(r.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                doc.Add($"{FormatNumber(r.bd_qty, 1)}{r.bd_us.PadLeft(4, " ")}", fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, True)
                                doc.Add(5)
                            End If
                        End If
                    Next
                End If

                ' The BATCHES checklist gives one numbered blank per batch so each batch can be
                ' ticked off by hand.
                doc.Add(Pens.Gray, 25, 775, 0)
                doc.Add(15)
                doc.Add("BATCHES", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                doc.Add(5)
                Dim pos As Integer = 25

                ' pos starts at 25 and moves 125 per entry, so entries 1 to 5 sit at x 25, 150,
                ' 275, 400 and 525. Entry 6 at x 650 ends the row and resets pos. Numbers are
                ' zero-padded to two digits, for example 07.
                For i As Integer = 1 To CInt(batches)
                    ' The row breaks are listed explicitly for the multiples of six up to 48.
                    If i = 6 Or i = 12 Or i = 18 Or i = 24 Or i = 30 Or i = 36 Or i = 42 Or i = 48 Then
                        doc.Add($"{i.ToString.PadLeft(2, "0")} ___________", fCN10, Brushes.Black, pos, fCN10.GetHeight, jL, True)
                        doc.Add(5)
                        pos = 25
                    Else
                        doc.Add($"{i.ToString.PadLeft(2, "0")} ___________", fCN10, Brushes.Black, pos, fCN10.GetHeight, jL, False)
                        pos = pos + 125
                    End If
                Next

                doc.Add(30)
            End If

            ' The ep = 1 layout prints full batches of a fixed size taken from lbs, followed by
            ' one remainder batch for whatever is left.
            If ep = 1 Then
                ' Subtracting one leaves the count of full batches. The leftover amount is carried
                ' by wgt instead.
                batches = RoundUp(batches) - 1
                If pg = 0 Then
                    ' For pg = 0, lbs is pounds per full batch. For example, lbs 5000, 2 full
                    ' batches and bm_qty 12000 give BatchGal 5000 / bm_weight, FullFraction 10000
                    ' / 12000 = 0.8333 and wgt 2000 / 12000 = 0.1667. If lbs × batches equals
                    ' bm_qty, wgt is 0 and no remainder section prints.
                    BatchGal = (lbs / row.bm_weight)
                    FullFraction = (lbs * batches) / row.bm_qty
                    wgt = (row.bm_qty - (lbs * batches)) / row.bm_qty
                Else
                    ' For nonzero pg, lbs is used directly as BatchGal, and bm_qty is first
                    ' divided by the weight field. The two fractions therefore compare lbs ×
                    ' batches with bm_qty / weight.
                    BatchGal = lbs
                    FullFraction = (lbs * batches) / (row.bm_qty / weight)
                    wgt = ((row.bm_qty / weight) - (lbs * batches)) / (row.bm_qty / weight)
                End If
                If row.bm_liquid = 1 Then
                    doc.Add("GAL/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    doc.Add(FormatNumber(BatchGal, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    doc.Add("# of Full Batches", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    doc.Add(batches, fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    doc.Add("LBS/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    doc.Add(FormatNumber(lbs, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    doc.Add("Acres/Batch", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    ' Acres per full batch spreads the full batches' share of the acres. For
                    ' example, 80 × 0.8333 / 2 = 33.33.
                    doc.Add(FormatNumber((row.bm_acres * FullFraction) / batches, 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                Else

                    doc.Add("TON/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    doc.Add(FormatNumber(lbs / 2000, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    doc.Add("# of Full Batches", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    doc.Add(batches, fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    doc.Add("LBS/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    doc.Add(FormatNumber(lbs, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                    doc.Add("Acres/Batch", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    doc.Add(FormatNumber((row.bm_acres * FullFraction) / batches, 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                End If
                doc.Add(5)
                doc.Add(Pens.Gray, 25, 775, 0)

                doc.Add(5)
                doc.Add("PRODUCT", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                doc.Add("TOTAL", fCN10b, Brushes.Black, 350, fCN10b.GetHeight, jR, False)
                doc.Add("RATE", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
                doc.Add("MATERIAL", fCN10b, Brushes.Black, 625, fCN10b.GetHeight, jR, False)
                doc.Add("CUMULATIVE", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                doc.Add("DESCRIPTION", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                doc.Add("UNITS", fCN10b, Brushes.Black, 350, fCN10b.GetHeight, jR, False)
                doc.Add("PER ACRE", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
                doc.Add("PER BATCH", fCN10b, Brushes.Black, 625, fCN10b.GetHeight, jR, False)
                doc.Add("WEIGHT", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                doc.Add(5)
                doc.Add(Pens.Gray, 25, 775, 0)
                doc.Add(5)

                For Each r In dtbdetail.Rows
                    If r.bd_qty <> 0 Then
                        If r.bd_code = "F" Or r.bd_code = "A" Or r.bd_code = "R" Then DBonFile = True
                        If r.bd_code = "C" Then CHMonFile = True
                        If r.bd_code <> "F" And r.bd_code <> "C" And r.bd_code <> "A" And r.bd_code <> "R" Then SVconFile = True
                    End If
                Next
                For Each r In dtbdetail.Rows
                    If r.bd_code = "F" Or r.bd_code = "A" Or r.bd_code = "R" Then
                        If r.bd_qty <> 0 Then
                            If r.bd_code = "F" Or r.bd_code = "R" Then
                                Dim ua = r.bd_ua
                                Dim factor = 1.0
                                If row.bm_liquid = 1 Then
                                    ua = "GAL"
                                    factor = tbaitem.WeightPerGallon(r.bd_item)
                                End If
                                ' FormatNumber returns a string, which VB converts back to Double
                                ' in the addition. Each row's per-batch pounds is therefore
                                ' rounded to two decimals before it is summed. For example, 6000 ×
                                ' 0.8333 / 2 adds 2500.00.
                                FertLBS = FertLBS + FormatNumber(((r.bd_qty * FullFraction) / batches), 2)
                                doc.Add(ItemDescription(r.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                doc.Add($"{FormatNumber(r.bd_qty / factor, 1)}{ua.PadLeft(4, " ")}", fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                If row.bm_vrt <> 0 Then
                                    doc.Add("VRT", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                Else
                                    doc.Add($"{FormatNumber(r.bd_rate / factor, 2)}{ua.PadLeft(4, " ")}", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                End If
                                ' Material per full batch is the row total times FullFraction
                                ' divided by the full-batch count, then converted by the liquid
                                ' factor.
                                doc.Add($"{FormatNumber(Math.Round((r.bd_qty * FullFraction / batches) / factor, 2), 2)}{ua.PadLeft(4, " ")}", fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                                If row.bm_vrt <> 0 Then
                                    doc.Add("", fCN12b, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                                Else
                                    doc.Add($"{FormatNumber(FertLBS, 2)}{"LBS".PadLeft(4, " ")}", fCN12b, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                                End If
                                If tbaitem_master.EPANumber(r.bd_item).Length Then doc.Add(tbaitem_master.EPANumber(r.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                doc.Add(5)
                            End If

                            If r.bd_code = "A" Then
                                doc.Add(ItemDescription(r.bd_item, 0), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                doc.Add($"{FormatNumber(converter.Convert(r.bd_ua, r.bd_us, r.bd_qty), 1)}{r.bd_us.PadLeft(4, " ")}", fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                If row.bm_vrt <> 0 Then
                                    doc.Add("", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                Else
                                    doc.Add($"{FormatNumber(r.bd_rate, 2)}{r.bd_ua.PadLeft(4, " ")}", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                End If
                                ' A rows apply the same FullFraction share before converting from
                                ' bd_ua to bd_us.
                                doc.Add($"{FormatNumber(converter.Convert(r.bd_ua, r.bd_us, (r.bd_qty * FullFraction / batches)), 2)}{r.bd_us.PadLeft(4, " ")}", fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, True)
                                If tbaitem_master.EPANumber(r.bd_item).Length Then doc.Add(tbaitem_master.EPANumber(r.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                doc.Add(5)
                            End If
                        End If
                    End If
                Next

                ' Chemicals in this layout show only the total and the rate. They are not split
                ' across full batches or the remainder.
                If CHMonFile = True Then doc.Add("--- CHEMICALS ---", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)

                For Each r In dtbdetail.Rows
                    If r.bd_code = "C" Then
                        If r.bd_qty <> 0 Then
                            doc.Add(ItemDescription(r.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                            doc.Add($"{FormatNumber(converter.Convert(r.bd_ua, r.bd_us, r.bd_qty), 1)}{r.bd_us.PadLeft(4, " ")}", fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                            If row.bm_vrt <> 0 Then
                                doc.Add("", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, True)
                            Else
                                doc.Add($"{FormatNumber(r.bd_rate, 2)}{r.bd_ua.PadLeft(4, " ")}", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, True)
                            End If
                            If tbaitem_master.EPANumber(r.bd_item).Length Then doc.Add(tbaitem_master.EPANumber(r.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                            doc.Add(5)
                        End If
                    End If
                Next

                If SVconFile = True Then doc.Add("--- SERVICES ---", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)

                For Each r In dtbdetail.Rows
                    If r.bd_code <> "F" And r.bd_code <> "C" And r.bd_code <> "A" And r.bd_code <> "R" Then
                        If r.bd_qty <> 0 Then
                            doc.Add(ItemDescription(r.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                            doc.Add($"{FormatNumber(r.bd_qty, 1)}{r.bd_us.PadLeft(4, " ")}", fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, True)
                            doc.Add(5)
                        End If
                    End If
                Next

                doc.Add(Pens.Gray, 25, 775, 0)
                doc.Add(15)
                doc.Add("BATCHES", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                doc.Add(5)
                Dim pos As Integer = 25
                ' The checklist counts only the full batches. The remainder batch gets its own
                ' single slot further down.
                For i As Integer = 1 To CInt(batches)
                    If i = 6 Or i = 12 Or i = 18 Or i = 24 Or i = 30 Or i = 36 Or i = 42 Or i = 48 Then
                        doc.Add($"{i.ToString.PadLeft(2, "0")} ___________", fCN10, Brushes.Black, pos, fCN10.GetHeight, jL, True)
                        doc.Add(5)
                        pos = 25
                    Else
                        doc.Add($"{i.ToString.PadLeft(2, "0")} ___________", fCN10, Brushes.Black, pos, fCN10.GetHeight, jL, False)
                        pos = pos + 125
                    End If
                Next
                doc.Add(30)
                ' The remainder batch prints only when wgt is nonzero. FertLBS is reset first so
                ' the remainder table's cumulative column starts from zero.
                If wgt <> 0 Then
                    FertLBS = 0

                    If row.bm_liquid = 1 Then
                        doc.Add("GAL/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                        ' The remainder gallons are FertGal minus what the full batches take. For
                        ' example, 1043.48 − 434.78 × 2 = 173.92.
                        doc.Add(FormatNumber(FertGal - (BatchGal * batches), 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                        doc.Add("Number of Batches", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                        doc.Add("1", fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                        doc.Add("LBS/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                        ' The remainder pounds are bm_qty minus lbs times full batches, for
                        ' example 12000 − 10000 = 2000. The acres are bm_acres × wgt, for example
                        ' 80 × 0.1667 = 13.33.
                        doc.Add(FormatNumber(row.bm_qty - (lbs * batches), 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                        doc.Add("Acres/Batch", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                        doc.Add(FormatNumber((row.bm_acres * wgt), 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    Else

                        doc.Add("TON/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                        doc.Add(FormatNumber((row.bm_qty - (lbs * batches)) / 2000, 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                        doc.Add("Number of Batches", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                        doc.Add("1", fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                        doc.Add("LBS/Batch", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                        doc.Add(FormatNumber(row.bm_qty - (lbs * batches), 2), fCN10, Brushes.Black, 250, fCN10.GetHeight, jR, False)
                        doc.Add("Acres/Batch", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                        doc.Add(FormatNumber((row.bm_acres * wgt), 2), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    End If
                    doc.Add(5)
                    doc.Add(Pens.Gray, 25, 775, 0)

                    doc.Add(5)
                    doc.Add("PRODUCT", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    doc.Add("TOTAL", fCN10b, Brushes.Black, 350, fCN10b.GetHeight, jR, False)
                    doc.Add("RATE", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
                    doc.Add("MATERIAL", fCN10b, Brushes.Black, 625, fCN10b.GetHeight, jR, False)
                    doc.Add("CUMULATIVE", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                    doc.Add("DESCRIPTION", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    doc.Add("UNITS", fCN10b, Brushes.Black, 350, fCN10b.GetHeight, jR, False)
                    doc.Add("PER ACRE", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
                    doc.Add("PER BATCH", fCN10b, Brushes.Black, 625, fCN10b.GetHeight, jR, False)
                    doc.Add("WEIGHT", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                    doc.Add(5)
                    doc.Add(Pens.Gray, 25, 775, 0)
                    doc.Add(5)
                    ' The remainder table lists only F, R and A rows, with no prescan and no
                    ' CHEMICALS or SERVICES sections.
                    For Each r In dtbdetail.Rows
                        If r.bd_code = "F" Or r.bd_code = "A" Or r.bd_code = "R" Then
                            If r.bd_qty <> 0 Then
                                If r.bd_code = "F" Or r.bd_code = "R" Then
                                    Dim ua = r.bd_ua
                                    Dim factor = 1.0
                                    If row.bm_liquid = 1 Then
                                        ua = "GAL"
                                        factor = tbaitem.WeightPerGallon(r.bd_item)
                                    End If
                                    ' Each row contributes its total times wgt, rounded to two
                                    ' decimals through the string round trip. For example, 6000 ×
                                    ' 0.1667 adds 1000.00.
                                    FertLBS = FertLBS + FormatNumber(((r.bd_qty * wgt)), 2)
                                    doc.Add(ItemDescription(r.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                    doc.Add($"{FormatNumber(r.bd_qty / factor, 1)}{ua.PadLeft(4, " ")}", fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                    If row.bm_vrt <> 0 Then
                                        doc.Add("VRT", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                    Else
                                        doc.Add($"{FormatNumber(r.bd_rate / factor, 2)}{ua.PadLeft(4, " ")}", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                    End If
                                    doc.Add($"{FormatNumber(Math.Round((r.bd_qty * wgt) / factor, 2), 2)}{ua.PadLeft(4, " ")}", fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                                    If row.bm_vrt <> 0 Then
                                        doc.Add("", fCN12b, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                                    Else
                                        doc.Add($"{FormatNumber(FertLBS, 2)}{"LBS".PadLeft(4, " ")}", fCN12b, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                                    End If
                                    If tbaitem_master.EPANumber(r.bd_item).Length Then doc.Add(tbaitem_master.EPANumber(r.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                    doc.Add(5)
                                End If

                                If r.bd_code = "A" Then
                                    doc.Add(ItemDescription(r.bd_item, 25), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                                    doc.Add($"{FormatNumber(converter.Convert(r.bd_ua, r.bd_us, r.bd_qty), 1)}{r.bd_us.PadLeft(4, " ")}", fCN10, Brushes.Black, 350, fCN12b.GetHeight, jR, False)
                                    If row.bm_vrt <> 0 Then
                                        doc.Add("", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                    Else
                                        doc.Add($"{FormatNumber(r.bd_rate, 2)}{r.bd_ua.PadLeft(4, " ")}", fCN10, Brushes.Black, 475, fCN12b.GetHeight, jR, False)
                                    End If
                                    doc.Add($"{FormatNumber(converter.Convert(r.bd_ua, r.bd_us, r.bd_qty * wgt), 2)}{r.bd_us.PadLeft(4, " ")}", fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, True)
                                    If tbaitem_master.EPANumber(r.bd_item).Length Then doc.Add(tbaitem_master.EPANumber(r.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                                    doc.Add(5)
                                End If
                            End If
                        End If
                    Next
                    doc.Add(Pens.Gray, 25, 775, 0)
                    doc.Add(15)
                    doc.Add("BATCHES", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    doc.Add(5)
                    ' The remainder batch gets a single checklist slot, 01.
                    doc.Add("01 ___________", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    doc.Add(30)
                End If
            End If

            ' The analysis is computed for every sheet, even when noGA later hides the table. It
            ' is built from the item_source table loaded at the start.
            Dim blendAnalysis As New Analysis(dtitem)

            For Each r In dtbdetail.Rows
                ' The colon puts both calls on one line under the If, so only F and R rows
                ' contribute nutrients and recommendations.
                If r.bd_code = "F" Or r.bd_code = "R" Then blendAnalysis.AddNutrient(r.bd_item, r.bd_qty) : blendAnalysis.AddRec(r.bd_type, r.bd_requested)
            Next
            ' Calculate receives the blend's total quantity.
            blendAnalysis.Calculate(row.bm_qty)
            ' A True noGA always suppresses the table. bm_vrt also takes part in the test.
            If Not noGA And Not row.bm_vrt Then
                doc.Add(10)
                doc.Add(Pens.Gray, 25, 775, 0)

                doc.Add(5)
                doc.Add("N", fCN10b, Brushes.Black, 275, fCN10b.GetHeight, jR, False)
                doc.Add("P", fCN10b, Brushes.Black, 325, fCN10b.GetHeight, jR, False)
                doc.Add("K", fCN10b, Brushes.Black, 375, fCN10b.GetHeight, jR, False)
                doc.Add("B", fCN10b, Brushes.Black, 425, fCN10b.GetHeight, jR, False)
                doc.Add("Ca", fCN10b, Brushes.Black, 475, fCN10b.GetHeight, jR, False)
                doc.Add("Cu", fCN10b, Brushes.Black, 525, fCN10b.GetHeight, jR, False)
                doc.Add("Fe", fCN10b, Brushes.Black, 575, fCN10b.GetHeight, jR, False)
                doc.Add("Mg", fCN10b, Brushes.Black, 625, fCN10b.GetHeight, jR, False)
                doc.Add("Mn", fCN10b, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
                doc.Add("S", fCN10b, Brushes.Black, 725, fCN10b.GetHeight, jR, False)
                doc.Add("Zn", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                doc.Add(5)
                doc.Add(Pens.Gray, 25, 775, 0)

                doc.Add(5)
                doc.Add("Guaranteed Analysis", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                ' The analysis values are multiplied by 100 for display, so 0.46 prints as 46.0.
                ' The Recommendation row prints its values without scaling.
                doc.Add(FormatNumber(blendAnalysis.N * 100, 1), fCN10, Brushes.Black, 275, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.P * 100, 1), fCN10, Brushes.Black, 325, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.K * 100, 1), fCN10, Brushes.Black, 375, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.B * 100, 1), fCN10, Brushes.Black, 425, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.CA * 100, 1), fCN10, Brushes.Black, 475, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.CU * 100, 1), fCN10, Brushes.Black, 525, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.FE * 100, 1), fCN10, Brushes.Black, 575, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.MG * 100, 1), fCN10, Brushes.Black, 625, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.MN * 100, 1), fCN10, Brushes.Black, 675, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.S * 100, 1), fCN10, Brushes.Black, 725, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.ZN * 100, 1), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                doc.Add("Recommendation", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                doc.Add(FormatNumber(blendAnalysis.Nrec, 1), fCN10, Brushes.Black, 275, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.Prec, 1), fCN10, Brushes.Black, 325, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.Krec, 1), fCN10, Brushes.Black, 375, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.Brec, 1), fCN10, Brushes.Black, 425, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.CArec, 1), fCN10, Brushes.Black, 475, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.CUrec, 1), fCN10, Brushes.Black, 525, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.FErec, 1), fCN10, Brushes.Black, 575, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.MGrec, 1), fCN10, Brushes.Black, 625, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.MNrec, 1), fCN10, Brushes.Black, 675, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.Srec, 1), fCN10, Brushes.Black, 725, fCN10.GetHeight, jR, False)
                doc.Add(FormatNumber(blendAnalysis.ZNrec, 1), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                doc.Add(5)
                doc.Add(Pens.Gray, 25, 775, 0)
                doc.Add(15)
            End If

            ' The DERIVED FROM block is looked up by the blend's formula number. When no row
            ' matches, nothing prints.
            rowderived = dtformula_derived.Rows.Find(New Object() {formula})

            If rowderived IsNot Nothing Then
                With rowderived
                    ' The heading prints only if at least one of the ten derived lines is
                    ' non-empty. Each non-empty line then prints in its slot order.
                    If .fr_derived01 <> Nothing Or .fr_derived02 <> Nothing Or .fr_derived03 <> Nothing Or .fr_derived04 <> Nothing Or .fr_derived05 <> Nothing Or .fr_derived06 <> Nothing Or .fr_derived07 <> Nothing Or .fr_derived08 <> Nothing Or .fr_derived09 <> Nothing Or .fr_derived10 <> Nothing Then
                        doc.Add("DERIVED FROM", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)

                        If .fr_derived01 <> Nothing Then doc.Add(.fr_derived01, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                        If .fr_derived02 <> Nothing Then doc.Add(.fr_derived02, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                        If .fr_derived03 <> Nothing Then doc.Add(.fr_derived03, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                        If .fr_derived04 <> Nothing Then doc.Add(.fr_derived04, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                        If .fr_derived05 <> Nothing Then doc.Add(.fr_derived05, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                        If .fr_derived06 <> Nothing Then doc.Add(.fr_derived06, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                        If .fr_derived07 <> Nothing Then doc.Add(.fr_derived07, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                        If .fr_derived08 <> Nothing Then doc.Add(.fr_derived08, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                        If .fr_derived09 <> Nothing Then doc.Add(.fr_derived09, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                        If .fr_derived10 <> Nothing Then doc.Add(.fr_derived10, fCN10, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                        doc.Add(15)
                    End If
                End With
            End If
            ' cmtp is the box height for free-text blocks and grows 16 per 85 characters, with a
            ' maximum of 64. The same cmtp variable is reused for both comments and the
            ' disclaimer.
            Dim cmtp As Double
            If row.bm_comment1 <> Nothing Then
                ' For example, a comment of 100 characters falls in the 86 to 170 bracket and gets
                ' 32.
                Select Case row.bm_comment1.Length
                    Case Is <= 85 : cmtp = 16
                    Case Is <= 170 : cmtp = 32
                    Case Is <= 255 : cmtp = 48
                    Case Is > 255 : cmtp = 64
                End Select
                ' This Add overload takes a width of 750 and the cmtp height, the same form used
                ' for the centred title.
                doc.Add(row.bm_comment1, fCN10b, Brushes.Black, 25, 750, cmtp, jL)
                doc.Add(5)
            End If
            If row.bm_comment4 <> Nothing Then
                Select Case row.bm_comment4.Length
                    Case Is <= 85 : cmtp = 16
                    Case Is <= 170 : cmtp = 32
                    Case Is <= 255 : cmtp = 48
                    Case Is > 255 : cmtp = 64
                End Select
                doc.Add(row.bm_comment4, fCN10b, Brushes.Black, 25, 750, cmtp, jL)
                doc.Add(5)
            End If

            ' Add Regulatory Disclaimer to Blend Sheets.
            Dim dtbAgDisclaimer As New BelmeNia.dataTableAdapters.agronomy_disclaimersTableAdapter
            Dim tblAgDisclaimer As New BelmeNia.data.agronomy_disclaimersDataTable
            Dim rowAgDisclaimer As data.agronomy_disclaimersRow

            ' Disclaimers are loaded in full and matched on the blend's bm_loc. A location with no
            ' row, or with an empty ad_blenddsic, prints nothing.
            dtbAgDisclaimer.Fill(tblAgDisclaimer)
            rowAgDisclaimer = tblAgDisclaimer.Rows.Find(New Object() {row.bm_loc})
            If rowAgDisclaimer IsNot Nothing Then
                With rowAgDisclaimer
                    If .ad_blenddsic <> Nothing Then
                        ' The same length brackets size the disclaimer box, which is drawn in the
                        ' smaller fCN8b font.
                        Select Case .ad_blenddsic.Length
                            Case Is <= 85 : cmtp = 16
                            Case Is <= 170 : cmtp = 32
                            Case Is <= 255 : cmtp = 48
                            Case Is > 255 : cmtp = 64
                        End Select

                        doc.Add(.ad_blenddsic, fCN8b, Brushes.Black, 25, 750, cmtp, jL)
                        doc.Add(5)
                    End If
                End With
            End If

            ' This adapter and table are created inside the Try, so they are disposed here rather
            ' than in Finally.
            dtbAgDisclaimer.Dispose()
            tblAgDisclaimer.Dispose()

            ' Unless AgronomyNoPrintBlendApplicator is True, two small-print rows of blanks follow
            ' for hand entry.
            If My.Settings.AgronomyNoPrintBlendApplicator = False Then
                doc.Add(15)
                doc.Add("Applicator Lic# __________________  Time ___:___ AM/PM  LBS HAULED _____________  WIND DIR. _____  VEL. _____", fCN8, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                doc.Add(5)
                doc.Add("WPS Notification Date  ___/___/___  Time ___:___ AM/PM  CONTACT NAME _______________  REC. BY _______________", fCN8, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            End If

            doc.Add(25)
            doc.Add("Signed _____________________________________  Date _______________ ", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            ' The copy count comes from the TextBlendCopy text box. Text that CInt cannot convert
            ' throws, and the Catch reports it, so the sheet is not printed.
            doc.Print(CInt(TextBlendCopy.Text), False, printer, False, False)

        Catch ex As Exception
            ' All failures end here. ShowEx reports the exception and the method returns without
            ' printing.
            ShowEx(ex, False, Nothing)
        Finally
            ' The Finally block disposes the tables and adapters whether the body completed or
            ' threw.
            dtitem.Dispose()
            dtbdetail.Dispose()
            dtbmaster.Dispose()
            dtfarm.Dispose()
            dtfield.Dispose()
            dtfinal_factor.Dispose()
            dtformula_derived.Dispose()
            tbadtl.Dispose()
            tbamast.Dispose()
            tbafarm.Dispose()
            tbafield.Dispose()
            tbaitem.Dispose()
            tbaitem_master.Dispose()
            tbasplits_master.Dispose()
            tbafinal_factor.Dispose()
            tbaformula_derived.Dispose()
            ' Setting these locals to Nothing only drops their references.
            doc = Nothing
            company = Nothing
            customer = Nothing
            converter = Nothing
        End Try
    End Sub

End Class
