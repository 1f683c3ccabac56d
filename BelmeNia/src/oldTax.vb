''' <summary>
''' Computes the tax on one sale line from the tax_codes table. The constructor finds the row for a
''' tax code by location, adds percentage rates into TaxRateA and per-unit rates into TaxRateQ while
''' skipping exempt codes, and sums them into TaxAmount. When printing without split tax, only the
''' given code counts; otherwise its linked codes tc_code0 to tc_code9 are applied on top of it.
''' Each applied code is passed to CalcTaxOnTax, which can add a tax charged on that tax into the
''' caller's TaxOnTaxTable, keyed by item. UnitConversion loads unit_conversion once and converts
''' quantities between two units in either direction.
''' </summary>
Public Class oldTax

    ''' <summary>
    ''' Sum of percentage rates from type "A" codes; it is divided by 100 only when TaxAmount is
    ''' computed at the end of the constructor.
    ''' </summary>
    Private rateA As Double
    ''' <summary>
    ''' Sum of per-unit rates from codes of any other type, multiplied by quantity for TaxAmount.
    ''' </summary>
    Private rateQ As Double
    ''' <summary>
    ''' Total tax, built once at the end of the constructor from rateA and rateQ; it stays 0 if the
    ''' constructor fails before that step.
    ''' </summary>
    Dim tamt As Double
    Dim ttamt As Double     'Tax on Tax Amount
    Dim ttqty As Double     'Tax on Tax Quantity
    Dim item As String
    Dim ttitem As String    'Tax on Tax item
    ''' <summary>
    ''' Set True while the printing branch runs and reset in the constructor's Finally block.
    ''' </summary>
    Dim isFirstPass As Boolean

    ''' <summary>
    ''' Running tax-on-tax totals, one row per tot_item. Rows.Find on it needs a primary key on that
    ''' column. Because CalcTaxOnTax runs during construction, the table has to arrive through the
    ''' constructor's tt_data to be in place for those calls.
    ''' </summary>
    Dim taxontax_data As DataTable
    Dim _prevItem As String
    ''' <summary>
    ''' Exempt codes split from the constructor's space-separated string; each candidate code is
    ''' compared against every entry.
    ''' </summary>
    Dim exempt_array() As String

    Public ReadOnly Property TaxAmount() As Double
        Get
            Return tamt
        End Get
    End Property

    ''' <summary>
    ''' Only changed through this setter; CalcTaxOnTax works with a local of the same name and does
    ''' not touch the field.
    ''' </summary>
    Public Property TaxOnTaxAmount() As Double
        Get
            Return ttamt
        End Get
        Set(value As Double)
            ttamt = value
        End Set
    End Property

    Public Property TaxOnTaxTable() As DataTable
        Get
            Return taxontax_data
        End Get
        Set(value As DataTable)
            taxontax_data = value
        End Set
    End Property


    ''' <summary>
    ''' Item of the last tax-on-tax row that CalcTaxOnTax resolved; it is kept across calls and
    ''' overwritten by each later one.
    ''' </summary>
    Public ReadOnly Property TaxOnTaxItem() As String
        Get
            Return ttitem
        End Get
    End Property

    ''' <summary>
    ''' Only changed through this setter; the constructor and CalcTaxOnTax never assign it.
    ''' </summary>
    Public Property TaxOnTaxQty() As Double
        Get
            Return ttqty
        End Get
        Set(value As Double)
            ttqty = value
        End Set
    End Property

    Public ReadOnly Property TaxRateA() As Double
        Get
            Return rateA
        End Get
    End Property

    Public ReadOnly Property TaxRateQ() As Double
        Get
            Return rateQ
        End Get
    End Property


    ''' <summary>
    ''' Adds the tax charged on a tax into taxontax_data. It looks up the tax code linked to item at
    ''' loc, finds that code's row at loc or else at location 0, and computes a percentage or
    ''' per-unit amount from it. Unless the code is exempt, it then adds that amount into the row
    ''' for its tc_item. Here amt is the base the tax-on-tax rate applies to, as handed in by the
    ''' constructor. Nothing happens unless EnergyCalcTaxOnTax is set.
    ''' </summary>
    Public Sub CalcTaxOnTax(dt As data.tax_codesDataTable, item As String, qty As Double, amt As Double, loc As Integer)

        If My.Settings.EnergyCalcTaxOnTax = True Then

            Dim ta As New dataTableAdapters.item_balanceTableAdapter
            Dim ta_tc As New dataTableAdapters.tax_codesTableAdapter
            Dim r As data.tax_codesRow
            Dim ttcode As String
            ' This local hides the field of the same name, so TaxOnTaxAmount is not changed here;
            ' the amount goes only into the totals table.
            Dim ttamt As Double
            Dim found As Boolean = False
            Try
                ' When sales tax has its own location setting, the code is read through the tax
                ' codes adapter; otherwise it is read through the item balance adapter. Both take
                ' the item and location.
                If My.Settings.LocSalesTax <> My.Settings.LocSales Then
                    ttcode = ta_tc.TaxCode(item, loc)
                Else
                    ttcode = ta.TaxCode(item, loc)
                End If
                ' VB compares a Nothing string as equal to an empty one, so both a null and an
                ' empty code skip the calculation.
                If ttcode <> Nothing Then
                    ' The location-specific row is tried first, then the location 0 row, which
                    ' serves as the default for every location.
                    r = dt.Rows.Find(New Object() {ttcode, loc})
                    If r Is Nothing Then
                        r = dt.Rows.Find(New Object() {ttcode, 0})
                    End If
                    If r IsNot Nothing Then
                        ' Only codes with a non-empty tc_item have a totals row to accumulate
                        ' into.
                        If r.tc_item <> Nothing Then
                            ttitem = r.tc_item
                            ' Type "A" treats tc_rate as a percent of amt, e.g. rate 2 on amt 50
                            ' gives 1.0. Any other type charges tc_rate per unit, e.g. 0.1 on qty
                            ' 30 gives 3.0.
                            If r.tc_type = "A" Then
                                ttamt = (r.tc_rate / 100) * amt
                            Else
                                ttamt = r.tc_rate * qty
                            End If
                            ' Every entry is checked, so a match anywhere in the exempt list
                            ' blocks the total.
                            For i As Integer = 0 To UBound(exempt_array)
                                If r.tc_code = exempt_array(i) Then
                                    found = True
                                End If
                            Next
                            If found = False Then
                                ' One row per item: the first amount creates the row and later
                                ' amounts are added to it, so repeated calls for the same item sum
                                ' up.
                                Dim row_tot As DataRow = taxontax_data.Rows.Find(New Object() {ttitem})
                                If IsNothing(row_tot) Then
                                    row_tot = taxontax_data.NewRow
                                    row_tot.Item("tot_item") = ttitem
                                    'tot_amt is rounded to 5 decimals to match how AldeRia does 
                                    ' their CalcTaxOnTax. Without the rounding, our calculations were showing totals with a different, more precise
                                    ' amount than AldeRia. This caused the prime's total to negative if they used Tax on Tax on a certain item. 
                                    ' Rounding prior to inserting the row in the datatable makes the printed reports 
                                    ' match cash register's reports. 
                                    row_tot.Item("tot_amt") = FormatNumber(ttamt, 5)
                                    ' The row enters the table only after tot_amt is set, so the
                                    ' table never holds an item without an amount; e.g. 0.1234567
                                    ' is stored as 0.12346.
                                    taxontax_data.Rows.Add(row_tot)
                                Else
                                    'tot_amt is rounded to 5 decimals to match how AldeRia does 
                                    ' their CalcTaxOnTax. Without the rounding, our calculations were showing totals with a different, more precise
                                    ' amount than AldeRia. This caused the prime's total to negative if they used Tax on Tax on a certain item. 
                                    ' Rounding prior to updating the row in the datatable makes the printed reports 
                                    ' match cash register's reports. 
                                    row_tot.Item("tot_amt") += FormatNumber(ttamt, 5)
                                    ' AcceptChanges commits row states for the whole table, not
                                    ' just this row, so the added and modified flags on every
                                    ' total row are cleared.
                                    taxontax_data.AcceptChanges()
                                End If
                            End If
                        End If
                    End If
                End If

            Catch ex As Exception
                ' Errors are reported and the method returns normally, so the constructor carries
                ' on with the next linked code.
                ShowEx(ex, False, Nothing)

            Finally
                ' Both adapters are released whether or not the lookup succeeded.
                ta.Dispose()
                ta_tc.Dispose()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Builds the tax for one line from taxcode, qty and amt, leaving out any code named in exempt.
    ''' When tt_data is given, it becomes the table that CalcTaxOnTax adds into during this
    ''' constructor.
    ''' </summary>
    Public Sub New(ByVal taxcode As String,
                   ByVal qty As Double,
                   ByVal amt As Double,
                   ByVal exempt As String,
                   Optional ByVal isPrinting As Boolean = False,
                   Optional ByVal _ttamt As Double = 0,
                   Optional ByVal _ttqty As Double = 0,
                   Optional ByVal tt_data As DataTable = Nothing)

        ' The whole tax_codes table is loaded for each instance; every lookup below uses Rows.Find
        ' on its (code, location) key.
        Dim ta As New dataTableAdapters.tax_codesTableAdapter
        Dim dt As New data.tax_codesDataTable
        If Not IsNothing(tt_data) Then
            taxontax_data = tt_data
        End If

        ' Rates and total start at zero so the additions below build from a clean state.
        rateA = 0
        rateQ = 0
        item = Nothing
        tamt = 0

        ' Codes in exempt are separated by spaces, e.g. "GST PST" gives two entries.
        exempt_array = Split(exempt, " ")
        Dim r As data.tax_codesRow
        Dim r0 As data.tax_codesRow
        Try
            ta.Fill(dt)

            Dim loc As Integer

            ' When printing without split tax, only the given code's own rate is applied and its
            ' linked codes are ignored; the Else branch handles the full chain.
            If isPrinting = True And My.Settings.EnergySplitTax = False Then

                Dim found As Boolean
                Dim i As Integer

                isFirstPass = True

                ' Locations are tried in order: the sales-tax location, then sales, then
                ' inventory, then 0. loc remembers where the row was found so that later lookups
                ' and CalcTaxOnTax use the same location.
                r = dt.Rows.Find(New Object() {taxcode, My.Settings.LocSalesTax})

                If IsNothing(r) = False Then
                    loc = My.Settings.LocSalesTax
                Else
                    r = dt.Rows.Find(New Object() {taxcode, My.Settings.LocSales})

                    If r Is Nothing Then
                        r = dt.Rows.Find(New Object() {taxcode, My.Settings.LocInv})
                        If r Is Nothing Then
                            r = dt.Rows.Find(New Object() {taxcode, 0})
                            loc = 0
                        Else
                            loc = My.Settings.LocInv
                        End If
                    Else
                        loc = My.Settings.LocSales
                    End If
                End If

                ' Exemption is decided on the code of the row found. If no row exists at any
                ' location, reading r.tc_code throws, the catch block takes over and TaxAmount
                ' stays 0.
                found = False
                For i = 0 To UBound(exempt_array)
                    If r.tc_code = exempt_array(i) Then
                        found = True
                    End If
                Next

                ' Repeats the lookup at the chosen location, falling back to 0, to get the row
                ' whose rate is applied.
                r0 = dt.Rows.Find(New Object() {taxcode, loc})

                If r0 Is Nothing Then
                    r0 = dt.Rows.Find(New Object() {taxcode, 0})
                End If

                ' Unlike the Else branch, this branch also passes the given code's own row to
                ' CalcTaxOnTax.
                If r0 IsNot Nothing And found = False Then
                    If r0.tc_type = "A" Then
                        rateA += r0.tc_rate
                        ' The base handed on is the rate times the line amount for type "A", or
                        ' the rate times the quantity otherwise.
                        CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * amt, loc)
                    Else
                        rateQ += r0.tc_rate
                        CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * qty, loc)
                    End If
                End If

            Else

                ' Same location fallback as the printing branch, and loc is set the same way.
                r = dt.Rows.Find(New Object() {taxcode, My.Settings.LocSalesTax})

                If IsNothing(r) = False Then
                    loc = My.Settings.LocSalesTax
                Else
                    r = dt.Rows.Find(New Object() {taxcode, My.Settings.LocSales})

                    If r Is Nothing Then
                        r = dt.Rows.Find(New Object() {taxcode, My.Settings.LocInv})
                        If r Is Nothing Then
                            r = dt.Rows.Find(New Object() {taxcode, 0})
                            loc = 0
                        Else
                            loc = My.Settings.LocInv
                        End If
                    Else
                        loc = My.Settings.LocSales
                    End If
                End If

                Dim i As Integer
                Dim found As Boolean = False
                For i = 0 To UBound(exempt_array)
                    If r.tc_code = exempt_array(i) Then
                        found = True
                    End If
                Next

                ' The given code's own rate is assigned, not added, and only if the code is not
                ' exempt; the linked codes below add to it. This row itself is never passed to
                ' CalcTaxOnTax.
                If r.tc_type = "A" Then
                    If found = False Then
                        rateA = r.tc_rate
                    End If
                Else
                    If found = False Then
                        rateQ = r.tc_rate
                    End If
                End If

                ' item is taken even when the code itself is exempt.
                If r.Istc_itemNull = False Then
                    item = r.tc_item
                End If

                'Find the starting tax code. 
                found = False
                ' Each linked code is looked up at loc and then at 0; a code named on r with no
                ' row anywhere is skipped without error.
                If r.Istc_code0Null = False Then
                    r0 = dt.Rows.Find(New Object() {r.tc_code0, loc})
                    If r0 Is Nothing Then
                        r0 = dt.Rows.Find(New Object() {r.tc_code0, 0})
                    End If

                    For i = 0 To UBound(exempt_array)
                        ' The exemption check uses the linked code as written on r, so it applies
                        ' whether the row came from loc or from location 0.
                        If r.tc_code0 = exempt_array(i) Then
                            found = True
                        End If
                    Next

                    ' A non-exempt linked row adds its rate to the total for its type and sends
                    ' its base to CalcTaxOnTax, e.g. a base code of 5 "A" plus a linked code of 2
                    ' "A" gives rateA 7.
                    If r0 IsNot Nothing And found = False Then
                        If r0.tc_type = "A" Then
                            rateA += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * amt, loc)
                        Else
                            rateQ += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * qty, loc)
                        End If
                    End If
                End If

                'Similar code as above to check for additional applicable taxes. 

                'tc_code1
                found = False
                ' found is reset before every linked code so that one exempt code does not exempt
                ' the next.
                If r.Istc_code1Null = False Then
                    r0 = dt.Rows.Find(New Object() {r.tc_code1, loc})
                    If r0 Is Nothing Then
                        r0 = dt.Rows.Find(New Object() {r.tc_code1, 0})
                    End If

                    For i = 0 To UBound(exempt_array)
                        If r.tc_code1 = exempt_array(i) Then
                            found = True
                        End If
                    Next

                    If r0 IsNot Nothing And found = False Then
                        If r0.tc_type = "A" Then
                            rateA += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * amt, loc)
                        Else
                            rateQ += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * qty, loc)
                        End If
                    End If
                End If

                'tc_code2
                found = False
                ' Rates add up the same in any order, but TaxOnTaxItem ends up holding the item
                ' from the last linked code that CalcTaxOnTax resolved.
                If r.Istc_code2Null = False Then
                    r0 = dt.Rows.Find(New Object() {r.tc_code2, loc})
                    If r0 Is Nothing Then
                        r0 = dt.Rows.Find(New Object() {r.tc_code2, 0})
                    End If

                    For i = 0 To UBound(exempt_array)
                        If r.tc_code2 = exempt_array(i) Then
                            found = True
                        End If
                    Next

                    If r0 IsNot Nothing And found = False Then
                        If r0.tc_type = "A" Then
                            rateA += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * amt, loc)
                        Else
                            rateQ += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * qty, loc)
                        End If
                    End If
                End If

                'tc_code3
                found = False
                ' Each link is read independently; a null code here does not stop the later links
                ' from being applied.
                If r.Istc_code3Null = False Then
                    r0 = dt.Rows.Find(New Object() {r.tc_code3, loc})
                    If r0 Is Nothing Then
                        r0 = dt.Rows.Find(New Object() {r.tc_code3, 0})
                    End If

                    For i = 0 To UBound(exempt_array)
                        If r.tc_code3 = exempt_array(i) Then
                            found = True
                        End If
                    Next

                    If r0 IsNot Nothing And found = False Then
                        If r0.tc_type = "A" Then
                            rateA += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * amt, loc)
                        Else
                            rateQ += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * qty, loc)
                        End If
                    End If
                End If

                'tc_code4
                found = False
                If r.Istc_code4Null = False Then
                    r0 = dt.Rows.Find(New Object() {r.tc_code4, loc})
                    If r0 Is Nothing Then
                        r0 = dt.Rows.Find(New Object() {r.tc_code4, 0})
                    End If

                    For i = 0 To UBound(exempt_array)
                        If r.tc_code4 = exempt_array(i) Then
                            found = True
                        End If
                    Next

                    ' A linked code's type is independent of the base code's type, so one line can
                    ' carry both a percentage tax and a per-unit tax.
                    If r0 IsNot Nothing And found = False Then
                        If r0.tc_type = "A" Then
                            rateA += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * amt, loc)
                        Else
                            rateQ += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * qty, loc)
                        End If
                    End If
                End If

                'tc_code5
                found = False
                If r.Istc_code5Null = False Then
                    r0 = dt.Rows.Find(New Object() {r.tc_code5, loc})
                    If r0 Is Nothing Then
                        r0 = dt.Rows.Find(New Object() {r.tc_code5, 0})
                    End If

                    For i = 0 To UBound(exempt_array)
                        If r.tc_code5 = exempt_array(i) Then
                            found = True
                        End If
                    Next

                    If r0 IsNot Nothing And found = False Then
                        If r0.tc_type = "A" Then
                            rateA += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * amt, loc)
                        Else
                            rateQ += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * qty, loc)
                        End If
                    End If
                End If

                'tc_code6
                found = False
                If r.Istc_code6Null = False Then
                    r0 = dt.Rows.Find(New Object() {r.tc_code6, loc})
                    If r0 Is Nothing Then
                        r0 = dt.Rows.Find(New Object() {r.tc_code6, 0})
                    End If

                    For i = 0 To UBound(exempt_array)
                        If r.tc_code6 = exempt_array(i) Then
                            found = True
                        End If
                    Next

                    If r0 IsNot Nothing And found = False Then
                        If r0.tc_type = "A" Then
                            rateA += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * amt, loc)
                        Else
                            rateQ += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * qty, loc)
                        End If
                    End If
                End If

                'tc_code7
                found = False
                If r.Istc_code7Null = False Then
                    r0 = dt.Rows.Find(New Object() {r.tc_code7, loc})
                    If r0 Is Nothing Then
                        r0 = dt.Rows.Find(New Object() {r.tc_code7, 0})
                    End If

                    For i = 0 To UBound(exempt_array)
                        If r.tc_code7 = exempt_array(i) Then
                            found = True
                        End If
                    Next

                    If r0 IsNot Nothing And found = False Then
                        If r0.tc_type = "A" Then
                            rateA += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * amt, loc)
                        Else
                            rateQ += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * qty, loc)
                        End If
                    End If
                End If

                'tc_code8
                found = False
                If r.Istc_code8Null = False Then
                    r0 = dt.Rows.Find(New Object() {r.tc_code8, loc})
                    If r0 Is Nothing Then
                        r0 = dt.Rows.Find(New Object() {r.tc_code8, 0})
                    End If

                    For i = 0 To UBound(exempt_array)
                        If r.tc_code8 = exempt_array(i) Then
                            found = True
                        End If
                    Next

                    If r0 IsNot Nothing And found = False Then
                        If r0.tc_type = "A" Then
                            rateA += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * amt, loc)
                        Else
                            rateQ += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * qty, loc)
                        End If
                    End If
                End If

                'tc_code9
                found = False
                If r.Istc_code9Null = False Then
                    r0 = dt.Rows.Find(New Object() {r.tc_code9, loc})
                    If r0 Is Nothing Then
                        r0 = dt.Rows.Find(New Object() {r.tc_code9, 0})
                    End If

                    For i = 0 To UBound(exempt_array)
                        If r.tc_code9 = exempt_array(i) Then
                            found = True
                        End If
                    Next

                    ' tc_code9 is the last link read from r.
                    If r0 IsNot Nothing And found = False Then
                        If r0.tc_type = "A" Then
                            rateA += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * amt, loc)
                        Else
                            rateQ += r0.tc_rate
                            CalcTaxOnTax(dt, r0.tc_item, qty, r0.tc_rate * qty, loc)
                        End If
                    End If
                End If

            End If

            ' Percentage rates are divided by 100 only here, e.g. amt 200 with rateA 6 gives 12,
            ' and qty 50 with rateQ 0.02 adds 1, so TaxAmount is 13.
            tamt += (amt * rateA) / 100.0
            tamt += qty * rateQ

        Catch ex As Exception
            ' Exceptions whose text contains "ref" are not shown; all others go to ShowEx. Either
            ' way TaxAmount stays 0 when the failure comes before the final sum.
            If ex.ToString.Contains("ref") = False Then
                ShowEx(ex, False, Nothing)
            End If

        Finally
            ' The table and adapter are disposed along with each instance's lookups, so no rows
            ' carry over to the next instance.
            r = Nothing
            r0 = Nothing
            isFirstPass = False
            dt.Dispose()
            ta.Dispose()
        End Try
    End Sub
End Class

''' <summary>
''' Loads every unit conversion row once per instance and converts values with them; the row used
''' last is kept in r.
''' </summary>
Public Class UnitConversion
    Dim taUC As New dataTableAdapters.unit_conversionTableAdapter
    Dim dtUC As New data.unit_conversionDataTable
    Dim r As data.unit_conversionRow
    Sub New()
        Try
            ' A failed load is reported and leaves the table empty, so Convert then returns values
            ' unchanged.
            taUC.Fill(dtUC)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Converts i from iUOM to rUOM by dividing by the factor of the row keyed (iUOM, rUOM); if
    ''' only the reverse row exists, it multiplies instead. E.g. with a row (A, B) of factor 12, 24
    ''' from A to B gives 2, and 2 from B to A gives 24. With no row in either direction, i comes
    ''' back unchanged. No return type is declared, so the result is returned as Object.
    ''' </summary>
    Function Convert(ByVal iUOM As String, ByVal rUOM As String, ByVal i As Double)
        Try
            r = dtUC.Rows.Find(New Object() {iUOM, rUOM})
            If r IsNot Nothing Then
                i /= r.uc_factor
            Else
                r = dtUC.Rows.Find(New Object() {rUOM, iUOM})
                If r IsNot Nothing Then
                    i *= r.uc_factor
                End If
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
            ' After an error, r is cleared and i is returned as it stood when the error happened.
            r = Nothing
        End Try
        Return i
    End Function
End Class
