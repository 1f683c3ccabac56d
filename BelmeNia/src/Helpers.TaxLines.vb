Imports System.Data.Odbc
Imports MySql.Data.MySqlClient
Imports System.Runtime.Remoting.Metadata.W3cXsd2001
Imports System.Security.Cryptography
Imports System.Text.StringBuilder
Imports System.Math
Imports System.Data.OleDb
Imports Microsoft.SqlServer.Server
Partial Module Helpers
    ''' <summary>
    ''' Builds or updates the tax lines for one sales item and returns the same table it was given.
    ''' The tax table must have the columns item, desc, upr, type, qty and amt. Rows are changed in
    ''' place, so the caller sees every change even when it ignores the return value. A code with a
    ''' nonzero rate is charged itself. A code with a zero rate is charged through its components
    ''' tc_code0 to tc_code9.
    ''' </summary>
    Public Function TaxLineData(ByVal tax As DataTable, ByVal taxcode As String, ByVal qty As Double, ByVal amt As Double, ByVal exempt As String, ByVal taxOntaxData As DataTable, splitCount As Long, pass As Long) As DataTable
        ' Adds the tax for one sale to the caller's table of tax lines. It loads every tax code
        ' and looks up the given code at the sales location, then at location 1, then at location
        ' 0. A code with a nonzero rate is merged into, or appended as, a line keyed by its item.
        ' A zero-rate code instead has each of its ten component codes looked up and merged or
        ' appended the same way, skipping any code listed in the space-separated exemption string.
        ' When splitCount exceeds 1 and the EnergyCalcTaxOnTax setting is on, a last pass builds
        ' an oldTax for each non-exempt component and adds its TaxOnTaxAmount to lines that
        ' already exist. The order is fixed: taxOntaxData is cleared first, the lines are built
        ' next, and the tax-on-tax pass comes last because it can only update rows that are
        ' already in the table.
        Dim taxCodeTa As New dataTableAdapters.tax_codesTableAdapter
        ' taxdt receives every tax code row on each call. It is the only source for both the main
        ' lookup and the component lookups, and nothing in this function writes it back to the
        ' database.
        Dim taxdt As New data.tax_codesDataTable
        ' taxdr holds the main code's row and does not change for the rest of the call. All twenty
        ' component blocks, ten that build lines and ten for tax on tax, read its tc_code fields.
        Dim taxdr As data.tax_codesRow
        ' Each component block assigns svntxdr afresh from its own lookup before reading it, so
        ' one block's row is never used by the next.
        Dim svntxdr As data.tax_codesRow
        ' A row made by tax.NewRow is detached until Rows.Add runs, so the For Each searches
        ' cannot see it before then.
        Dim newtaxln As DataRow
        ' taxfound is set when a search over tax.Rows meets a matching item, and it decides
        ' whether a new row is appended after the loop. The row is added after the loop because
        ' adding to tax.Rows while the For Each is enumerating it would change the collection
        ' being walked.
        Dim taxfound As Boolean
        Dim svnfound As Boolean
        ' The exemption loops only ever set noadd to True, never back to False, so every test
        ' needs a fresh False before it starts.
        Dim noadd As Boolean
        ' Every code tested in this call, whether the main code or a component, is compared
        ' against all of these tokens.
        Dim exemptamt() As String
        Dim checkit As Integer
        ' Setting the function result first means the early Exit Function and the swallowed
        ' exception in Catch both still return the caller's table. In the exception case, the
        ' table holds whatever changes were made before the failure.
        TaxLineData = tax
        ' This line and the Split below run outside the Try. If splitCount is above 1 and
        ' taxOntaxData is Nothing, the exception goes to the caller instead of ShowEx. Clearing on
        ' every such call means no rows from an earlier call are left in the table.
        If splitCount > 1 Then taxOntaxData.Rows.Clear()
        ' Exempt codes are separated by single spaces. Each token must match a code exactly to
        ' exempt it.
        exemptamt = Split(exempt, " ")
        ' Everything from the table load to the end of the tax-on-tax pass sits in one Try. A
        ' failure in the tc_code3 block, for example, leaves blocks 0 to 2 applied and skips
        ' blocks 4 to 9 and the whole tax-on-tax pass.
        Try
            ' The whole tax code table is loaded on every call and disposed in Finally, so rate
            ' changes are picked up on the next call.
            taxCodeTa.Fill(taxdt)
            ' The merge loop below can only set taxfound to True, so it starts False here.
            taxfound = False
            ' Rows.Find needs a two-column primary key of code then location, in that order.
            ' Lookup order: the sales location from settings first, then location 1, then location
            ' 0.
            taxdr = CType(taxdt.Rows.Find(New Object() {taxcode, My.Settings.LocSales}), data.tax_codesRow)
            ' Location 1 is tried only when the sales-location lookup returned Nothing. If
            ' LocSales is itself 1, this second Find repeats the first.
            If taxdr Is Nothing Then taxdr = CType(taxdt.Rows.Find(New Object() {taxcode, 1}), data.tax_codesRow)
            ' Location 0 is the last fallback, and it is used only for the main code.
            If taxdr Is Nothing Then taxdr = CType(taxdt.Rows.Find(New Object() {taxcode, 0}), data.tax_codesRow)
            ' An unknown code adds no tax. Finally still runs on this exit, so the adapter and
            ' table are disposed.
            If IsNothing(taxdr) Then
                ' Because TaxLineData was assigned at the top, this exit returns tax with no rows
                ' added or changed.
                Exit Function
            End If
            ' A nonzero rate means this code is itself a tax. A zero rate sends the code to its
            ' components below.
            If taxdr.tc_rate <> 0.0 Then
                ' A negative rate also takes this branch, since only a rate of exactly zero is
                ' sent to the components.
                noadd = False
                ' The exemption check uses the found row's tc_code. Any matching token stops this
                ' tax from being added or merged.
                For checkit = 0 To UBound(exemptamt)
                    ' The loop does not stop at the first match. Later tokens are still compared,
                    ' but they can only set noadd to True again.
                    If exemptamt(checkit) = taxdr.tc_code Then noadd = True
                Next
                ' An exempt main code adds nothing here, but the tax-on-tax pass below still reads
                ' this code's component fields and may change rows.
                If noadd = False Then
                    ' Every existing row with the same item receives the addition, not just the
                    ' first. Each row's qty and amt both grow.
                    For Each ln As DataRow In tax.Rows
                        ' Rows are matched on item alone. A line created earlier by a different
                        ' code with the same tc_item is merged into, so two codes that share an
                        ' item share one line.
                        If ln("item") = taxdr.tc_item Then
                            ' Q is a per-unit rate on quantity: rate 0.25 on qty 400 adds 100. A
                            ' is a percentage of the amount: rate 6 on amt 250 adds 15. The qty
                            ' column holds the base, which is the quantity for Q and the money
                            ' amount for A. Any other type changes neither qty nor amt, but the
                            ' row still counts as found.
                            Select Case taxdr.tc_type
                                ' Merging example: a row at qty 400 and amt 100 from rate 0.25,
                                ' then another 200 units at the same rate, ends at qty 600 and amt
                                ' 150.
                                Case "Q"
                                    ' type is overwritten with this code's type, even when the row
                                    ' was created by a code of the other type.
                                    ln("type") = "Q"
                                    ' upr is not touched on a merge, so it keeps the rate set when
                                    ' the row was created. A later code with a different rate
                                    ' makes amt differ from upr times qty.
                                    ln("qty") += qty
                                    ln("amt") += taxdr.tc_rate * qty
                                ' Merging example: a row at qty 250 and amt 15 from rate 6, then
                                ' amt 150 at the same rate, ends at qty 400 and amt 24, so amt
                                ' stays 6 percent of qty.
                                Case "A"
                                    ln("type") = "A"
                                    ' Unlike the component blocks, every matching row's qty grows
                                    ' here, not only the first. Two rows with the same item would
                                    ' each gain 250 in qty for an amt of 250.
                                    ln("qty") += amt
                                    ln("amt") += taxdr.tc_rate / 100 * amt
                            End Select
                            ' Once any row matched, no new row is added for this item.
                            taxfound = True
                        End If
                    Next
                    ' The row is added only after the loop has finished enumerating tax.Rows.
                    If taxfound = False Then
                        ' NewRow returns a row with the caller's columns at their defaults.
                        ' Nothing is in the table until Rows.Add below.
                        newtaxln = tax.NewRow
                        ' The line is keyed by the tax code's tc_item, not by the code itself, and
                        ' every later lookup in this function matches lines by that item.
                        newtaxln("item") = taxdr.tc_item
                        ' desc is left unset when the item has no description.
                        If Not IsDBNull(ItemDescription(taxdr.tc_item, ItemDescriptionType.InternalOnly)) Then newtaxln("desc") = ItemDescription(taxdr.tc_item, ItemDescriptionType.InternalOnly)
                        ' In this branch upr is the per-unit rate for Q and rate/100 otherwise,
                        ' for example rate 6 gives 0.06, matching the component rows below.
                        newtaxln("upr") = If(taxdr.tc_type = "Q", taxdr.tc_rate, taxdr.tc_rate / 100)
                        ' For a type other than Q or A, the new row gets item, desc and upr but
                        ' keeps the column defaults for type, qty and amt.
                        Select Case taxdr.tc_type
                            Case "Q"
                                newtaxln("type") = "Q"
                                ' New Q line example: 400 units at rate 0.25 give qty 400, amt 100
                                ' and upr 0.25.
                                newtaxln("qty") = qty
                                newtaxln("amt") = taxdr.tc_rate * qty
                            Case "A"
                                newtaxln("type") = "A"
                                ' New A line example: amt 250 at rate 6 gives qty 250, amt 15 and
                                ' upr 0.06.
                                newtaxln("qty") = amt
                                newtaxln("amt") = taxdr.tc_rate / 100 * amt
                        End Select
                        ' Once this row is added, a later call for the same item finds it and
                        ' merges into it instead of adding another line.
                        tax.Rows.Add(newtaxln)
                    End If
                End If
            Else
                ' noadd is still False here because the nonzero-rate branch did not run.
                For checkit = 0 To UBound(exemptamt)
                    ' In this branch only the component code is compared. The main code itself is
                    ' never checked against the exemptions here, so exempting the main code alone
                    ' has no effect.
                    If exemptamt(checkit) = taxdr.tc_code0 Then noadd = True
                Next
                ' In Visual Basic, comparing a string with Nothing treats Nothing as an empty
                ' string. This test therefore skips a component whose code is either Nothing or
                ' empty.
                If (taxdr.tc_code0 <> Nothing And noadd = False) Then
                    ' Both flags are reset for each component, so a match in one component's
                    ' search does not stop the next component from adding its own line.
                    taxfound = False
                    svnfound = False
                    ' Component lookup tries the sales location and then location 1 only, not
                    ' location 0 as the main code does.
                    svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code0, My.Settings.LocSales}), data.tax_codesRow)
                    ' A component found here is charged at its own tc_rate even when that rate is
                    ' zero. It is never expanded into further components, so a zero-rate component
                    ' adds an amt of 0.
                    If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code0, 1}), data.tax_codesRow)
                    ' A component found at neither location is skipped without adding any line.
                    If Not svntxdr Is Nothing Then
                        ' svnfound makes the base go into qty of the first matching row only. amt
                        ' is added to every row with that item, so the base is counted once per
                        ' component even when several rows share the item.
                        For Each ln As DataRow In tax.Rows
                            ' Matching uses the component's tc_item, so components that map to the
                            ' same item share one line. A rates of 5 and 2 on amt 400 give one row
                            ' whose amt goes from 20 to 28 and whose qty goes from 400 to 800,
                            ' because each component adds its base once.
                            If ln("item") = svntxdr.tc_item Then
                                ' type is written on every matching row, not only on the first.
                                Select Case svntxdr.tc_type
                                    Case "Q"
                                        ln("type") = "Q"
                                        If svnfound = False Then
                                            ' For Q the base is the quantity. For A, in the branch
                                            ' below, the base is the money amount.
                                            ln("qty") += qty
                                            svnfound = True
                                        End If
                                        ' Q example: rate 0.10 on qty 1000 adds 100 to amt.
                                        ln("amt") += svntxdr.tc_rate * qty
                                    Case "A"
                                        ln("type") = "A"
                                        If svnfound = False Then
                                            ' Because each component adds its base once, a line
                                            ' shared by several components holds the sum of their
                                            ' bases in qty.
                                            ln("qty") += amt
                                            svnfound = True
                                        End If
                                        ' A example: rate 5 on amt 400 adds 20 to amt.
                                        ln("amt") += svntxdr.tc_rate / 100 * amt
                                End Select
                                ' Any row with the item counts as found, even when the component's
                                ' type is neither Q nor A and the row was left unchanged.
                                taxfound = True
                            End If
                        Next
                        If taxfound = False Then
                            ' The new row starts from the caller's table schema. Columns not set
                            ' here keep their defaults.
                            newtaxln = tax.NewRow
                            newtaxln("item") = svntxdr.tc_item
                            ' ItemDescription is called twice, once for the DBNull test and once
                            ' for the value.
                            If Not IsDBNull(ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)) Then newtaxln("desc") = ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)
                            ' A component whose tc_type is neither Q nor A gets a new row with
                            ' only item and desc set. Unlike the main-code branch, it gets no upr
                            ' either.
                            Select Case svntxdr.tc_type
                                Case "Q"
                                    newtaxln("type") = "Q"
                                    ' New Q component example: rate 0.10 on 1000 units gives qty
                                    ' 1000, amt 100 and upr 0.10.
                                    newtaxln("qty") = qty
                                    newtaxln("amt") = svntxdr.tc_rate * qty
                                    ' For a Q component, upr is the per-unit rate as stored, for
                                    ' example 0.10. For an A component it is the percentage
                                    ' divided by 100, for example 5 becomes 0.05.
                                    newtaxln("upr") = svntxdr.tc_rate
                                Case "A"
                                    newtaxln("type") = "A"
                                    ' New A component example: rate 5 on amt 400 gives qty 400,
                                    ' amt 20 and upr 0.05.
                                    newtaxln("qty") = amt
                                    newtaxln("amt") = svntxdr.tc_rate / 100 * amt
                                    newtaxln("upr") = svntxdr.tc_rate / 100
                            End Select
                            svnfound = True
                            ' New rows are appended in component order, so components 0 to 2 with
                            ' different items add up to three rows in that order.
                            tax.Rows.Add(newtaxln)
                        End If
                    End If
                End If
                ' The blocks for tc_code1 to tc_code9 repeat the tc_code0 steps with only the
                ' component field changed. A change to one block must be made in all ten to keep
                ' the components treated alike. noadd is reset before each block so that an
                ' exemption on one component does not carry over to the next.
                noadd = False
                For checkit = 0 To UBound(exemptamt)
                    ' Nothing stops tc_code1 from holding the same code as tc_code0. Each field is
                    ' processed on its own, so a repeated code is charged once for every field it
                    ' appears in.
                    If exemptamt(checkit) = taxdr.tc_code1 Then noadd = True
                Next
                If (taxdr.tc_code1 <> Nothing And noadd = False) Then
                    taxfound = False
                    svnfound = False
                    ' The code searched for comes from taxdr, which is fixed for the call; only
                    ' the component row held in svntxdr changes between blocks.
                    svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code1, My.Settings.LocSales}), data.tax_codesRow)
                    If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code1, 1}), data.tax_codesRow)
                    If Not svntxdr Is Nothing Then
                        For Each ln As DataRow In tax.Rows
                            ' If tax already holds two rows for this item, an A rate of 5 on amt
                            ' 400 adds 20 to each row's amt but adds 400 only to the first row's
                            ' qty.
                            If ln("item") = svntxdr.tc_item Then
                                Select Case svntxdr.tc_type
                                    Case "Q"
                                        ln("type") = "Q"
                                        If svnfound = False Then
                                            ln("qty") += qty
                                            svnfound = True
                                        End If
                                        ln("amt") += svntxdr.tc_rate * qty
                                    Case "A"
                                        ln("type") = "A"
                                        If svnfound = False Then
                                            ln("qty") += amt
                                            svnfound = True
                                        End If
                                        ln("amt") += svntxdr.tc_rate / 100 * amt
                                End Select
                                taxfound = True
                            End If
                        Next
                        ' taxfound is False only when no row in tax has the item, including rows
                        ' added by earlier component blocks in this same call.
                        If taxfound = False Then
                            newtaxln = tax.NewRow
                            newtaxln("item") = svntxdr.tc_item
                            If Not IsDBNull(ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)) Then newtaxln("desc") = ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)
                            Select Case svntxdr.tc_type
                                Case "Q"
                                    newtaxln("type") = "Q"
                                    newtaxln("qty") = qty
                                    newtaxln("amt") = svntxdr.tc_rate * qty
                                    newtaxln("upr") = svntxdr.tc_rate
                                Case "A"
                                    newtaxln("type") = "A"
                                    newtaxln("qty") = amt
                                    newtaxln("amt") = svntxdr.tc_rate / 100 * amt
                                    newtaxln("upr") = svntxdr.tc_rate / 100
                            End Select
                            svnfound = True
                            tax.Rows.Add(newtaxln)
                        End If
                    End If
                End If
                noadd = False
                For checkit = 0 To UBound(exemptamt)
                    If exemptamt(checkit) = taxdr.tc_code2 Then noadd = True
                Next
                If (taxdr.tc_code2 <> Nothing And noadd = False) Then
                    taxfound = False
                    svnfound = False
                    ' When the code has no row at the sales location, its row for location 1 is
                    ' used. This holds even when the main code itself was found only at location
                    ' 0.
                    svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code2, My.Settings.LocSales}), data.tax_codesRow)
                    If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code2, 1}), data.tax_codesRow)
                    If Not svntxdr Is Nothing Then
                        For Each ln As DataRow In tax.Rows
                            If ln("item") = svntxdr.tc_item Then
                                Select Case svntxdr.tc_type
                                    Case "Q"
                                        ln("type") = "Q"
                                        If svnfound = False Then
                                            ln("qty") += qty
                                            svnfound = True
                                        End If
                                        ' Q example across several rows: 50 units at rate 0.20 add
                                        ' 10 to the amt of every row with the item, and add 50 to
                                        ' the first row's qty only.
                                        ln("amt") += svntxdr.tc_rate * qty
                                    Case "A"
                                        ln("type") = "A"
                                        If svnfound = False Then
                                            ln("qty") += amt
                                            svnfound = True
                                        End If
                                        ln("amt") += svntxdr.tc_rate / 100 * amt
                                End Select
                                taxfound = True
                            End If
                        Next
                        ' A row appended by this block can be found and merged into by blocks 3 to
                        ' 9 if their components share its item.
                        If taxfound = False Then
                            newtaxln = tax.NewRow
                            newtaxln("item") = svntxdr.tc_item
                            If Not IsDBNull(ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)) Then newtaxln("desc") = ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)
                            Select Case svntxdr.tc_type
                                Case "Q"
                                    newtaxln("type") = "Q"
                                    newtaxln("qty") = qty
                                    newtaxln("amt") = svntxdr.tc_rate * qty
                                    newtaxln("upr") = svntxdr.tc_rate
                                Case "A"
                                    newtaxln("type") = "A"
                                    newtaxln("qty") = amt
                                    newtaxln("amt") = svntxdr.tc_rate / 100 * amt
                                    newtaxln("upr") = svntxdr.tc_rate / 100
                            End Select
                            svnfound = True
                            tax.Rows.Add(newtaxln)
                        End If
                    End If
                End If
                noadd = False
                For checkit = 0 To UBound(exemptamt)
                    If exemptamt(checkit) = taxdr.tc_code3 Then noadd = True
                Next
                ' A component listed in exempt is skipped here and again in the tax-on-tax pass,
                ' so it adds neither its own tax nor any tax on tax.
                If (taxdr.tc_code3 <> Nothing And noadd = False) Then
                    taxfound = False
                    svnfound = False
                    svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code3, My.Settings.LocSales}), data.tax_codesRow)
                    If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code3, 1}), data.tax_codesRow)
                    If Not svntxdr Is Nothing Then
                        For Each ln As DataRow In tax.Rows
                            If ln("item") = svntxdr.tc_item Then
                                Select Case svntxdr.tc_type
                                    Case "Q"
                                        ln("type") = "Q"
                                        If svnfound = False Then
                                            ' The first matching row in table order takes the
                                            ' base. Rows from earlier calls come before rows
                                            ' appended in this call.
                                            ln("qty") += qty
                                            svnfound = True
                                        End If
                                        ln("amt") += svntxdr.tc_rate * qty
                                    Case "A"
                                        ln("type") = "A"
                                        If svnfound = False Then
                                            ln("qty") += amt
                                            svnfound = True
                                        End If
                                        ln("amt") += svntxdr.tc_rate / 100 * amt
                                End Select
                                taxfound = True
                            End If
                        Next
                        If taxfound = False Then
                            newtaxln = tax.NewRow
                            newtaxln("item") = svntxdr.tc_item
                            If Not IsDBNull(ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)) Then newtaxln("desc") = ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)
                            Select Case svntxdr.tc_type
                                Case "Q"
                                    newtaxln("type") = "Q"
                                    newtaxln("qty") = qty
                                    ' The amt set here is the component's share alone; later
                                    ' components with the same item add to it through the merge
                                    ' loop above.
                                    newtaxln("amt") = svntxdr.tc_rate * qty
                                    newtaxln("upr") = svntxdr.tc_rate
                                Case "A"
                                    newtaxln("type") = "A"
                                    newtaxln("qty") = amt
                                    newtaxln("amt") = svntxdr.tc_rate / 100 * amt
                                    newtaxln("upr") = svntxdr.tc_rate / 100
                            End Select
                            svnfound = True
                            tax.Rows.Add(newtaxln)
                        End If
                    End If
                End If
                noadd = False
                For checkit = 0 To UBound(exemptamt)
                    If exemptamt(checkit) = taxdr.tc_code4 Then noadd = True
                Next
                ' An empty tc_code4 skips only this block. Blocks 5 to 9 are still checked, so the
                ' components need not fill the fields in order.
                If (taxdr.tc_code4 <> Nothing And noadd = False) Then
                    taxfound = False
                    svnfound = False
                    svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code4, My.Settings.LocSales}), data.tax_codesRow)
                    If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code4, 1}), data.tax_codesRow)
                    If Not svntxdr Is Nothing Then
                        For Each ln As DataRow In tax.Rows
                            If ln("item") = svntxdr.tc_item Then
                                Select Case svntxdr.tc_type
                                    Case "Q"
                                        ln("type") = "Q"
                                        If svnfound = False Then
                                            ln("qty") += qty
                                            svnfound = True
                                        End If
                                        ' Q example: 12 units at rate 0.50 add 6 to amt.
                                        ln("amt") += svntxdr.tc_rate * qty
                                    Case "A"
                                        ln("type") = "A"
                                        If svnfound = False Then
                                            ln("qty") += amt
                                            svnfound = True
                                        End If
                                        ln("amt") += svntxdr.tc_rate / 100 * amt
                                End Select
                                taxfound = True
                            End If
                        Next
                        If taxfound = False Then
                            newtaxln = tax.NewRow
                            newtaxln("item") = svntxdr.tc_item
                            If Not IsDBNull(ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)) Then newtaxln("desc") = ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)
                            Select Case svntxdr.tc_type
                                Case "Q"
                                    newtaxln("type") = "Q"
                                    newtaxln("qty") = qty
                                    ' The upr set on a new Q line is the rate of the component
                                    ' that created the line. Components merged into it later do
                                    ' not change upr.
                                    newtaxln("amt") = svntxdr.tc_rate * qty
                                    newtaxln("upr") = svntxdr.tc_rate
                                Case "A"
                                    newtaxln("type") = "A"
                                    newtaxln("qty") = amt
                                    newtaxln("amt") = svntxdr.tc_rate / 100 * amt
                                    newtaxln("upr") = svntxdr.tc_rate / 100
                            End Select
                            svnfound = True
                            tax.Rows.Add(newtaxln)
                        End If
                    End If
                End If
                noadd = False
                For checkit = 0 To UBound(exemptamt)
                    If exemptamt(checkit) = taxdr.tc_code5 Then noadd = True
                Next
                ' The exemption test here only skips this component. The earlier blocks have
                ' already changed tax, whatever this component turns out to be.
                If (taxdr.tc_code5 <> Nothing And noadd = False) Then
                    taxfound = False
                    svnfound = False
                    svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code5, My.Settings.LocSales}), data.tax_codesRow)
                    If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code5, 1}), data.tax_codesRow)
                    If Not svntxdr Is Nothing Then
                        For Each ln As DataRow In tax.Rows
                            If ln("item") = svntxdr.tc_item Then
                                Select Case svntxdr.tc_type
                                    Case "Q"
                                        ln("type") = "Q"
                                        If svnfound = False Then
                                            ln("qty") += qty
                                            svnfound = True
                                        End If
                                        ln("amt") += svntxdr.tc_rate * qty
                                    Case "A"
                                        ln("type") = "A"
                                        If svnfound = False Then
                                            ln("qty") += amt
                                            svnfound = True
                                        End If
                                        ' A example: rate 2.5 on amt 80 adds 2 to amt.
                                        ln("amt") += svntxdr.tc_rate / 100 * amt
                                End Select
                                taxfound = True
                            End If
                        Next
                        If taxfound = False Then
                            newtaxln = tax.NewRow
                            newtaxln("item") = svntxdr.tc_item
                            If Not IsDBNull(ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)) Then newtaxln("desc") = ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)
                            Select Case svntxdr.tc_type
                                Case "Q"
                                    newtaxln("type") = "Q"
                                    newtaxln("qty") = qty
                                    newtaxln("amt") = svntxdr.tc_rate * qty
                                    newtaxln("upr") = svntxdr.tc_rate
                                Case "A"
                                    newtaxln("type") = "A"
                                    newtaxln("qty") = amt
                                    newtaxln("amt") = svntxdr.tc_rate / 100 * amt
                                    newtaxln("upr") = svntxdr.tc_rate / 100
                            End Select
                            svnfound = True
                            tax.Rows.Add(newtaxln)
                        End If
                    End If
                End If
                noadd = False
                For checkit = 0 To UBound(exemptamt)
                    If exemptamt(checkit) = taxdr.tc_code6 Then noadd = True
                Next
                ' Each block does one full pass over tax.Rows, so the work for ten components
                ' grows with the number of lines already in the table.
                If (taxdr.tc_code6 <> Nothing And noadd = False) Then
                    taxfound = False
                    svnfound = False
                    svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code6, My.Settings.LocSales}), data.tax_codesRow)
                    If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code6, 1}), data.tax_codesRow)
                    If Not svntxdr Is Nothing Then
                        For Each ln As DataRow In tax.Rows
                            If ln("item") = svntxdr.tc_item Then
                                Select Case svntxdr.tc_type
                                    Case "Q"
                                        ln("type") = "Q"
                                        If svnfound = False Then
                                            ln("qty") += qty
                                            svnfound = True
                                        End If
                                        ln("amt") += svntxdr.tc_rate * qty
                                    Case "A"
                                        ln("type") = "A"
                                        If svnfound = False Then
                                            ln("qty") += amt
                                            svnfound = True
                                        End If
                                        ' Where this component's item matches a line built by an
                                        ' earlier component of a different type, the line's type
                                        ' is switched to this component's type.
                                        ln("amt") += svntxdr.tc_rate / 100 * amt
                                End Select
                                taxfound = True
                            End If
                        Next
                        If taxfound = False Then
                            newtaxln = tax.NewRow
                            newtaxln("item") = svntxdr.tc_item
                            If Not IsDBNull(ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)) Then newtaxln("desc") = ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)
                            Select Case svntxdr.tc_type
                                Case "Q"
                                    newtaxln("type") = "Q"
                                    newtaxln("qty") = qty
                                    newtaxln("amt") = svntxdr.tc_rate * qty
                                    newtaxln("upr") = svntxdr.tc_rate
                                Case "A"
                                    newtaxln("type") = "A"
                                    newtaxln("qty") = amt
                                    newtaxln("amt") = svntxdr.tc_rate / 100 * amt
                                    newtaxln("upr") = svntxdr.tc_rate / 100
                            End Select
                            svnfound = True
                            tax.Rows.Add(newtaxln)
                        End If
                    End If
                End If
                noadd = False
                For checkit = 0 To UBound(exemptamt)
                    If exemptamt(checkit) = taxdr.tc_code7 Then noadd = True
                Next
                ' When both lookups fail, this component is skipped without any error, and blocks
                ' 8 and 9 still run.
                If (taxdr.tc_code7 <> Nothing And noadd = False) Then
                    taxfound = False
                    svnfound = False
                    svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code7, My.Settings.LocSales}), data.tax_codesRow)
                    If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code7, 1}), data.tax_codesRow)
                    If Not svntxdr Is Nothing Then
                        For Each ln As DataRow In tax.Rows
                            If ln("item") = svntxdr.tc_item Then
                                Select Case svntxdr.tc_type
                                    Case "Q"
                                        ln("type") = "Q"
                                        If svnfound = False Then
                                            ln("qty") += qty
                                            svnfound = True
                                        End If
                                        ln("amt") += svntxdr.tc_rate * qty
                                    Case "A"
                                        ln("type") = "A"
                                        If svnfound = False Then
                                            ln("qty") += amt
                                            svnfound = True
                                        End If
                                        ln("amt") += svntxdr.tc_rate / 100 * amt
                                End Select
                                taxfound = True
                            End If
                        Next
                        If taxfound = False Then
                            newtaxln = tax.NewRow
                            newtaxln("item") = svntxdr.tc_item
                            If Not IsDBNull(ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)) Then newtaxln("desc") = ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)
                            Select Case svntxdr.tc_type
                                Case "Q"
                                    newtaxln("type") = "Q"
                                    newtaxln("qty") = qty
                                    ' New Q line example: rate 0.05 on 300 units gives qty 300,
                                    ' amt 15 and upr 0.05.
                                    newtaxln("amt") = svntxdr.tc_rate * qty
                                    newtaxln("upr") = svntxdr.tc_rate
                                Case "A"
                                    newtaxln("type") = "A"
                                    newtaxln("qty") = amt
                                    newtaxln("amt") = svntxdr.tc_rate / 100 * amt
                                    newtaxln("upr") = svntxdr.tc_rate / 100
                            End Select
                            svnfound = True
                            tax.Rows.Add(newtaxln)
                        End If
                    End If
                End If
                noadd = False
                For checkit = 0 To UBound(exemptamt)
                    If exemptamt(checkit) = taxdr.tc_code8 Then noadd = True
                Next
                ' tc_code8 is tested against every exemption token, just like the other
                ' components, before any lookup runs.
                If (taxdr.tc_code8 <> Nothing And noadd = False) Then
                    taxfound = False
                    svnfound = False
                    svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code8, My.Settings.LocSales}), data.tax_codesRow)
                    If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code8, 1}), data.tax_codesRow)
                    If Not svntxdr Is Nothing Then
                        For Each ln As DataRow In tax.Rows
                            If ln("item") = svntxdr.tc_item Then
                                Select Case svntxdr.tc_type
                                    Case "Q"
                                        ln("type") = "Q"
                                        If svnfound = False Then
                                            ln("qty") += qty
                                            svnfound = True
                                        End If
                                        ln("amt") += svntxdr.tc_rate * qty
                                    Case "A"
                                        ln("type") = "A"
                                        If svnfound = False Then
                                            ln("qty") += amt
                                            svnfound = True
                                        End If
                                        ln("amt") += svntxdr.tc_rate / 100 * amt
                                End Select
                                taxfound = True
                            End If
                        Next
                        If taxfound = False Then
                            newtaxln = tax.NewRow
                            newtaxln("item") = svntxdr.tc_item
                            If Not IsDBNull(ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)) Then newtaxln("desc") = ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)
                            Select Case svntxdr.tc_type
                                Case "Q"
                                    newtaxln("type") = "Q"
                                    newtaxln("qty") = qty
                                    newtaxln("amt") = svntxdr.tc_rate * qty
                                    newtaxln("upr") = svntxdr.tc_rate
                                Case "A"
                                    newtaxln("type") = "A"
                                    newtaxln("qty") = amt
                                    ' New A line example: rate 8 on amt 50 gives qty 50, amt 4 and
                                    ' upr 0.08.
                                    newtaxln("amt") = svntxdr.tc_rate / 100 * amt
                                    newtaxln("upr") = svntxdr.tc_rate / 100
                            End Select
                            svnfound = True
                            tax.Rows.Add(newtaxln)
                        End If
                    End If
                End If
                noadd = False
                For checkit = 0 To UBound(exemptamt)
                    If exemptamt(checkit) = taxdr.tc_code9 Then noadd = True
                Next
                ' tc_code9 is the last component field read, so a zero-rate code can contribute
                ' lines for at most ten components.
                If (taxdr.tc_code9 <> Nothing And noadd = False) Then
                    taxfound = False
                    svnfound = False
                    svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code9, My.Settings.LocSales}), data.tax_codesRow)
                    If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code9, 1}), data.tax_codesRow)
                    If Not svntxdr Is Nothing Then
                        For Each ln As DataRow In tax.Rows
                            If ln("item") = svntxdr.tc_item Then
                                Select Case svntxdr.tc_type
                                    Case "Q"
                                        ln("type") = "Q"
                                        If svnfound = False Then
                                            ln("qty") += qty
                                            svnfound = True
                                        End If
                                        ln("amt") += svntxdr.tc_rate * qty
                                    Case "A"
                                        ln("type") = "A"
                                        If svnfound = False Then
                                            ln("qty") += amt
                                            svnfound = True
                                        End If
                                        ln("amt") += svntxdr.tc_rate / 100 * amt
                                End Select
                                taxfound = True
                            End If
                        Next
                        If taxfound = False Then
                            newtaxln = tax.NewRow
                            newtaxln("item") = svntxdr.tc_item
                            If Not IsDBNull(ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)) Then newtaxln("desc") = ItemDescription(svntxdr.tc_item, ItemDescriptionType.InternalOnly)
                            Select Case svntxdr.tc_type
                                Case "Q"
                                    newtaxln("type") = "Q"
                                    newtaxln("qty") = qty
                                    newtaxln("amt") = svntxdr.tc_rate * qty
                                    newtaxln("upr") = svntxdr.tc_rate
                                Case "A"
                                    newtaxln("type") = "A"
                                    newtaxln("qty") = amt
                                    newtaxln("amt") = svntxdr.tc_rate / 100 * amt
                                    newtaxln("upr") = svntxdr.tc_rate / 100
                            End Select
                            svnfound = True
                            ' After this block, the zero-rate branch has added or merged every
                            ' non-exempt component that was found.
                            tax.Rows.Add(newtaxln)
                        End If
                    End If
                End If
            End If
            ' This step only adds to rows that already exist and never creates one. It must
            ' therefore run after the lines above have been added or merged. It runs for either
            ' branch, whatever the main code's rate.
            If splitCount > 1 Then
                ' The setting is read once here. Components 1 to 5 and 7 to 9 read it again inside
                ' their own blocks.
                If My.Settings.EnergyCalcTaxOnTax = True Then
                    ' noadd is reset before this loop, so earlier exemption checks do not carry
                    ' over to component 0.
                    noadd = False
                    ' When the main code had a nonzero rate, its component fields are still read
                    ' here, so tax on tax can be added next to a code that was charged directly.
                    For checkit = 0 To UBound(exemptamt)
                        If exemptamt(checkit) = taxdr.tc_code0 Then noadd = True
                    Next
                    If (taxdr.tc_code0 <> Nothing And noadd = False) Then
                        taxfound = False
                        svnfound = False
                        ' svntxdr is only tested for presence here. oldTax receives the component
                        ' code string, not this row.
                        svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code0, My.Settings.LocSales}), data.tax_codesRow)
                        If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code0, 1}), data.tax_codesRow)
                        If Not svntxdr Is Nothing Then
                            ' Only TaxOnTaxItem and TaxOnTaxAmount from this object are used here.
                            With New oldTax(taxdr.tc_code0, qty, amt, exempt, True, 0, 0, taxOntaxData)
                                ' The oldTax object is built once for each component, and its two
                                ' properties are read for each row that the loop visits.
                                For Each ln As DataRow In tax.Rows
                                    ' Only rows already in the table with the returned item are
                                    ' changed. If none match, the amount is not recorded in the
                                    ' tax table.
                                    If ln("item") = .TaxOnTaxItem Then
                                        ' A zero amount leaves both type and amt unchanged, but
                                        ' the row still counts as found.
                                        If Not .TaxOnTaxAmount = 0 Then
                                            ' A matched row is marked A even if it was Q before.
                                            ' Its qty is left as it was, so qty no longer matches
                                            ' the base that produced amt.
                                            ln("type") = "A"
                                            ' If TaxOnTaxAmount is 1.5 and two rows carry the
                                            ' returned item, each row's amt rises by 1.5, so 3.0
                                            ' is added in total.
                                            ln("amt") += .TaxOnTaxAmount
                                        End If
                                        taxfound = True
                                    End If
                                Next
                            End With
                        End If
                    End If
                    ' The tc_code1 to tc_code9 tax-on-tax blocks repeat the tc_code0 steps. noadd
                    ' is reset before each, so exemptions only apply to their own component.
                    noadd = False
                    For checkit = 0 To UBound(exemptamt)
                        If exemptamt(checkit) = taxdr.tc_code1 Then noadd = True
                    Next
                    ' The exemption check and the lookups here are the same as in the building
                    ' blocks above, so a component that was skipped there for exemption is skipped
                    ' here too.
                    If (taxdr.tc_code1 <> Nothing And noadd = False) Then
                        taxfound = False
                        svnfound = False
                        svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code1, My.Settings.LocSales}), data.tax_codesRow)
                        If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code1, 1}), data.tax_codesRow)
                        If Not svntxdr Is Nothing Then
                            ' This inner test reads the same setting as the outer one at the start
                            ' of the pass.
                            If My.Settings.EnergyCalcTaxOnTax = True Then
                                ' Each oldTax receives the same qty, amt and exempt as this call,
                                ' together with the taxOntaxData table that was cleared at the
                                ' start.
                                With New oldTax(taxdr.tc_code1, qty, amt, exempt, True, 0, 0, taxOntaxData)
                                    For Each ln As DataRow In tax.Rows
                                        If ln("item") = .TaxOnTaxItem Then
                                            If Not .TaxOnTaxAmount = 0 Then
                                                ln("type") = "A"
                                                ln("amt") += .TaxOnTaxAmount
                                            End If
                                            taxfound = True
                                        End If
                                    Next
                                End With
                            End If
                        End If
                    End If
                    noadd = False
                    For checkit = 0 To UBound(exemptamt)
                        If exemptamt(checkit) = taxdr.tc_code2 Then noadd = True
                    Next
                    If (taxdr.tc_code2 <> Nothing And noadd = False) Then
                        taxfound = False
                        svnfound = False
                        svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code2, My.Settings.LocSales}), data.tax_codesRow)
                        If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code2, 1}), data.tax_codesRow)
                        If Not svntxdr Is Nothing Then
                            If My.Settings.EnergyCalcTaxOnTax = True Then
                                ' Components are handled in field order, so the oldTax for
                                ' tc_code2 is built after the one for tc_code1, with the same
                                ' taxOntaxData table.
                                With New oldTax(taxdr.tc_code2, qty, amt, exempt, True, 0, 0, taxOntaxData)
                                    For Each ln As DataRow In tax.Rows
                                        If ln("item") = .TaxOnTaxItem Then
                                            If Not .TaxOnTaxAmount = 0 Then
                                                ln("type") = "A"
                                                ln("amt") += .TaxOnTaxAmount
                                            End If
                                            taxfound = True
                                        End If
                                    Next
                                End With
                            End If
                        End If
                    End If
                    noadd = False
                    For checkit = 0 To UBound(exemptamt)
                        If exemptamt(checkit) = taxdr.tc_code3 Then noadd = True
                    Next
                    ' As with the building blocks, a code repeated in two component fields builds
                    ' two oldTax objects, and any amount either returns is added once for each.
                    If (taxdr.tc_code3 <> Nothing And noadd = False) Then
                        taxfound = False
                        svnfound = False
                        svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code3, My.Settings.LocSales}), data.tax_codesRow)
                        If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code3, 1}), data.tax_codesRow)
                        If Not svntxdr Is Nothing Then
                            If My.Settings.EnergyCalcTaxOnTax = True Then
                                With New oldTax(taxdr.tc_code3, qty, amt, exempt, True, 0, 0, taxOntaxData)
                                    For Each ln As DataRow In tax.Rows
                                        If ln("item") = .TaxOnTaxItem Then
                                            If Not .TaxOnTaxAmount = 0 Then
                                                ln("type") = "A"
                                                ' Only amt changes here. qty keeps the base from the
                                                ' building blocks, so for an A line amt can exceed
                                                ' upr times qty by the tax on tax.
                                                ln("amt") += .TaxOnTaxAmount
                                            End If
                                            taxfound = True
                                        End If
                                    Next
                                End With
                            End If
                        End If
                    End If
                    noadd = False
                    For checkit = 0 To UBound(exemptamt)
                        If exemptamt(checkit) = taxdr.tc_code4 Then noadd = True
                    Next
                    ' A component with no row at the sales location or at location 1 gets no tax
                    ' on tax, even if oldTax could have worked with its code.
                    If (taxdr.tc_code4 <> Nothing And noadd = False) Then
                        taxfound = False
                        svnfound = False
                        svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code4, My.Settings.LocSales}), data.tax_codesRow)
                        If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code4, 1}), data.tax_codesRow)
                        If Not svntxdr Is Nothing Then
                            If My.Settings.EnergyCalcTaxOnTax = True Then
                                With New oldTax(taxdr.tc_code4, qty, amt, exempt, True, 0, 0, taxOntaxData)
                                    For Each ln As DataRow In tax.Rows
                                        If ln("item") = .TaxOnTaxItem Then
                                            If Not .TaxOnTaxAmount = 0 Then
                                                ln("type") = "A"
                                                ln("amt") += .TaxOnTaxAmount
                                            End If
                                            taxfound = True
                                        End If
                                    Next
                                End With
                            End If
                        End If
                    End If
                    noadd = False
                    For checkit = 0 To UBound(exemptamt)
                        If exemptamt(checkit) = taxdr.tc_code5 Then noadd = True
                    Next
                    ' The search walks every row each time, so rows appended by the building
                    ' blocks of this same call are included.
                    If (taxdr.tc_code5 <> Nothing And noadd = False) Then
                        taxfound = False
                        svnfound = False
                        svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code5, My.Settings.LocSales}), data.tax_codesRow)
                        If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code5, 1}), data.tax_codesRow)
                        If Not svntxdr Is Nothing Then
                            If My.Settings.EnergyCalcTaxOnTax = True Then
                                With New oldTax(taxdr.tc_code5, qty, amt, exempt, True, 0, 0, taxOntaxData)
                                    For Each ln As DataRow In tax.Rows
                                        If ln("item") = .TaxOnTaxItem Then
                                            If Not .TaxOnTaxAmount = 0 Then
                                                ln("type") = "A"
                                                ln("amt") += .TaxOnTaxAmount
                                            End If
                                            taxfound = True
                                        End If
                                    Next
                                End With
                            End If
                        End If
                    End If
                    noadd = False
                    For checkit = 0 To UBound(exemptamt)
                        If exemptamt(checkit) = taxdr.tc_code6 Then noadd = True
                    Next
                    ' A component exempted here skips its oldTax completely, so nothing it would
                    ' have returned reaches tax.
                    If (taxdr.tc_code6 <> Nothing And noadd = False) Then
                        taxfound = False
                        svnfound = False
                        svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code6, My.Settings.LocSales}), data.tax_codesRow)
                        If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code6, 1}), data.tax_codesRow)
                        If Not svntxdr Is Nothing Then
                            ' Unlike the other components, this block passes Nothing as the last
                            ' argument and does not repeat the settings test, which the outer
                            ' check already covers.
                            With New oldTax(taxdr.tc_code6, qty, amt, exempt, True, 0, 0, Nothing)
                                For Each ln As DataRow In tax.Rows
                                    If ln("item") = .TaxOnTaxItem Then
                                        If Not .TaxOnTaxAmount = 0 Then
                                            ln("type") = "A"
                                            ln("amt") += .TaxOnTaxAmount
                                        End If
                                        taxfound = True
                                    End If
                                Next
                            End With
                        End If
                    End If
                    noadd = False
                    For checkit = 0 To UBound(exemptamt)
                        If exemptamt(checkit) = taxdr.tc_code7 Then noadd = True
                    Next
                    ' taxfound is reset to False at the start of each component's block and set to
                    ' True when a row matches.
                    If (taxdr.tc_code7 <> Nothing And noadd = False) Then
                        taxfound = False
                        svnfound = False
                        svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code7, My.Settings.LocSales}), data.tax_codesRow)
                        If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code7, 1}), data.tax_codesRow)
                        If Not svntxdr Is Nothing Then
                            If My.Settings.EnergyCalcTaxOnTax = True Then
                                With New oldTax(taxdr.tc_code7, qty, amt, exempt, True, 0, 0, taxOntaxData)
                                    For Each ln As DataRow In tax.Rows
                                        If ln("item") = .TaxOnTaxItem Then
                                            If Not .TaxOnTaxAmount = 0 Then
                                                ln("type") = "A"
                                                ln("amt") += .TaxOnTaxAmount
                                            End If
                                            taxfound = True
                                        End If
                                    Next
                                End With
                            End If
                        End If
                    End If
                    noadd = False
                    For checkit = 0 To UBound(exemptamt)
                        If exemptamt(checkit) = taxdr.tc_code8 Then noadd = True
                    Next
                    ' An empty tc_code8 skips only this component's tax on tax; the tc_code9 block
                    ' is still checked.
                    If (taxdr.tc_code8 <> Nothing And noadd = False) Then
                        taxfound = False
                        svnfound = False
                        svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code8, My.Settings.LocSales}), data.tax_codesRow)
                        If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code8, 1}), data.tax_codesRow)
                        If Not svntxdr Is Nothing Then
                            If My.Settings.EnergyCalcTaxOnTax = True Then
                                With New oldTax(taxdr.tc_code8, qty, amt, exempt, True, 0, 0, taxOntaxData)
                                    For Each ln As DataRow In tax.Rows
                                        If ln("item") = .TaxOnTaxItem Then
                                            If Not .TaxOnTaxAmount = 0 Then
                                                ln("type") = "A"
                                                ln("amt") += .TaxOnTaxAmount
                                            End If
                                            taxfound = True
                                        End If
                                    Next
                                End With
                            End If
                        End If
                    End If
                    noadd = False
                    For checkit = 0 To UBound(exemptamt)
                        If exemptamt(checkit) = taxdr.tc_code9 Then noadd = True
                    Next
                    ' This is the last tax-on-tax block. After it, the function returns the same
                    ' tax table that was passed in.
                    If (taxdr.tc_code9 <> Nothing And noadd = False) Then
                        taxfound = False
                        svnfound = False
                        svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code9, My.Settings.LocSales}), data.tax_codesRow)
                        If svntxdr Is Nothing Then svntxdr = CType(taxdt.Rows.Find(New Object() {taxdr.tc_code9, 1}), data.tax_codesRow)
                        If Not svntxdr Is Nothing Then
                            If My.Settings.EnergyCalcTaxOnTax = True Then
                                With New oldTax(taxdr.tc_code9, qty, amt, exempt, True, 0, 0, taxOntaxData)
                                    For Each ln As DataRow In tax.Rows
                                        If ln("item") = .TaxOnTaxItem Then
                                            If Not .TaxOnTaxAmount = 0 Then
                                                ln("type") = "A"
                                                ln("amt") += .TaxOnTaxAmount
                                            End If
                                            taxfound = True
                                        End If
                                    Next
                                End With
                            End If
                        End If
                    End If
                End If
            End If

            noadd = False
            ' Returns the same table object that was passed in.
            Return tax

        Catch ex As Exception
            ' The exception is reported and not rethrown. The caller gets the table with any rows
            ' that were already added or changed before the failure.
            ShowEx(ex, False, Nothing)
        Finally
            ' These three locals are set to Nothing before the dispose calls. The rows they
            ' pointed to belong to taxdt or to tax.
            taxdr = Nothing
            svntxdr = Nothing
            newtaxln = Nothing
            ' Disposing here means taxdt and its rows must not be used after the call, even though
            ' rows copied into tax stay valid.
            taxdt.Dispose()
            ' The adapter is disposed after its table. Neither one outlives the call, because both
            ' are created fresh at the top of each call.
            taxCodeTa.Dispose()
        End Try
    End Function


End Module
