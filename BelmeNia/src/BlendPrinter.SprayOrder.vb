' Builds and prints an application work order for one blend of one account. PrintSWO loads the
' blend master and detail rows, plus farm, field and operator data, through typed table adapters.
' It then appends content to a Document from top to bottom: header, farm and field block, a
' field-conditions grid, a product table, comments, location disclaimers and a signature line, and
' finally sends it to the named printer. My.Settings flags choose between layouts: logo or no
' logo, farm/field header on or off, short or long conditions form, and optional barcodes. Any
' exception goes to ShowEx, and the Finally block disposes each data table and adapter declared at
' the top of the method.
Partial Public Class BlendPrinter
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out the whole order in one pass and prints it; blend and account together form the key
    ''' of the master row, and printer is handed straight to Document.Print at the end.
    ''' </summary>
    Private Sub PrintSWO(ByVal blend As Long, ByVal account As Long, ByVal printer As String)
        ' Starts False and is set only by the first pass over the detail rows; the second pass
        ' reads it to decide whether to print rows whose code is not F, C, A or R.
        Dim hazmat As Boolean
        ' Every table and adapter created here is disposed in the Finally block, so a new one
        ' added to this list needs a matching Dispose call there.
        Dim DetailData As New data.blend_detailDataTable
        Dim MasterData As New data.blend_masterDataTable
        Dim FarmData As New data.farm_masterDataTable
        Dim FldData As New data.field_masterDataTable
        Dim OperatorData As New data.operatorsDataTable
        Dim DetailAdapter As New BelmeNia.dataTableAdapters.blend_detailTableAdapter
        Dim MasterAdapter As New BelmeNia.dataTableAdapters.blend_masterTableAdapter
        Dim FarmAdapter As New BelmeNia.dataTableAdapters.farm_masterTableAdapter
        Dim FldAdapter As New BelmeNia.dataTableAdapters.field_masterTableAdapter
        Dim ImageAdapter = New dataTableAdapters.field_imagesTableAdapter
        Dim SourceAdapter As New BelmeNia.dataTableAdapters.item_sourceTableAdapter
        Dim ItemAdapter As New BelmeNia.dataTableAdapters.item_masterTableAdapter

        Dim OperAdapter As New BelmeNia.dataTableAdapters.operatorsTableAdapter
        Dim MachineAdapter As New dataTableAdapters.machinesTableAdapter
        Dim SplitAdapter As New dataTableAdapters.splits_masterTableAdapter

        Dim v As Double

        'LINES
        Dim x, y As Double

        Dim convert24 As Double

        Dim FontSize As Single

        ' These three StringFormat-style fields belong to the form and are reset on each call;
        ' every text Add below passes one of them to choose left, centred or right alignment.
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        Dim d As Document
        Dim hold As CompanyHeader
        Dim buyer As AccountInfo

        ' Used only to convert detail-row totals from bd_ua to bd_us for rows with codes A and C
        ' and for other-code rows.
        Dim lcu As New UnitConversion

        Try
            ' Master and detail rows are both filtered by the same blend and account, so the
            ' detail loop later only sees lines of this order.
            MasterAdapter.Fill_Blend_Account(MasterData, blend, account)
            DetailAdapter.Fill_Blend_Account(DetailData, blend, account)

            ' All farms of the account are loaded up front; the farm row is later found in this
            ' table by farm and account rather than queried again.
            FarmAdapter.Fill_Account(FarmData, account)
            ' The whole operators table is loaded so the applicator can be looked up by key in
            ' either form layout.
            OperAdapter.Fill(OperatorData)

            ' DataRowCollection.Find searches on the table's primary key (blend, account) and
            ' returns Nothing when no row matches; any later member access on blend_row would then
            ' raise, and the Catch hands the error to ShowEx before anything is printed.
            Dim blend_row As data.blend_masterRow = MasterData.Rows.Find(New Object() {blend, account})

            d = New Document

            ' The title uses the seven-argument Add with x 25 and 750 plus a height, the same
            ' shape used for the long comment and disclaimer blocks below, with centred alignment.
            d.Add("APPLICATION WORK ORDER", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            d.Add(5)
            ' A field image is added only when FieldImage returns a value; with VB's = Nothing on
            ' a string, an empty result also counts as none. The query runs a second time to build
            ' the path root\acct\file.
            If ImageAdapter.FieldImage(acct, blend_row.bm_farm, blend_row.bm_field, 0) = Nothing Then
            Else
                d.AddImage(String.Format("{0}\{1}\{2}", root, acct, ImageAdapter.FieldImage(acct, blend_row.bm_farm, blend_row.bm_field, 0)), 575, 120, 200, 120)
            End If

            ' Barcodes are optional and drawn only when the AgronomyPrintSWOBarcodes setting is
            ' True.
            If My.Settings.AgronomyPrintSWOBarcodes = True Then
                'Print Barcoides
                Dim barcode As New WorkOrderBarcode
                ' The barcode image is built from account, bid and order date and passed on by
                ' file name. barcode is disposed before AddImage, which receives only the file name.
                Dim filename As String = barcode.CreateBarcodes(blend_row.bm_account, blend_row.bm_bid, blend_row.bm_orderdate)
                barcode.Dispose()
                d.AddImage(filename, 175, 1000, 400, 100)
            End If

            ' With a logo path set, the logo takes the top right and the account, order number and
            ' date share rows with the buyer block; without one, order number and date move right
            ' to x 600/775 beside the company name.
            If My.Settings.LogoPath <> Nothing Then
                d.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)
                ' Company details come from CompanyHeader(0); each optional part is printed only
                ' when it is not empty, so missing lines close up instead of leaving gaps.
                hold = New CompanyHeader(0)
                With hold
                    d.Add(.Name, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    If .Location <> Nothing Then d.Add(.Location, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address1 <> Nothing Then d.Add(.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address2 <> Nothing Then d.Add(.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    ' Trim removes only the outer spaces: City "", State "IA", Zip "" gives "IA",
                    ' while City "Ames", State "", Zip "50010" keeps the inner double space as
                    ' "Ames  50010".
                    If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then
                        d.Add(Trim(.City & " " & .State & " " & .Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If
                    If .Phone <> Nothing Then d.Add(.Phone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End With
                d.Add(15)
                buyer = New AccountInfo(account)
                ' Within a row every call passes False except the last one, which passes True;
                ' here Account # (x 25) and Order # (x 350) share a row with the blend number
                ' right-aligned at 525.
                d.Add("Account #" & account, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                d.Add("Order #", fCN10, Brushes.Black, 350, fCN10.GetHeight, jL, False)
                d.Add(blend, fCN10, Brushes.Black, 525, fCN10.GetHeight, jR, True)
                ' A company name wins over the person's name; otherwise first and last names are
                ' trimmed and joined, and the outer Trim drops the joining space when one side is
                ' empty.
                If buyer.CompanyName <> Nothing Then
                    d.Add(buyer.CompanyName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                Else
                    d.Add(Trim(buyer.FirstName.Trim & " " & buyer.LastName.Trim), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                End If
                d.Add("Date", fCN10, Brushes.Black, 350, fCN10.GetHeight, jL, False)
                ' The order date is always shown as MM/dd/yyyy, whatever the machine's culture
                ' settings.
                d.Add(blend_row.bm_orderdate.ToString("MM/dd/yyyy"), fCN10, Brushes.Black, 525, fCN10.GetHeight, jR, True)
                If buyer.Address1 <> Nothing Then d.Add(buyer.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If buyer.Address2 <> Nothing Then d.Add(buyer.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If buyer.City <> Nothing Or buyer.State <> Nothing Or buyer.Zip <> Nothing Then
                    d.Add(Trim(buyer.City & " " & buyer.State & " " & buyer.Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End If

                ' A split of 0 means none; otherwise the split number and its description from
                ' splits_master are printed under the buyer.
                If blend_row.bm_split <> 0 Then
                    d.Add(5)
                    d.Add("Split #" & blend_row.bm_split, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    d.Add(SplitAdapter.SplitDescription(blend_row.bm_split), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                End If
            Else
                ' Same header content as the logo branch, but Order # and Date are placed at x 600
                ' with values right-aligned at 775, the right edge used by the page rules.
                hold = New CompanyHeader(0)
                With hold
                    d.Add(.Name, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    d.Add("Order #", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    d.Add(blend, fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    d.Add("Date", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    d.Add(blend_row.bm_orderdate.ToString("MM/dd/yyyy"), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    If .Location <> Nothing Then d.Add(.Location, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address1 <> Nothing Then d.Add(.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address2 <> Nothing Then d.Add(.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then
                        d.Add(Trim(.City & " " & .State & " " & .Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If
                    If .Phone <> Nothing Then d.Add(.Phone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End With
                d.Add(15)
                buyer = New AccountInfo(account)
                ' In this layout the account and buyer name lines each end their own row, because
                ' order number and date already sit beside the company name above.
                d.Add("Account #" & account, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)

                If buyer.CompanyName <> Nothing Then
                    d.Add(buyer.CompanyName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                Else
                    d.Add(Trim(buyer.FirstName.Trim & " " & buyer.LastName.Trim), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                End If
                If buyer.Address1 <> Nothing Then d.Add(buyer.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If buyer.Address2 <> Nothing Then d.Add(buyer.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                If buyer.City <> Nothing Or buyer.State <> Nothing Or buyer.Zip <> Nothing Then
                    d.Add(Trim(buyer.City & " " & buyer.State & " " & buyer.Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End If

                If blend_row.bm_split <> 0 Then
                    d.Add(5)
                    d.Add("Split #" & blend_row.bm_split, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    d.Add(SplitAdapter.SplitDescription(blend_row.bm_split), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                End If
            End If

            d.Add(10)
            ' The farm/field block is printed unless AgronomyNoPrintFarmFieldHeader is True; when
            ' it is skipped, only the spacing and the rate line follow.
            If My.Settings.AgronomyNoPrintFarmFieldHeader = False Then
                ' A blend without a farm gets the hand-fill version of the block in the Else
                ' branch, with underscores in place of values.
                If blend_row.bm_farm <> Nothing Then
                    ' BlendPrintFarmFieldID prefixes the farm and field descriptions with their ID
                    ' values; otherwise only the descriptions are shown.
                    If My.Settings.BlendPrintFarmFieldID Then
                        d.Add("Farm      " & blend_row.bm_farm & " " & FarmAdapter.FarmDesc(blend_row.bm_farm, blend_row.bm_account), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    Else
                        d.Add("Farm      " & FarmAdapter.FarmDesc(blend_row.bm_farm, blend_row.bm_account), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If

                    If blend_row.bm_field <> Nothing Then
                        ' Fields are loaded only for this account and farm, then found by the
                        ' three-part key field, farm, account.
                        FldAdapter.Fill_Account_Farm(FldData, blend_row.bm_account, blend_row.bm_farm)
                        Dim field_row As data.field_masterRow = FldData.Rows.Find(New Object() {blend_row.bm_field, blend_row.bm_farm, blend_row.bm_account})
                        If My.Settings.BlendPrintFarmFieldID Then
                            d.Add("Field     " & blend_row.bm_field & " " & field_row.fd_desc1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        Else
                            d.Add("Field     " & field_row.fd_desc1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                        End If

                    Else
                        d.Add("Field     ", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    End If

                    d.Add(5)

                    ' The farm row comes from FarmData, filled at the start by account, and is
                    ' looked up by farm and account.
                    Dim farm_row As data.farm_masterRow = FarmData.Rows.Find(New Object() {blend_row.bm_farm, blend_row.bm_account})
                    ' County and Township share one row, ending at Township; Range and Section
                    ' share the next, which the grid cell at x 750 ends.
                    d.Add("County    " & farm_row.fm_county, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add("Township  " & farm_row.fm_township, fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, True)
                    d.Add("Range     " & farm_row.fm_range, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    d.Add("Section   " & farm_row.fm_section, fCN10, Brushes.Black, 300, fCN10.GetHeight, jL, False)

                    ' The grid cell always ends the Range/Section row, so when there is no grid an
                    ' empty string is added just to close that row.
                    If blend_row.bm_grid <> "" Then
                        d.Add("Grid:  " & blend_row.bm_grid, fCN10, Brushes.Black, 750, fCN10.GetHeight, jR, True)
                    Else
                        d.Add("", fCN10, Brushes.Black, 750, fCN10.GetHeight, jR, True)
                    End If
                Else
                    ' The blank lines use the fCN10 font with fCN12 height, giving a little more
                    ' room per line for handwriting than the filled version.
                    d.Add("Farm       _________________", fCN10, Brushes.Black, 25, fCN12.GetHeight, jL, True)
                    d.Add("Field      _________________", fCN10, Brushes.Black, 25, fCN12.GetHeight, jL, True)
                    d.Add(5)
                    d.Add("County     _________________", fCN10, Brushes.Black, 25, fCN12.GetHeight, jL, False)
                    d.Add("Township   _________________", fCN10, Brushes.Black, 300, fCN12.GetHeight, jL, True)
                    d.Add("Range      _________________", fCN10, Brushes.Black, 25, fCN12.GetHeight, jL, False)
                    d.Add("Section    _________________", fCN10, Brushes.Black, 300, fCN12.GetHeight, jL, False)
                    If blend_row.bm_grid <> "" Then
                        d.Add("Grid:  " & blend_row.bm_grid, fCN10, Brushes.Black, 750, fCN10.GetHeight, jR, True)
                    Else
                        d.Add("", fCN10, Brushes.Black, 750, fCN10.GetHeight, jR, True)
                    End If
                End If
            End If


            d.Add(5)

            ' For liquid blends, gallons per acre is qty / weight / acres; for example 8000 / 8 /
            ' 100 gives 10.00. Dry blends show qty / acres, so 8000 / 100 gives 80.00 LBS/Acre.
            If blend_row.bm_liquid = 1 Then
                d.Add("GAL/Acre  " & FormatNumber(blend_row.bm_qty / blend_row.bm_weight / blend_row.bm_acres, 2), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            Else
                d.Add("LBS/Acre  " & FormatNumber(blend_row.bm_qty / blend_row.bm_acres, 2), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
            End If

            d.Add(10)
            ' The gray rule from x 25 to 775 separates the header from the conditions form; the
            ' same call shape recurs wherever a full-width line is needed.
            d.Add(Pens.Gray, 25, 775, 0)
            d.Add(10)

            ' BlendShortSpray picks a compact conditions grid 540 wide (25 to 565); the Else
            ' branch prints the long form across the full width with extra hand-fill fields.
            If My.Settings.BlendShortSpray Then

                d.Add("CROP: " & blend_row.bm_crop, fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                d.Add("ACRES: " & blend_row.bm_acres, fCN8, Brushes.Black, 150, fCN8.GetHeight, jL, False)
                d.Add("CROP HEIGHT:  _______", fCN8, Brushes.Black, 250, fCN8.GetHeight, jL, False)
                d.Add("WEED HEIGHT:  _______", fCN8, Brushes.Black, 565, fCN8.GetHeight, jR, True)

                d.Add(10)
                ' Seven vertical rules from 25 to 565, 90 apart, with a third value of 107, frame
                ' six columns; each column's text starts 5 to the right at 30, 120, 210 and
                ' onward.
                d.Add(Pens.Gray, 25, 565, 0)
                d.Add(Pens.Gray, 25, 25, 107)
                d.Add(Pens.Gray, 115, 115, 107)
                d.Add(Pens.Gray, 205, 205, 107)
                d.Add(Pens.Gray, 295, 295, 107)
                d.Add(Pens.Gray, 385, 385, 107)
                d.Add(Pens.Gray, 475, 475, 107)
                d.Add(Pens.Gray, 565, 565, 107)

                d.Add(5)
                ' Each grid row has eight cells at x 30 to 660; the last two are empty here only
                ' so that the 660 cell can end the row with True.
                d.Add("FIELD", fCN8b, Brushes.Black, 30, fCN8b.GetHeight, jL, False)
                d.Add("TEMP", fCN8b, Brushes.Black, 120, fCN8b.GetHeight, jL, False)
                d.Add("WIND SPEED", fCN8b, Brushes.Black, 210, fCN8b.GetHeight, jL, False)
                d.Add("NOZZLE", fCN8b, Brushes.Black, 300, fCN8b.GetHeight, jL, False)
                d.Add("CROP", fCN8b, Brushes.Black, 390, fCN8b.GetHeight, jL, False)
                d.Add("DRIFT", fCN8b, Brushes.Black, 480, fCN8b.GetHeight, jL, False)
                d.Add("", fCN8b, Brushes.Black, 570, fCN8b.GetHeight, jL, False)
                d.Add("", fCN8b, Brushes.Black, 660, fCN8b.GetHeight, jL, True)

                ' Second header line of the same columns; an empty cell keeps TEMP as a one-line
                ' heading.
                d.Add("CONDITIONS", fCN8b, Brushes.Black, 30, fCN8b.GetHeight, jL, False)
                d.Add("", fCN8b, Brushes.Black, 120, fCN8b.GetHeight, jL, False)
                d.Add("DIRECTION", fCN8b, Brushes.Black, 210, fCN8b.GetHeight, jL, False)
                d.Add("TYPE", fCN8b, Brushes.Black, 300, fCN8b.GetHeight, jL, False)
                d.Add("STAGE", fCN8b, Brushes.Black, 390, fCN8b.GetHeight, jL, False)
                d.Add("AGENT USED", fCN8b, Brushes.Black, 480, fCN8b.GetHeight, jL, False)
                d.Add("", fCN8b, Brushes.Black, 570, fCN8b.GetHeight, jL, False)
                d.Add("", fCN8b, Brushes.Black, 660, fCN8b.GetHeight, jL, True)

                d.Add(5)
                d.Add(Pens.Gray, 25, 565, 0)
                d.Add(5)

                ' The option rows list choices to be circled by hand under each heading, with
                ' blank cells where a value is written in.
                d.Add("WET / DRY", fCN8, Brushes.Black, 30, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 120, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 210, fCN8.GetHeight, jL, False)
                d.Add("XR", fCN8, Brushes.Black, 300, fCN8.GetHeight, jL, False)
                d.Add("NT", fCN8, Brushes.Black, 390, fCN8.GetHeight, jL, False)
                d.Add("YES", fCN8, Brushes.Black, 480, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 570, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 660, fCN8.GetHeight, jL, True)
                d.Add(5)

                d.Add("CLODDY", fCN8, Brushes.Black, 30, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 120, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 210, fCN8.GetHeight, jL, False)
                d.Add("FLOOD", fCN8, Brushes.Black, 300, fCN8.GetHeight, jL, False)
                d.Add("PRE", fCN8, Brushes.Black, 390, fCN8.GetHeight, jL, False)
                d.Add("NO", fCN8, Brushes.Black, 480, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 570, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 660, fCN8.GetHeight, jL, True)

                d.Add(5)
                d.Add("TRASHY", fCN8, Brushes.Black, 30, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 120, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 210, fCN8.GetHeight, jL, False)
                d.Add("AI", fCN8, Brushes.Black, 300, fCN8.GetHeight, jL, False)
                d.Add("POST", fCN8, Brushes.Black, 390, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 480, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 570, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 660, fCN8.GetHeight, jL, True)

                d.Add(5)
                d.Add("", fCN8, Brushes.Black, 30, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 120, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 210, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 300, fCN8.GetHeight, jL, False)
                d.Add("DROPS", fCN8, Brushes.Black, 390, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 480, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 570, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 660, fCN8.GetHeight, jL, True)

                d.Add(5)
                d.Add(Pens.Gray, 25, 565, 0)

                d.Add(15)
                ' The rinse and previous-chemical fields are always hand-filled in the short form.
                d.Add("PREV CHEM/WO: _______________", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                d.Add("RINSED PRIOR: YES / NO", fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                d.Add("RINSED AFTER: YES / NO", fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)

                d.Add(10)
                d.Add("DATE APPLIED: _______________", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                d.Add("START TIME:   __________AM/PM", fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                d.Add("END TIME:     __________AM/PM", fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)

                d.Add(10)
                ' An operator of 0, or one missing from the operators table, leaves applicator,
                ' licence and expiry blank; only a found operator prints its name with the blend's
                ' licence and expiry date.
                If blend_row.bm_operator <> 0 Then
                    Dim oper_row As data.operatorsRow = OperatorData.Rows.Find(New Object() {blend_row.bm_operator})
                    If oper_row Is Nothing = False Then
                        d.Add("APPLICATOR:   " & oper_row.op_name, fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                        d.Add("LICENSE NO:   " & blend_row.bm_license, fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                        d.Add("EXP. DATE:    " & blend_row.bm_expdate.ToString("MM/dd/yyyy"), fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)
                    Else
                        d.Add("APPLICATOR:   _______________", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                        d.Add("LICENSE NO:   _______________", fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                        d.Add("EXP. DATE:    _______________", fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)
                    End If
                Else
                    d.Add("APPLICATOR:   _______________", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                    d.Add("LICENSE NO:   _______________", fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                    d.Add("EXP. DATE:    _______________", fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)
                End If

                d.Add(10)
                ' A machine of 0 prints a blank line; otherwise its description is fetched by ID
                ' from the machines adapter.
                If blend_row.bm_machine <> 0 Then
                    d.Add("MACHINE:      " & MachineAdapter.MachineDescription(blend_row.bm_machine), fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, True)
                Else
                    d.Add("MACHINE:      _______________", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, True)
                End If


            Else


                ' The long form starts with crop and acres from the blend and four hand-fill crop
                ' fields at 25, 175, 325, 450 and 625.
                d.Add("CROP: " & blend_row.bm_crop, fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                d.Add("ACRES: " & blend_row.bm_acres, fCN8, Brushes.Black, 175, fCN8.GetHeight, jL, False)
                d.Add("YEAR: _______", fCN8, Brushes.Black, 325, fCN8.GetHeight, jL, False)
                d.Add("STAGE/HEIGHT: _______", fCN8, Brushes.Black, 450, fCN8.GetHeight, jL, False)
                d.Add("PLANT DATE:   _______", fCN8, Brushes.Black, 625, fCN8.GetHeight, jL, True)

                d.Add(10)
                d.Add("TARGET PESTS:", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                d.Add("WEEDS / INSECTS / DISEASE", fCN8, Brushes.Black, 175, fCN8.GetHeight, jL, False)
                d.Add("WEED HEIGHT:  _______", fCN8, Brushes.Black, 450, fCN8.GetHeight, jL, False)
                d.Add("ROW SPACING:  _______", fCN8, Brushes.Black, 625, fCN8.GetHeight, jL, True)

                d.Add(10)
                d.Add("LOADING SITE:", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                d.Add("_________________________", fCN8, Brushes.Black, 175, fCN8.GetHeight, jL, False)
                d.Add("SITE ON MAP:    Y / N", fCN8, Brushes.Black, 625, fCN8.GetHeight, jL, True)


                d.Add(15)
                ' The long grid spans 25 to 775 with nine vertical rules at height value 124:
                ' eight 90-wide columns from 25 to 655, then a wider 120 column ending at 775.
                d.Add(Pens.Gray, 25, 775, 0)

                d.Add(Pens.Gray, 25, 25, 124)
                d.Add(Pens.Gray, 115, 115, 124)
                d.Add(Pens.Gray, 205, 205, 124)
                d.Add(Pens.Gray, 295, 295, 124)
                d.Add(Pens.Gray, 385, 385, 124)
                d.Add(Pens.Gray, 475, 475, 124)
                d.Add(Pens.Gray, 565, 565, 124)
                d.Add(Pens.Gray, 655, 655, 124)
                d.Add(Pens.Gray, 775, 775, 124)

                d.Add(5)
                ' Two header lines per column again; SOIL and WIND appear twice because the second
                ' line splits them into TYPE/CONDITIONS and SPEED/DIRECTION.
                d.Add("FIELD", fCN8b, Brushes.Black, 30, fCN8b.GetHeight, jL, False)
                d.Add("SOIL", fCN8b, Brushes.Black, 120, fCN8b.GetHeight, jL, False)
                d.Add("SOIL", fCN8b, Brushes.Black, 210, fCN8b.GetHeight, jL, False)
                d.Add("", fCN8b, Brushes.Black, 300, fCN8b.GetHeight, jL, False)
                d.Add("", fCN8b, Brushes.Black, 390, fCN8b.GetHeight, jL, False)
                d.Add("WIND", fCN8b, Brushes.Black, 480, fCN8b.GetHeight, jL, False)
                d.Add("WIND", fCN8b, Brushes.Black, 570, fCN8b.GetHeight, jL, False)
                d.Add("", fCN8b, Brushes.Black, 660, fCN8b.GetHeight, jL, True)

                d.Add("CONDITIONS", fCN8b, Brushes.Black, 30, fCN8b.GetHeight, jL, False)
                d.Add("TYPE", fCN8b, Brushes.Black, 120, fCN8b.GetHeight, jL, False)
                d.Add("CONDITIONS", fCN8b, Brushes.Black, 210, fCN8b.GetHeight, jL, False)
                d.Add("WEATHER", fCN8b, Brushes.Black, 300, fCN8b.GetHeight, jL, False)
                d.Add("TEMP", fCN8b, Brushes.Black, 390, fCN8b.GetHeight, jL, False)
                d.Add("SPEED", fCN8b, Brushes.Black, 480, fCN8b.GetHeight, jL, False)
                d.Add("DIRECTION", fCN8b, Brushes.Black, 570, fCN8b.GetHeight, jL, False)
                d.Add("METHOD", fCN8b, Brushes.Black, 660, fCN8b.GetHeight, jL, True)
                d.Add(5)
                d.Add(Pens.Gray, 25, 775, 0)
                d.Add(5)

                ' Each option row fills the eight columns in the header's order, with TEMP and
                ' SPEED left blank to be written in.
                d.Add("DRY", fCN8, Brushes.Black, 30, fCN8.GetHeight, jL, False)
                d.Add("SANDY", fCN8, Brushes.Black, 120, fCN8.GetHeight, jL, False)
                d.Add("FINE", fCN8, Brushes.Black, 210, fCN8.GetHeight, jL, False)
                d.Add("SUNNY", fCN8, Brushes.Black, 300, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 390, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 480, fCN8.GetHeight, jL, False)
                d.Add("N NE", fCN8, Brushes.Black, 570, fCN8.GetHeight, jL, False)
                d.Add("EPP", fCN8, Brushes.Black, 660, fCN8.GetHeight, jL, True)

                d.Add(5)
                d.Add("GOOD", fCN8, Brushes.Black, 30, fCN8.GetHeight, jL, False)
                d.Add("CLAY", fCN8, Brushes.Black, 120, fCN8.GetHeight, jL, False)
                d.Add("MEDIUM", fCN8, Brushes.Black, 210, fCN8.GetHeight, jL, False)
                d.Add("PT CLOUDY", fCN8, Brushes.Black, 300, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 390, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 480, fCN8.GetHeight, jL, False)
                d.Add("E SE", fCN8, Brushes.Black, 570, fCN8.GetHeight, jL, False)
                d.Add("PPI", fCN8, Brushes.Black, 660, fCN8.GetHeight, jL, True)

                d.Add(5)
                d.Add("WET", fCN8, Brushes.Black, 30, fCN8.GetHeight, jL, False)
                d.Add("HEAVY", fCN8, Brushes.Black, 120, fCN8.GetHeight, jL, False)
                d.Add("CORSE", fCN8, Brushes.Black, 210, fCN8.GetHeight, jL, False)
                d.Add("CLOUDY", fCN8, Brushes.Black, 300, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 390, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 480, fCN8.GetHeight, jL, False)
                d.Add("S SW", fCN8, Brushes.Black, 570, fCN8.GetHeight, jL, False)
                d.Add("PRE", fCN8, Brushes.Black, 660, fCN8.GetHeight, jL, True)

                d.Add(5)
                d.Add("", fCN8, Brushes.Black, 30, fCN8.GetHeight, jL, False)
                d.Add("NO-TILL", fCN8, Brushes.Black, 120, fCN8.GetHeight, jL, False)
                d.Add("LUMPY", fCN8, Brushes.Black, 210, fCN8.GetHeight, jL, False)
                d.Add("HUMID", fCN8, Brushes.Black, 300, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 390, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 480, fCN8.GetHeight, jL, False)
                d.Add("W NW", fCN8, Brushes.Black, 570, fCN8.GetHeight, jL, False)
                d.Add("POST", fCN8, Brushes.Black, 660, fCN8.GetHeight, jL, True)

                d.Add(5)
                d.Add("", fCN8, Brushes.Black, 30, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 120, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 210, fCN8.GetHeight, jL, False)
                d.Add("RAIN", fCN8, Brushes.Black, 300, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 390, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 480, fCN8.GetHeight, jL, False)
                d.Add("", fCN8, Brushes.Black, 570, fCN8.GetHeight, jL, False)
                d.Add("DROPS", fCN8, Brushes.Black, 660, fCN8.GetHeight, jL, True)
                d.Add(5)

                d.Add(Pens.Gray, 25, 775, 0)
                d.Add(15)
                ' Below the grid the long form prints three-column hand-fill rows at x 25, 275 and
                ' 525, each row ended by its 525 cell.
                d.Add("DATE APPLIED: _______________", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                d.Add("START TIME:   _______________", fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                d.Add("END TIME:     _______________", fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)

                d.Add(10)
                d.Add("UNIT:         _______________", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                d.Add("CARRIER:      _______________", fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                d.Add("GAL/ACRE:     _______________", fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)

                d.Add(10)
                d.Add("TIP SIZE:     _______________", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                d.Add("PRESSURE:     _______________", fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                ' An empty third cell is needed so that this row still ends at x 525.
                d.Add("", fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)

                d.Add(10)
                d.Add("PREV CHEM/WO: _______________", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                d.Add("RINSED PRIOR: YES / NO", fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                d.Add("RINSED AFTER: YES / NO", fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)

                d.Add(10)
                d.Add("NOTIFICATION: ORAL / POSTED", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                d.Add("WPS & ATCP29: YES / NO", fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                d.Add("ROTATE REST:  YES / NO", fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)

                d.Add(10)
                d.Add("TENDER:       _______________", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                d.Add("OTHER:        _______________", fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                d.Add("ACRES:        _______________", fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)

                d.Add(10)
                ' Unlike the short form, when no operator is found or none is set, a licence on
                ' the blend still prints with its expiry date; only a missing licence leaves both
                ' blank.
                If blend_row.bm_operator <> 0 Then
                    Dim oper_row As data.operatorsRow = OperatorData.Rows.Find(New Object() {blend_row.bm_operator})
                    If oper_row Is Nothing = False Then
                        d.Add("APPLICATOR:   " & oper_row.op_name, fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                        d.Add("LICENSE NO:   " & blend_row.bm_license, fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                        d.Add("EXP. DATE:    " & blend_row.bm_expdate.ToString("MM/dd/yyyy"), fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)
                    Else
                        d.Add("APPLICATOR:   _______________", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                        ' With VB string comparison, an empty licence also counts as Nothing and
                        ' takes the blank branch.
                        If blend_row.bm_license <> Nothing Then
                            d.Add("LICENSE NO:   " & blend_row.bm_license, fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                            d.Add("EXP. DATE:    " & blend_row.bm_expdate.ToString("MM/dd/yyyy"), fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)
                        Else
                            d.Add("LICENSE NO:   _______________", fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                            d.Add("EXP. DATE:    _______________", fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)
                        End If
                    End If
                Else
                    d.Add("APPLICATOR:   _______________", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, False)
                    If blend_row.bm_license <> Nothing Then
                        d.Add("LICENSE NO:   " & blend_row.bm_license, fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                        d.Add("EXP. DATE:    " & blend_row.bm_expdate.ToString("MM/dd/yyyy"), fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)
                    Else
                        d.Add("LICENSE NO:   _______________", fCN8, Brushes.Black, 275, fCN8.GetHeight, jL, False)
                        d.Add("EXP. DATE:    _______________", fCN8, Brushes.Black, 525, fCN8.GetHeight, jL, True)
                    End If
                End If

                d.Add(10)
                If blend_row.bm_machine <> 0 Then
                    d.Add("MACHINE:      " & MachineAdapter.MachineDescription(blend_row.bm_machine), fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, True)
                Else
                    d.Add("MACHINE:      _______________", fCN8, Brushes.Black, 25, fCN8.GetHeight, jL, True)
                End If

            End If


            d.Add(15)
            d.Add(Pens.Gray, 25, 775, 0)
            d.Add(5)
            ' The product table has four columns: description left at 25, then rate per acre,
            ' total quantity and a hand-filled used amount, each right-aligned at 450, 650 and
            ' 775.
            d.Add("PRODUCT", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            d.Add("RATE", fCN10b, Brushes.Black, 450, fCN10b.GetHeight, jR, False)
            d.Add("TOTAL", fCN10b, Brushes.Black, 650, fCN10b.GetHeight, jR, False)
            d.Add("TOTAL", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            d.Add("DESCRIPTION", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
            d.Add("PER ACRE", fCN10b, Brushes.Black, 450, fCN10b.GetHeight, jR, False)
            d.Add("QUANTITY", fCN10b, Brushes.Black, 650, fCN10b.GetHeight, jR, False)
            d.Add("USED", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            d.Add(5)
            d.Add(Pens.Gray, 25, 775, 0)
            d.Add(5)

            ' First pass: hazmat becomes True as soon as any detail row has a code other than F,
            ' C, A or R; it is never reset, so one such row turns it on for the whole order.
            For Each row As data.blend_detailRow In DetailData.Rows
                If row.bd_code <> "F" And row.bd_code <> "C" And row.bd_code <> "A" And row.bd_code <> "R" Then
                    hazmat = True
                End If
            Next

            ' Second pass prints each row with nonzero quantity in table order. F/R rows and A/C
            ' rows are handled by separate blocks, and all other codes are handled by the hazmat
            ' block.
            For Each row As data.blend_detailRow In DetailData.Rows
                ' For F and R rows of a liquid blend, rate and total are turned into gallons by
                ' dividing by the item's weight per gallon; dry blends print them unchanged in
                ' bd_ua.
                If (row.bd_code = "F" Or row.bd_code = "R") Then
                    If row.bd_qty <> 0 Then
                        If blend_row.bm_liquid = 1 Then
                            d.Add(ItemDescription(row.bd_item, 0), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                            ' For example, a rate of 16 with 8 per gallon gives "2.00 GAL";
                            ' PadLeft(4) turns "GAL" into " GAL", so one space separates number
                            ' and unit.
                            d.Add(String.Format("{0}{1}", FormatNumber(row.bd_rate / SourceAdapter.WeightPerGallon(row.bd_item).Value, 2), "GAL".PadLeft(4)), fCN12b, Brushes.Black, 450, fCN12b.GetHeight, jR, False)
                            d.Add(String.Format("{0}{1}", FormatNumber(row.bd_qty / SourceAdapter.WeightPerGallon(row.bd_item).Value, 2), "GAL".PadLeft(4)), fCN12b, Brushes.Black, 650, fCN12b.GetHeight, jR, False)
                            ' The format string has no placeholder, so the cell is always the
                            ' blank "______" to be filled in by hand; the padded unit argument
                            ' does not appear.
                            d.Add(String.Format("______", row.bd_ua.PadLeft(4)), fCN12, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                            ' The EPA number, when present, goes on its own line under the
                            ' description in the small bold font, ending the row.
                            If ItemAdapter.EPANumber(row.bd_item).Length <> 0 Then d.Add(ItemAdapter.EPANumber(row.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                            d.Add(5)
                        Else
                            d.Add(ItemDescription(row.bd_item, 0), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                            ' Dry F and R rows print rate and total as stored, with the unit
                            ' padded to four characters, so "LB" shows as "  LB" after the number.
                            d.Add(String.Format("{0}{1}", FormatNumber(row.bd_rate, 2), row.bd_ua.PadLeft(4)), fCN12b, Brushes.Black, 450, fCN12b.GetHeight, jR, False)
                            d.Add(String.Format("{0}{1}", FormatNumber(row.bd_qty, 2), row.bd_ua.PadLeft(4)), fCN12b, Brushes.Black, 650, fCN12b.GetHeight, jR, False)
                            d.Add(String.Format("______", row.bd_ua.PadLeft(4)), fCN12, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                            If ItemAdapter.EPANumber(row.bd_item).Length <> 0 Then d.Add(ItemAdapter.EPANumber(row.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                            d.Add(5)
                        End If
                    End If
                End If

                If (row.bd_code = "A" Or row.bd_code = "C") Then
                    If row.bd_qty <> 0 Then
                        d.Add(ItemDescription(row.bd_item, 0), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                        d.Add(String.Format("{0}{1}", FormatNumber(row.bd_rate, 2), row.bd_ua.PadLeft(4)), fCN12b, Brushes.Black, 450, fCN12b.GetHeight, jR, False)
                        ' A and C rows, like the other-code rows below, convert the total. The quantity goes from bd_ua to
                        ' bd_us through lcu and is labelled with bd_us, while the rate stays in
                        ' bd_ua.
                        d.Add(String.Format("{0}{1}", FormatNumber(lcu.Convert(row.bd_ua, row.bd_us, row.bd_qty), 2), row.bd_us.PadLeft(4)), fCN12b, Brushes.Black, 650, fCN12b.GetHeight, jR, False)
                        d.Add(String.Format("______", row.bd_ua.PadLeft(4)), fCN12, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                        If ItemAdapter.EPANumber(row.bd_item).Length <> 0 Then d.Add(ItemAdapter.EPANumber(row.bd_item), fCN8b, Brushes.Black, 25, fCN8b.GetHeight, jL, True)
                        d.Add(5)
                    End If
                End If

                ' Because the first pass sets hazmat whenever such a row exists, these rows print
                ' whenever their quantity is nonzero; unlike the coded rows, no EPA line follows
                ' them.
                If hazmat = True Then
                    If row.bd_code <> "F" And row.bd_code <> "A" And row.bd_code <> "C" And row.bd_code <> "R" Then
                        If row.bd_qty <> 0 Then
                            d.Add(ItemDescription(row.bd_item, 0), fCN10, Brushes.Black, 25, fCN12b.GetHeight, jL, False)
                            d.Add(String.Format("{0}{1}", FormatNumber(row.bd_rate, 2), row.bd_ua.PadLeft(4)), fCN12b, Brushes.Black, 450, fCN12b.GetHeight, jR, False)
                            d.Add(String.Format("{0}{1}", FormatNumber(lcu.Convert(row.bd_ua, row.bd_us, row.bd_qty), 2), row.bd_us.PadLeft(4)), fCN12b, Brushes.Black, 650, fCN12b.GetHeight, jR, False)
                            d.Add(String.Format("______", row.bd_ua.PadLeft(4)), fCN12, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                            d.Add(5)
                        End If
                    End If
                End If
            Next

            ' Closing rule under the last product line.
            d.Add(Pens.Gray, 25, 775, 0)

            d.Add(15)

            ' Each comment block is printed only when non-empty. The Select sets the height value
            ' v from the text length, and the first true Case wins.
            If blend_row.bm_comment2 <> Nothing Then
                ' For example, 100 characters gives 32 and 200 gives 48; exactly 85 stays at 16,
                ' and anything over 255 is capped at 64.
                Select Case blend_row.bm_comment2.Length
                    Case Is > 255
                        v = 64

                    Case Is > 170
                        v = 48

                    Case Is > 85
                        v = 32

                    Case Else
                        v = 16
                End Select
                d.Add(blend_row.bm_comment2, fCN10b, Brushes.Black, 25, 750, v, jL)
                d.Add(5)
            End If

            ' Same height rule as the comment above; v is reassigned on each block, so no value
            ' carries over.
            If blend_row.bm_comment4 <> Nothing Then
                Select Case blend_row.bm_comment4.Length
                    Case Is > 255
                        v = 64

                    Case Is > 170
                        v = 48

                    Case Is > 85
                        v = 32

                    Case Else
                        v = 16
                End Select
                d.Add(blend_row.bm_comment4, fCN10b, Brushes.Black, 25, 750, v, jL)
                d.Add(5)
            End If

            ' Disclaimers are loaded for all locations and the row is found by the blend's bm_loc;
            ' these two objects are disposed right after use rather than in Finally.
            Dim spraydisclaimeradapter As New dataTableAdapters.agronomy_disclaimersTableAdapter
            Dim spraydisclaimerdata As New data.agronomy_disclaimersDataTable

            spraydisclaimeradapter.Fill(spraydisclaimerdata)
            Dim spraydisclaimerrow As data.agronomy_disclaimersRow = spraydisclaimerdata.Rows.Find(New Object() {blend_row.bm_loc})
            ' A location with no disclaimer row skips both the disclaimer and the policy text.
            If spraydisclaimerrow Is Nothing = False Then
                If spraydisclaimerrow.ad_spraydisc <> Nothing Then
                    ' The disclaimer uses the same length-to-height steps as the comments, but in
                    ' the smaller fCN8b font.
                    Select Case spraydisclaimerrow.ad_spraydisc.Length
                        Case Is > 255
                            v = 64

                        Case Is > 170
                            v = 48

                        Case Is > 85
                            v = 32

                        Case Else
                            v = 16
                    End Select
                    d.Add(spraydisclaimerrow.ad_spraydisc, fCN8b, Brushes.Black, 25, 750, v, jL)
                    d.Add(5)
                End If

                ' The spray policy is printed independently of the disclaimer, so either can
                ' appear alone.
                If spraydisclaimerrow.ad_spraypolicy <> Nothing Then
                    Select Case spraydisclaimerrow.ad_spraypolicy.Length
                        Case Is > 255
                            v = 64

                        Case Is > 170
                            v = 48

                        Case Is > 85
                            v = 32

                        Case Else
                            v = 16
                    End Select
                    d.Add(spraydisclaimerrow.ad_spraypolicy, fCN8b, Brushes.Black, 25, 750, v, jL)
                    d.Add(5)
                End If
            End If
            spraydisclaimeradapter.Dispose()
            spraydisclaimerdata.Dispose()

            d.Add(15)
            ' The signature and date line is the last item added, so it follows whatever comments
            ' and disclaimers came before.
            d.Add("Signed: ____________________________________  Date: ______________ ", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)


            ' Printing happens only after the whole document is built; the text of the
            ' TextSprayCopy control and the caller's printer name are passed through.
            d.Print(TextSprayCopy.Text, False, printer, False, False)


        Catch ex As Exception
            ' Any failure while loading data or building the document ends the method here without
            ' printing.
            ShowEx(ex, True, Nothing)
        Finally
            ' Runs on success and on failure; every table and adapter is created at declaration,
            ' so none is Nothing by this point.
            DetailData.Dispose()
            MasterData.Dispose()
            FarmData.Dispose()
            FldData.Dispose()
            OperatorData.Dispose()
            DetailAdapter.Dispose()
            MasterAdapter.Dispose()
            FarmAdapter.Dispose()
            FldAdapter.Dispose()
            ImageAdapter.Dispose()
            SourceAdapter.Dispose()
            ItemAdapter.Dispose()
            OperAdapter.Dispose()
            MachineAdapter.Dispose()
            SplitAdapter.Dispose()
            ' The remaining helper objects are only released by reference; none of them is
            ' disposed here.
            d = Nothing
            hold = Nothing
            buyer = Nothing
            lcu = Nothing
        End Try
    End Sub


End Class
