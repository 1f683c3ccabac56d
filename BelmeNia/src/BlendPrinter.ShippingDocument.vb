' Builds and prints a shipping document for one blend order of one account. PrintSHP loads the
' blend master and detail rows for that order, along with the full item master and item source
' tables. It then lays out a header, one block per detail row, PPE and placard summaries, order
' comments and a signature block through successive doc.Add calls, and sends the result to the
' named printer. Two settings shape the layout: LogoPath picks a logo header or a text-only
' header, and AldeRiaVersion7 picks one of two column sets for the item lines. PPE codes and
' hazard classes are gathered while the rows are walked, so both summaries have to come after the
' loop. The alignment objects jL, jC and jR and the fCN fonts are class-level state used here, and
' any exception goes to ShowEx.
Partial Public Class BlendPrinter
    Inherits Form


    ''' <summary>
    ''' blend and account together identify the order; they filter the blend tables and form the
    ''' composite key used with Rows.Find. printer is passed through unchanged to doc.Print at the
    ''' end.
    ''' </summary>
    Private Sub PrintSHP(ByVal blend As Long, ByVal account As Long, ByVal printer As String)

        ' Each table is created per call. im and iss are filled in full, so Rows.Find can look up
        ' any item that appears on a detail row.
        Dim bd As New data.blend_detailDataTable
        Dim bm As New data.blend_masterDataTable
        Dim af As New data.farm_masterDataTable
        Dim fm As New data.field_masterDataTable
        Dim pp As New data.ppe_masterDataTable
        Dim im As New data.item_masterDataTable
        Dim iss As New data.item_sourceDataTable

        ' spTableAdapter is used only for the split description. ppTableAdapter is used only when
        ' at least one PPE code was gathered.
        Dim bdTableAdapter As New dataTableAdapters.blend_detailTableAdapter
        Dim bmTableAdapter As New dataTableAdapters.blend_masterTableAdapter
        Dim afTableAdapter As New dataTableAdapters.farm_masterTableAdapter
        Dim fmTableAdapter As New dataTableAdapters.field_masterTableAdapter
        Dim issTableAdapter As New dataTableAdapters.item_sourceTableAdapter
        Dim imTableAdapter As New dataTableAdapters.item_masterTableAdapter
        Dim spTableAdapter As New dataTableAdapters.splits_masterTableAdapter
        Dim ppTableAdapter As New dataTableAdapters.ppe_masterTableAdapter


        ' These alignments are set on objects not declared in this method, so every Add that
        ' passes jL, jC or jR below depends on this step having run first.
        jL.Alignment = StringAlignment.Near
        jC.Alignment = StringAlignment.Center
        jR.Alignment = StringAlignment.Far

        Dim _bd_Row As data.blend_detailRow
        Dim _bm_Row As data.blend_masterRow
        Dim _pm_Row As data.ppe_masterRow
        Dim _im_Row As data.item_masterRow
        Dim _is_Row As data.item_sourceRow
        Dim doc As Document

        Dim _cName As CompanyHeader
        Dim _aName As AccountInfo
        Dim uc As New UnitConversion
        Dim hz As HazardousItem
        Dim hitem As String
        ' PPEList is rebuilt for each detail row, while PPECodes and Placard accumulate across all
        ' rows. Starting them at Nothing matters both for the string concatenation and for the "=
        ' Nothing" tests below.
        Dim PPEList As String = Nothing
        Dim PPECodes As String = Nothing
        Dim Placard As String = Nothing
        ' Height of the box used for each order comment, chosen from the comment's length further
        ' down.
        Dim ln As Double

        Try
            ' Master and detail rows are filtered by blend and account, and the farm rows by
            ' account only.
            bmTableAdapter.Fill_Blend_Account(bm, blend, account)
            bdTableAdapter.Fill_Blend_Account(bd, blend, account)
            afTableAdapter.Fill_Account(af, account)
            imTableAdapter.Fill(im)
            issTableAdapter.Fill(iss)

            ' Every later header and comment step reads _bm_Row. If no master row matches, the
            ' first member access throws, the Catch reports it, and nothing is printed.
            _bm_Row = bm.Rows.Find(New Object() {blend, account})
            doc = New Document
            doc.Add("SHIPPING DOCUMENT", fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
            ' For strings, "<> Nothing" is true only when the setting is non-empty. Because the
            ' contract check is nested, a contract number prints only when an emergency phone is
            ' also set.
            If My.Settings.AgronomyEmergencyPhone <> Nothing Then
                doc.Add("EMERGENCY TELEPHONE: " & My.Settings.AgronomyEmergencyPhone, fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
                If My.Settings.AgronomyEmergencyContrct <> Nothing Then
                    doc.Add("CONTRACT NUMBER: " & My.Settings.AgronomyEmergencyContrct, fCN10b, Brushes.Black, 25, 750, fCN10b.GetHeight, jC)
                End If
            End If
            ' The single-number Add calls are used between blocks to separate them vertically.
            doc.Add(5)

            ' Logo layout: the image goes at the right and the company header runs down the left.
            ' The Order # and Date entries then sit beside the first two account lines.
            If My.Settings.LogoPath <> Nothing Then
                doc.AddImage(My.Settings.LogoPath, 575, 40, 200, 150)

                _cName = New CompanyHeader
                With _cName
                    doc.Add(.Name, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    If .Location <> Nothing Then doc.Add(.Location, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address1 <> Nothing Then doc.Add(.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address2 <> Nothing Then doc.Add(.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    ' Any non-empty part prints the line. Trim removes only outer spaces, so with
                    ' State empty "Ames", "" and "50010" give "Ames  50010" with two spaces
                    ' inside.
                    If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then doc.Add(Trim(.City & " " & .State & " " & .Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Phone <> Nothing Then doc.Add(.Phone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End With
                doc.Add(15)

                ' In this branch, each label and value pair at x 600 and 775 is placed in the same
                ' call group as a left-hand account line, which ends with a True argument.
                _aName = New AccountInfo(account)
                With _aName
                    doc.Add("Account #" & account, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
                    doc.Add("Order #", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    doc.Add(blend, fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)


                    ' A company name wins over the person's name. Otherwise first and last names
                    ' are trimmed and joined, and the outer Trim drops the joining space when one
                    ' of them is empty.
                    If .CompanyName <> Nothing Then
                        doc.Add(.CompanyName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    Else
                        doc.Add(Trim(.FirstName.Trim & " " & .LastName.Trim), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    End If
                    doc.Add("Date", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    ' The order date is printed as two-digit month, two-digit day and four-digit
                    ' year.
                    doc.Add(_bm_Row.bm_orderdate.ToString("MM/dd/yyyy"), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    If .Address1 <> Nothing Then doc.Add(.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address2 <> Nothing Then doc.Add(.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then doc.Add(Trim(.City & " " & .State & " " & .Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End With

                ' A split number of 0 means no split, and in that case the split lines are left
                ' out.
                If _bm_Row.bm_split <> 0 Then
                    doc.Add(5)
                    doc.Add("Split #" & _bm_Row.bm_split, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    doc.Add(spTableAdapter.SplitDescription(_bm_Row.bm_split), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                End If
            Else
                ' Text-only layout: the Order # and Date entries sit beside the company name and
                ' the next line instead of the account lines. The account block then starts with
                ' its own Account # line.
                _cName = New CompanyHeader
                With _cName
                    doc.Add(.Name, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                    doc.Add("Order #", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    doc.Add(blend, fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    doc.Add("Date", fCN10, Brushes.Black, 600, fCN10.GetHeight, jL, False)
                    doc.Add(_bm_Row.bm_orderdate.ToString("MM/dd/yyyy"), fCN10, Brushes.Black, 775, fCN10.GetHeight, jR, True)
                    If .Location <> Nothing Then doc.Add(.Location, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address1 <> Nothing Then doc.Add(.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address2 <> Nothing Then doc.Add(.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then doc.Add(Trim(.City & " " & .State & " " & .Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Phone <> Nothing Then doc.Add(.Phone, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End With
                doc.Add(15)

                _aName = New AccountInfo(account)
                With _aName
                    doc.Add("Account #" & account, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .CompanyName <> Nothing Then
                        doc.Add(.CompanyName, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    Else
                        doc.Add(Trim(.FirstName.Trim & " " & .LastName.Trim), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                    End If
                    If .Address1 <> Nothing Then doc.Add(.Address1, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .Address2 <> Nothing Then doc.Add(.Address2, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    If .City <> Nothing Or .State <> Nothing Or .Zip <> Nothing Then doc.Add(Trim(.City & " " & .State & " " & .Zip), fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                End With

                If _bm_Row.bm_split <> 0 Then
                    doc.Add(5)
                    doc.Add("Split #" & _bm_Row.bm_split, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                    doc.Add(spTableAdapter.SplitDescription(_bm_Row.bm_split), fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, True)
                End If
            End If

            doc.Add(5)
            ' A gray horizontal rule from x 25 to 775 frames the column headings above and below.
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)

            ' The heading x positions must match the item lines in the loop. Version 7 uses 25,
            ' 45, 325, 530, 625, 675 and 775; the other layout uses 25, 45, 350, 500, 625 and 775.
            If My.Settings.AldeRiaVersion7 Then
                doc.Add("HM", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                doc.Add("DESCRIPTION", fCN10b, Brushes.Black, 45, fCN12b.GetHeight, jL, False)
                doc.Add("CONTAINERS", fCN10b, Brushes.Black, 325, fCN10b.GetHeight, jL, False)
                doc.Add("LBS", fCN10b, Brushes.Black, 530, fCN10b.GetHeight, jR, False)
                doc.Add("ORDERED", fCN10b, Brushes.Black, 625, fCN10b.GetHeight, jR, False)
                doc.Add("UOM", fCN10b, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
                doc.Add("SHIPPED", fCN10b, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
            Else
                doc.Add("HM", fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                doc.Add("DESCRIPTION", fCN10b, Brushes.Black, 45, fCN12b.GetHeight, jL, False)
                doc.Add("UNIT", fCN12b, Brushes.Black, 350, fCN12b.GetHeight, jL, False)
                doc.Add("ORDERED", fCN12b, Brushes.Black, 500, fCN12b.GetHeight, jR, False)
                doc.Add("SHIPPED", fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                doc.Add("WEIGHT", fCN12b, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
            End If
            doc.Add(5)
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(5)

            ' Detail rows print in the order they sit in the filled table. Each row is handled by
            ' at most one of the three code branches below.
            For Each _bd_Row In bd.Rows

                ' Both lookups use the item as key and return Nothing when no row exists. The A/C
                ' block and the gallons case guard _is_Row.
                _im_Row = im.Rows.Find(_bd_Row.bd_item)
                _is_Row = iss.Rows.Find(_bd_Row.bd_item)
                ' Cleared per row so the displayed PPE codes belong to this item only.
                PPEList = Nothing
                hitem = Nothing
                ' hitem stays Nothing for non-hazardous items, which leaves the HM column blank.
                ' Hazardous items get "X".
                hz = New HazardousItem(_bd_Row.bd_item)
                If hz.Hazardous() Then hitem = "X"

                ' Rows coded F or R are printed by quantity without a bd_ua conversion.
                If _bd_Row.bd_code = "F" Or _bd_Row.bd_code = "R" Then

                    ' Rows with zero quantity are skipped entirely, so they contribute no EPA
                    ' line, warnings, PPE codes or placard class.
                    If _bd_Row.bd_qty <> 0 Then

                        If My.Settings.AldeRiaVersion7 Then
                            doc.Add(hitem, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                            doc.Add(Helpers.ItemDescription(_bd_Row.bd_item, 0), fCN10, Brushes.Black, 45, fCN12b.GetHeight, jL, False)
                            doc.Add("", fCN10, Brushes.Black, 325, fCN10b.GetHeight, jL, False)
                            ' The LBS column shows bd_qty as stored, without conversion.
                            doc.Add(FormatNumber(_bd_Row.bd_qty, , , , ), fCN10, Brushes.Black, 530, fCN10b.GetHeight, jR, False)
                            ' The first character of the unit picks the ORDERED value, so bd_us
                            ' must have at least one character or Substring throws into the Catch.
                            ' Example: 4000 with unit "TON" prints 4000 / 2000 = 2.
                            Select Case _bd_Row.bd_us.Substring(0, 1)
                                Case "T"
                                    'tons
                                    doc.Add(FormatNumber(_bd_Row.bd_qty / 2000, , , , ), fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                                Case "G"
                                    'gallons
                                    doc.Add(FormatNumber(_bd_Row.bd_qty / If(_is_Row Is Nothing, 1, _is_Row.is_weight), , , , ), fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                                Case Else
                                    'all other units
                                    doc.Add(FormatNumber(_bd_Row.bd_qty, , , , ), fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                            End Select
                            ' The UOM column shows the full unit string, not just the first
                            ' character that chose the case above.
                            doc.Add(_bd_Row.bd_us, fCN10, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
                            ' The SHIPPED column is left as a blank line to be filled in by hand.
                            doc.Add("_______", fCN10, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                        Else
                            'Print product
                            If _bm_Row.bm_liquid() = 1 Then
                                doc.Add(hitem, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                                doc.Add(Helpers.ItemDescription(_bd_Row.bd_item, 0), fCN10, Brushes.Black, 45, fCN12b.GetHeight, jL, False)
                                doc.Add("GAL", fCN10, Brushes.Black, 350, fCN12b.GetHeight, jL, False)
                                ' WeightPerGallon returns a nullable value, and .Value throws into
                                ' the Catch when no weight exists. Example: 1000 / 8.5 = 117.65 at
                                ' two decimals.
                                doc.Add(FormatNumber(_bd_Row.bd_qty / issTableAdapter.WeightPerGallon(_bd_Row.bd_item).Value, 2, , , ), fCN12b, Brushes.Black, 500, fCN12b.GetHeight, jR, False)
                                doc.Add("_______", fCN10, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                                ' The weight column shows uc.Convert("LBS", bd_us, bd_qty)
                                ' followed by the unit left-padded to four characters. "LB"
                                ' becomes "  LB" and "GAL" becomes " GAL", which separates it from
                                ' the number; units of four or more characters get no space.
                                doc.Add(String.Format("{0}{1}", FormatNumber(uc.Convert("LBS", _bd_Row.bd_us, _bd_Row.bd_qty), 2, , , ), _bd_Row.bd_us.PadLeft(4, " ")), fCN10, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                            Else
                                'If Not liquid, print this line.
                                doc.Add(hitem, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                                doc.Add(Helpers.ItemDescription(_bd_Row.bd_item, 0), fCN10, Brushes.Black, 45, fCN12b.GetHeight, jL, False)
                                ' For dry product the unit column shows bd_us and ORDERED shows
                                ' bd_qty at two decimals.
                                doc.Add(_bd_Row.bd_us, fCN10, Brushes.Black, 350, fCN12b.GetHeight, jL, False)
                                doc.Add(FormatNumber(_bd_Row.bd_qty, 2, , , ), fCN12b, Brushes.Black, 500, fCN12b.GetHeight, jR, False)
                                doc.Add("_______", fCN10, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                                doc.Add(String.Format("{0}{1}", FormatNumber(uc.Convert("LBS", _bd_Row.bd_us, _bd_Row.bd_qty), 2, , , ), _bd_Row.bd_us.PadLeft(4, " ")), fCN10, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                            End If
                        End If

                        ' A non-zero Length converts to True, so the EPA number prints only when
                        ' it is non-empty. EPANumber is queried twice for each printed row.
                        If imTableAdapter.EPANumber(_bd_Row.bd_item).Length Then doc.Add(imTableAdapter.EPANumber(_bd_Row.bd_item), fCN8b, Brushes.Black, 45, fCN8b.GetHeight, jL, True)

                        ' PrintWarnings gates the warning lines and also the PPE and placard
                        ' gathering. An item for which it returns False adds nothing to either
                        ' summary.
                        If hz.PrintWarnings() Then
                            If hz.Restricted() Then doc.Add("RESTRICTED CHEMICAL", fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                            If hz.Hazard1 <> "" Then doc.Add(hz.Hazard1, fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                            If hz.Hazard2 <> "" Then doc.Add(hz.Hazard2, fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                            If hz.Hazard3 <> "" Then doc.Add(hz.Hazard3, fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                            ' Each non-empty PPE field adds "code,". The printed list drops the
                            ' final comma: PPE1 "3" and PPE4 "7" give "3,7," shown as "PPE Codes:
                            ' 3,7". PPECodes keeps the trailing comma so the next item appends
                            ' cleanly: "3,7," & "7," gives "3,7,7,".
                            If hz.PPE1 <> "" Or hz.PPE2 <> "" Or hz.PPE3 <> "" Or hz.PPE4 <> "" Or hz.PPE5 <> "" Or hz.PPE6 <> "" Then
                                If hz.PPE1 <> "" Then PPEList &= hz.PPE1 & ","
                                If hz.PPE2 <> "" Then PPEList &= hz.PPE2 & ","
                                If hz.PPE3 <> "" Then PPEList &= hz.PPE3 & ","
                                If hz.PPE4 <> "" Then PPEList &= hz.PPE4 & ","
                                If hz.PPE5 <> "" Then PPEList &= hz.PPE5 & ","
                                If hz.PPE6 <> "" Then PPEList &= hz.PPE6 & ","
                                doc.Add("PPE Codes: " & PPEList.Substring(0, PPEList.Length - 1), fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                                PPECodes = PPECodes & PPEList
                            End If
                            ' An REI of 0 prints no re-entry line.
                            If hz.REI <> 0 Then doc.Add("Re-entry Interval (Hours): " & hz.REI, fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                            ' For the first class, Nothing & " " & class trimmed is just the
                            ' class. An empty HazardClass leaves "", which equals Nothing in VB
                            ' string comparison, so the next class is again treated as the first.
                            If Placard = Nothing Then
                                Placard = Trim(Placard & " " & hz.HazardClass)
                            Else
                                ' A class already present in Placard as a whole space-separated
                                ' entry is not appended again. Classes are
                                ' kept in first-seen order, separated by single spaces.
                                If (" " & Placard & " ").Contains(" " & hz.HazardClass & " ") = False Then Placard = Trim(Placard & " " & hz.HazardClass)
                            End If
                        End If
                        ' Spacing after each printed item block, which is added only when the
                        ' quantity is non-zero.
                        doc.Add(5)
                    End If
                End If


                ' A and C rows convert bd_qty from bd_ua to bd_us through uc.Convert before
                ' printing.
                If _bd_Row.bd_code = "A" Or _bd_Row.bd_code = "C" Then

                    ' pwgt is the per-unit weight used for the LBS column. It is 1 when the item
                    ' has no source row, so LBS then equals the converted amount.
                    Dim pwgt As Double


                    If _is_Row Is Nothing = False Then
                        pwgt = _is_Row.is_weight
                    Else
                        pwgt = 1
                    End If

                    If _bd_Row.bd_qty <> 0 Then
                        If My.Settings.AldeRiaVersion7 Then
                            doc.Add(hitem, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                            doc.Add(Helpers.ItemDescription(_bd_Row.bd_item, 0), fCN10, Brushes.Black, 45, fCN12b.GetHeight, jL, False)
                            ' Containers are the converted amount divided by im_packfactor,
                            ' formatted to two decimals and passed to Helpers.RoundUp, followed by
                            ' "x" and the pack size. Example: 25 / 2.5 gives "10.00" before
                            ' rounding. _im_Row is read here without a Nothing check.
                            doc.Add(String.Format("{0}x{1}", Helpers.RoundUp(FormatNumber(uc.Convert(_bd_Row.bd_ua, _bd_Row.bd_us, _bd_Row.bd_qty) / _im_Row.im_packfactor, 2, , , )), _im_Row.im_packsize), fCN10, Brushes.Black, 325, fCN10b.GetHeight, jL, False)
                            ' Example: a converted amount of 10 with pwgt 8.5 prints 85.00 under
                            ' LBS.
                            doc.Add(FormatNumber(uc.Convert(_bd_Row.bd_ua, _bd_Row.bd_us, _bd_Row.bd_qty) * pwgt, 2, , , ), fCN10, Brushes.Black, 530, fCN10b.GetHeight, jR, False)
                            doc.Add(FormatNumber(uc.Convert(_bd_Row.bd_ua, _bd_Row.bd_us, _bd_Row.bd_qty), 2, , , ), fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                            doc.Add(_bd_Row.bd_us, fCN10, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
                            doc.Add("_______", fCN10, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                        Else
                            ' In the non-version-7 layout, ORDERED and WEIGHT both show the same
                            ' converted amount, and WEIGHT also carries the padded unit.
                            doc.Add(hitem, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                            doc.Add(Helpers.ItemDescription(_bd_Row.bd_item, 0), fCN10, Brushes.Black, 45, fCN12b.GetHeight, jL, False)
                            doc.Add(_bd_Row.bd_us, fCN10, Brushes.Black, 350, fCN12b.GetHeight, jL, False)
                            doc.Add(FormatNumber(uc.Convert(_bd_Row.bd_ua, _bd_Row.bd_us, _bd_Row.bd_qty), 2, , , ), fCN12b, Brushes.Black, 500, fCN12b.GetHeight, jR, False)
                            doc.Add("_______", fCN10, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                            doc.Add(String.Format("{0}{1}", FormatNumber(uc.Convert(_bd_Row.bd_ua, _bd_Row.bd_us, _bd_Row.bd_qty), 2, , , ), _bd_Row.bd_us.PadLeft(4, " ")), fCN10, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                        End If

                        ' Same EPA check as in the F/R branch.
                        If imTableAdapter.EPANumber(_bd_Row.bd_item).Length Then doc.Add(imTableAdapter.EPANumber(_bd_Row.bd_item), fCN8b, Brushes.Black, 45, fCN8b.GetHeight, jL, True)

                        ' This repeats the F/R warning block line for line, and so does the block
                        ' in the next branch. All three copies must be kept in step, because
                        ' together they feed one shared PPECodes and Placard.
                        If hz.PrintWarnings() Then
                            If hz.Restricted() Then doc.Add("RESTRICTED CHEMICAL", fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                            If hz.Hazard1 <> "" Then doc.Add(hz.Hazard1, fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                            If hz.Hazard2 <> "" Then doc.Add(hz.Hazard2, fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                            If hz.Hazard3 <> "" Then doc.Add(hz.Hazard3, fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                            If hz.PPE1 <> "" Or hz.PPE2 <> "" Or hz.PPE3 <> "" Or hz.PPE4 <> "" Or hz.PPE5 <> "" Or hz.PPE6 <> "" Then
                                If hz.PPE1 <> "" Then PPEList &= hz.PPE1 & ","
                                If hz.PPE2 <> "" Then PPEList &= hz.PPE2 & ","
                                If hz.PPE3 <> "" Then PPEList &= hz.PPE3 & ","
                                If hz.PPE4 <> "" Then PPEList &= hz.PPE4 & ","
                                If hz.PPE5 <> "" Then PPEList &= hz.PPE5 & ","
                                If hz.PPE6 <> "" Then PPEList &= hz.PPE6 & ","
                                doc.Add("PPE Codes: " & PPEList.Substring(0, PPEList.Length - 1), fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                                PPECodes = PPECodes & PPEList
                            End If
                            If hz.REI <> 0 Then doc.Add("Re-entry Interval (Hours): " & hz.REI, fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                            If Placard = Nothing Then
                                Placard = Trim(Placard & " " & hz.HazardClass)
                            Else
                                If (" " & Placard & " ").Contains(" " & hz.HazardClass & " ") = False Then Placard = Trim(Placard & " " & hz.HazardClass)
                            End If
                        End If
                        doc.Add(5)
                    End If
                End If

                ' All other codes print only for items whose ServiceCode is 0. VB "And" does not
                ' short-circuit, so ServiceCode is queried, and .Value read, for every detail row,
                ' including F, R, A and C rows. A null result on any row throws into the Catch.
                If _bd_Row.bd_code <> "F" And _bd_Row.bd_code <> "A" And _bd_Row.bd_code <> "C" And _bd_Row.bd_code <> "R" And imTableAdapter.ServiceCode(_bd_Row.bd_item).Value = 0 Then
                    If _bd_Row.bd_qty <> 0 Then
                        If My.Settings.AldeRiaVersion7 Then
                            doc.Add(hitem, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                            doc.Add(Helpers.ItemDescription(_bd_Row.bd_item, 0), fCN10, Brushes.Black, 45, fCN12b.GetHeight, jL, False)
                            ' Empty strings keep the CONTAINERS and LBS columns blank for these
                            ' rows.
                            doc.Add("", fCN10, Brushes.Black, 325, fCN10b.GetHeight, jL, False)
                            doc.Add("", fCN10, Brushes.Black, 530, fCN10b.GetHeight, jR, False)
                            ' ORDERED shows the bd_ua to bd_us conversion, as in the A/C branch.
                            doc.Add(FormatNumber(uc.Convert(_bd_Row.bd_ua, _bd_Row.bd_us, _bd_Row.bd_qty), 2, , , ), fCN12b, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                            doc.Add(_bd_Row.bd_us, fCN10, Brushes.Black, 675, fCN10b.GetHeight, jR, False)
                            doc.Add("_______", fCN10, Brushes.Black, 775, fCN10b.GetHeight, jR, True)
                        Else
                            doc.Add(hitem, fCN10b, Brushes.Black, 25, fCN10b.GetHeight, jL, False)
                            doc.Add(Helpers.ItemDescription(_bd_Row.bd_item, 0), fCN10, Brushes.Black, 45, fCN12b.GetHeight, jL, False)
                            doc.Add(_bd_Row.bd_us, fCN10, Brushes.Black, 350, fCN12b.GetHeight, jL, False)
                            doc.Add(FormatNumber(uc.Convert(_bd_Row.bd_ua, _bd_Row.bd_us, _bd_Row.bd_qty), 2, , , ), fCN12b, Brushes.Black, 500, fCN12b.GetHeight, jR, False)
                            doc.Add("_______", fCN10, Brushes.Black, 625, fCN12b.GetHeight, jR, False)
                            doc.Add(String.Format("{0}{1}", FormatNumber(uc.Convert(_bd_Row.bd_ua, _bd_Row.bd_us, _bd_Row.bd_qty), 2, , , ), _bd_Row.bd_us.PadLeft(4, " ")), fCN10, Brushes.Black, 775, fCN12b.GetHeight, jR, True)
                        End If

                        If imTableAdapter.EPANumber(_bd_Row.bd_item).Length Then doc.Add(imTableAdapter.EPANumber(_bd_Row.bd_item), fCN8b, Brushes.Black, 45, fCN8b.GetHeight, jL, True)

                        If hz.PrintWarnings() Then
                            If hz.Restricted() Then doc.Add("RESTRICTED CHEMICAL", fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                            If hz.Hazard1 <> "" Then doc.Add(hz.Hazard1, fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                            If hz.Hazard2 <> "" Then doc.Add(hz.Hazard2, fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                            If hz.Hazard3 <> "" Then doc.Add(hz.Hazard3, fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                            If hz.PPE1 <> "" Or hz.PPE2 <> "" Or hz.PPE3 <> "" Or hz.PPE4 <> "" Or hz.PPE5 <> "" Or hz.PPE6 <> "" Then
                                If hz.PPE1 <> "" Then PPEList &= hz.PPE1 & ","
                                If hz.PPE2 <> "" Then PPEList &= hz.PPE2 & ","
                                If hz.PPE3 <> "" Then PPEList &= hz.PPE3 & ","
                                If hz.PPE4 <> "" Then PPEList &= hz.PPE4 & ","
                                If hz.PPE5 <> "" Then PPEList &= hz.PPE5 & ","
                                If hz.PPE6 <> "" Then PPEList &= hz.PPE6 & ","
                                doc.Add("PPE Codes: " & PPEList.Substring(0, PPEList.Length - 1), fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                                PPECodes = PPECodes & PPEList
                            End If
                            If hz.REI <> 0 Then doc.Add("Re-entry Interval (Hours): " & hz.REI, fCN8, Brushes.Black, 45, fCN8.GetHeight, jL, True)
                            If Placard = Nothing Then
                                Placard = Trim(Placard & " " & hz.HazardClass)
                            Else
                                If (" " & Placard & " ").Contains(" " & hz.HazardClass & " ") = False Then Placard = Trim(Placard & " " & hz.HazardClass)
                            End If
                        End If
                        doc.Add(5)
                    End If
                End If
            Next

            ' Closing rule under the last item block.
            doc.Add(Pens.Gray, 25, 775, 0)
            doc.Add(15)


            ' The PPE summary prints only when at least one item contributed codes.
            If PPECodes <> Nothing Then
                ' PPECodes always ends in a comma, so Split leaves an empty last element. For
                ' example, "3,7,7," gives {"3","7","7",""}.
                Dim Codes() As String = PPECodes.Split(",")
                ' ppe_master is loaded only here, and in full.
                ppTableAdapter.Fill(pp)
                For Each _pm_Row In pp.Rows
                    ' Output follows the ppe_master row order, not the order of the items. A code
                    ' listed by several items prints its line only once. A
                    ' code that is not numeric makes CInt throw, which is reported by the Catch.
                    For x As Integer = 0 To UBound(Codes) - 1
                        ' Both sides go through CInt, so a code and an ID such as "07" and 7 still
                        ' match.
                        If CInt(Codes(x)) = CInt(_pm_Row.pm_ppeid) Then
                            doc.Add("PPE Code " & _pm_Row.pm_ppeid & " - " & _pm_Row.pm_desc, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                            doc.Add(5)
                            Exit For
                        End If
                    Next
                Next
                doc.Add(5)
            End If


            ' Hazard classes appear in the order their items were first printed, for example "3
            ' 8".
            If Placard <> Nothing Then
                doc.Add("Placard: " & Placard, fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, True)
                doc.Add(5)
            End If

            ' Space between the summaries and the order comments.
            doc.Add(10)
            'Add double space
            If _bm_Row.bm_comment3 <> Nothing Then
                ' Box height grows by 16 for each 85 characters, with a cap of 64. For example, a
                ' 100-character comment gets 32, and anything over 255 characters gets 64.
                Select Case _bm_Row.bm_comment3.Length
                    Case Is <= 85 : ln = 16
                    Case Is <= 170 : ln = 32
                    Case Is <= 255 : ln = 48
                    Case Else : ln = 64
                End Select
                doc.Add(_bm_Row.bm_comment3, fCN10b, Brushes.Black, 25, 750, ln, jL)
                doc.Add(5)
            End If

            ' The second comment is sized by the same steps as the first.
            If _bm_Row.bm_comment4 <> Nothing Then
                Select Case _bm_Row.bm_comment4.Length
                    Case Is <= 85 : ln = 16
                    Case Is <= 170 : ln = 32
                    Case Is <= 255 : ln = 48
                    Case Else : ln = 64
                End Select
                doc.Add(_bm_Row.bm_comment4, fCN10b, Brushes.Black, 25, 750, ln, jL)
                doc.Add(5)
            End If


            ' The certification text is fixed and drawn in a box 750 wide and 48 high.
            Dim comment As String = "This is to certify that the above named materials are properly classified, described, packaged, marked, and labeled, and are in proper condition for transportation according to the applicable Department of Transportation regulations."

            doc.Add(comment, fCN8, Brushes.Black, 25, 750, 48, jL)
            doc.Add(15)
            ' The signature block pairs left entries at x 25 with right entries at x 350. Each
            ' pair ends with a True argument.
            doc.Add("Placard Offered:  Y / N", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            doc.Add("Refused:  Y / N", fCN10, Brushes.Black, 350, fCN10.GetHeight, jL, True)
            doc.Add(15)
            doc.Add("SHIPPER:  _______________________", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            doc.Add("RECEIVER: _______________________", fCN10, Brushes.Black, 350, fCN10.GetHeight, jL, True)
            doc.Add(10)
            doc.Add("PER:      _______________________", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            doc.Add("PER:      _______________________", fCN10, Brushes.Black, 350, fCN10.GetHeight, jL, True)
            doc.Add(10)
            doc.Add("DATE:     _____________", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            doc.Add("DATE:     _____________", fCN10, Brushes.Black, 350, fCN10.GetHeight, jL, True)
            doc.Add(20)
            doc.Add("DRIVER:   _______________________", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            doc.Add("VEHICLE:  _______________________", fCN10, Brushes.Black, 350, fCN10.GetHeight, jL, True)
            doc.Add(10)
            doc.Add("NET WGT:  _____________", fCN10, Brushes.Black, 25, fCN10.GetHeight, jL, False)
            ' Printing happens only after every step above has succeeded. TextShipCopy.Text and
            ' the printer name are passed through to doc.Print.
            doc.Print(TextShipCopy.Text, False, printer, False, False)

        Catch ex As Exception
            ' Any failure, from loading data to printing, ends here, and no document is printed.
            ShowEx(ex, True, Nothing)
        Finally
            ' The Finally block runs whether the document printed or an exception was reported.
            bd.Dispose()
            bm.Dispose()
            bdTableAdapter.Dispose()
            bmTableAdapter.Dispose()
            afTableAdapter.Dispose()
            fmTableAdapter.Dispose()
            spTableAdapter.Dispose()
            doc = Nothing
            _cName = Nothing
            _aName = Nothing
            uc = Nothing
        End Try

    End Sub

End Class
