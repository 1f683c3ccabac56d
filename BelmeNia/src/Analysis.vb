''' <summary>
''' Adds up the element content of a mix and formats it as percentage text, alongside a separate set
''' of recommended amounts. Each AddNutrient call looks up an item row in the supplied item_source
''' table and adds pounds of each element to running totals. A single Calculate call with the total
''' mix weight then divides every total, turning pounds into fractions of the mix. FormattedData
''' reads those fractions and prints them as percentages. AddRec stores recommendation values that
''' Recommendation prints unchanged, so call order matters only for the analysis totals: all
''' AddNutrient calls first, then Calculate once, then the readers.
''' </summary>
Public Class Analysis
    ''' <summary>
    ''' Element totals shared by AddNutrient, Calculate and the properties. They hold pounds while
    ''' items are being added and fractions of the total weight once Calculate has run.
    ''' </summary>
    Private dB As Double
    Private dCA As Double
    Private dCU As Double
    Private dFE As Double
    Private dK As Double
    Private dMG As Double
    Private dMN As Double
    Private dN As Double
    Private dP As Double
    Private dS As Double
    Private dZN As Double
    Private dH2O As Double
    Private dCLAY As Double
    ''' <summary>
    ''' Recommended amounts, one per element. Only AddRec writes them, and nothing ever rescales
    ''' them, so they keep whatever unit the caller passes in.
    ''' </summary>
    Private dBrec As Double
    Private dCArec As Double
    Private dCUrec As Double
    Private dFErec As Double
    Private dKrec As Double
    Private dMGrec As Double
    Private dMNrec As Double
    Private dNrec As Double
    Private dPrec As Double
    Private dSrec As Double
    Private dZNrec As Double
    Private dH2Orec As Double
    Private dCLAYrec As Double
    ''' <summary>
    ''' Item lookup table that AddNutrient searches by key. It is held by reference, so rows changed
    ''' or added later by other code affect the lookups that follow.
    ''' </summary>
    Private dt As data.item_sourceDataTable

    ''' <summary>
    ''' Binds the lookup table and starts every analysis total at zero. The recommendation fields
    ''' are not set here and keep the Double default of zero. Any exception goes to ShowEx, and the
    ''' constructor still returns normally.
    ''' </summary>
    Public Sub New(ByVal item_source As data.item_sourceDataTable)
        Try
            dt = item_source
            dB = 0.0 : dCA = 0.0 : dCU = 0.0 : dFE = 0.0 : dK = 0.0 : dMG = 0.0 : dMN = 0.0 : dN = 0.0 : dP = 0.0 : dS = 0.0 : dZN = 0.0 : dCLAY = 0.0 : dH2O = 0.0
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the element pounds contained in lbs pounds of item to the totals. Each percentage
    ''' column adds lbs times percent divided by 100. For example, 50 lbs of an item with is_N = 10
    ''' adds 5 to dN. The same element can appear in a direct column and in one or more type slots,
    ''' and every contribution is added. If an exception is thrown partway through, the amounts
    ''' already added stay in the totals.
    ''' </summary>
    Public Sub AddNutrient(ByVal item As String, ByVal lbs As Double)
        Try
            ' Primary-key lookup in the typed table. When no row matches, the result is Nothing
            ' and no total changes.
            Dim sel_source_rows As data.item_sourceRow = dt.FindByis_item(item)
            If Not sel_source_rows Is Nothing Then
                ' Fixed columns for N, P, K, water and clay. These are the only sources for water
                ' and clay, because the typed slots below never feed dH2O or dCLAY.
                If sel_source_rows.is_N <> 0 Then dN += lbs * (sel_source_rows.is_N / 100)
                If sel_source_rows.is_P <> 0 Then dP += lbs * (sel_source_rows.is_P / 100)
                If sel_source_rows.is_K <> 0 Then dK += lbs * (sel_source_rows.is_K / 100)
                If sel_source_rows.is_water <> 0 Then dH2O += lbs * (sel_source_rows.is_water / 100)
                If sel_source_rows.is_clay <> 0 Then dCLAY += lbs * (sel_source_rows.is_clay / 100)
            End If
            ' The null check above guards only the fixed columns. This early exit stops the slot
            ' reads below from running on a missing row.
            If sel_source_rows Is Nothing Then Exit Sub
            ' First of eight identical slot blocks. Each block pairs an element code (is_ttypeN)
            ' with its percentage (is_tpercN) and uses the same math as the fixed columns. A code
            ' that matches no case, such as an empty or lowercase value, adds nothing for that
            ' slot.
            Select Case sel_source_rows.is_ttype1
                Case "N"
                    dN += lbs * (sel_source_rows.is_tperc1 / 100)
                Case "P"
                    dP += lbs * (sel_source_rows.is_tperc1 / 100)
                Case "K"
                    dK += lbs * (sel_source_rows.is_tperc1 / 100)
                Case "B"
                    dB += lbs * (sel_source_rows.is_tperc1 / 100)
                Case "CA"
                    dCA += lbs * (sel_source_rows.is_tperc1 / 100)
                Case "CU"
                    dCU += lbs * (sel_source_rows.is_tperc1 / 100)
                Case "FE"
                    dFE += lbs * (sel_source_rows.is_tperc1 / 100)
                Case "MG"
                    dMG += lbs * (sel_source_rows.is_tperc1 / 100)
                Case "MN"
                    dMN += lbs * (sel_source_rows.is_tperc1 / 100)
                Case "S"
                    dS += lbs * (sel_source_rows.is_tperc1 / 100)
                Case "ZN"
                    dZN += lbs * (sel_source_rows.is_tperc1 / 100)
                ' The code "ES" is counted as sulfur and adds to the same total as "S".
                Case "ES"
                    dS += lbs * (sel_source_rows.is_tperc1 / 100)
            End Select
            ' Slot 2. The cases and arithmetic match slot 1, but the code comes from is_ttype2 and
            ' the percentage from is_tperc2.
            Select Case sel_source_rows.is_ttype2
                Case "N"
                    dN += lbs * (sel_source_rows.is_tperc2 / 100)
                Case "P"
                    dP += lbs * (sel_source_rows.is_tperc2 / 100)
                Case "K"
                    dK += lbs * (sel_source_rows.is_tperc2 / 100)
                Case "B"
                    dB += lbs * (sel_source_rows.is_tperc2 / 100)
                Case "CA"
                    dCA += lbs * (sel_source_rows.is_tperc2 / 100)
                Case "CU"
                    dCU += lbs * (sel_source_rows.is_tperc2 / 100)
                Case "FE"
                    dFE += lbs * (sel_source_rows.is_tperc2 / 100)
                Case "MG"
                    dMG += lbs * (sel_source_rows.is_tperc2 / 100)
                Case "MN"
                    dMN += lbs * (sel_source_rows.is_tperc2 / 100)
                Case "S"
                    dS += lbs * (sel_source_rows.is_tperc2 / 100)
                Case "ZN"
                    dZN += lbs * (sel_source_rows.is_tperc2 / 100)
                Case "ES"
                    dS += lbs * (sel_source_rows.is_tperc2 / 100)
            End Select
            Select Case sel_source_rows.is_ttype3
                Case "N"
                    dN += lbs * (sel_source_rows.is_tperc3 / 100)
                Case "P"
                    dP += lbs * (sel_source_rows.is_tperc3 / 100)
                Case "K"
                    dK += lbs * (sel_source_rows.is_tperc3 / 100)
                Case "B"
                    dB += lbs * (sel_source_rows.is_tperc3 / 100)
                Case "CA"
                    dCA += lbs * (sel_source_rows.is_tperc3 / 100)
                Case "CU"
                    dCU += lbs * (sel_source_rows.is_tperc3 / 100)
                Case "FE"
                    dFE += lbs * (sel_source_rows.is_tperc3 / 100)
                Case "MG"
                    dMG += lbs * (sel_source_rows.is_tperc3 / 100)
                Case "MN"
                    dMN += lbs * (sel_source_rows.is_tperc3 / 100)
                Case "S"
                    dS += lbs * (sel_source_rows.is_tperc3 / 100)
                Case "ZN"
                    dZN += lbs * (sel_source_rows.is_tperc3 / 100)
                Case "ES"
                    dS += lbs * (sel_source_rows.is_tperc3 / 100)
            End Select
            Select Case sel_source_rows.is_ttype4
                Case "N"
                    dN += lbs * (sel_source_rows.is_tperc4 / 100)
                Case "P"
                    dP += lbs * (sel_source_rows.is_tperc4 / 100)
                Case "K"
                    dK += lbs * (sel_source_rows.is_tperc4 / 100)
                Case "B"
                    dB += lbs * (sel_source_rows.is_tperc4 / 100)
                Case "CA"
                    dCA += lbs * (sel_source_rows.is_tperc4 / 100)
                Case "CU"
                    dCU += lbs * (sel_source_rows.is_tperc4 / 100)
                Case "FE"
                    dFE += lbs * (sel_source_rows.is_tperc4 / 100)
                Case "MG"
                    dMG += lbs * (sel_source_rows.is_tperc4 / 100)
                Case "MN"
                    dMN += lbs * (sel_source_rows.is_tperc4 / 100)
                Case "S"
                    dS += lbs * (sel_source_rows.is_tperc4 / 100)
                Case "ZN"
                    dZN += lbs * (sel_source_rows.is_tperc4 / 100)
                Case "ES"
                    dS += lbs * (sel_source_rows.is_tperc4 / 100)
            End Select
            Select Case sel_source_rows.is_ttype5
                Case "N"
                    dN += lbs * (sel_source_rows.is_tperc5 / 100)
                Case "P"
                    dP += lbs * (sel_source_rows.is_tperc5 / 100)
                Case "K"
                    dK += lbs * (sel_source_rows.is_tperc5 / 100)
                Case "B"
                    dB += lbs * (sel_source_rows.is_tperc5 / 100)
                Case "CA"
                    dCA += lbs * (sel_source_rows.is_tperc5 / 100)
                Case "CU"
                    dCU += lbs * (sel_source_rows.is_tperc5 / 100)
                Case "FE"
                    dFE += lbs * (sel_source_rows.is_tperc5 / 100)
                Case "MG"
                    dMG += lbs * (sel_source_rows.is_tperc5 / 100)
                Case "MN"
                    dMN += lbs * (sel_source_rows.is_tperc5 / 100)
                Case "S"
                    dS += lbs * (sel_source_rows.is_tperc5 / 100)
                Case "ZN"
                    dZN += lbs * (sel_source_rows.is_tperc5 / 100)
                Case "ES"
                    dS += lbs * (sel_source_rows.is_tperc5 / 100)
            End Select
            Select Case sel_source_rows.is_ttype6
                Case "N"
                    dN += lbs * (sel_source_rows.is_tperc6 / 100)
                Case "P"
                    dP += lbs * (sel_source_rows.is_tperc6 / 100)
                Case "K"
                    dK += lbs * (sel_source_rows.is_tperc6 / 100)
                Case "B"
                    dB += lbs * (sel_source_rows.is_tperc6 / 100)
                Case "CA"
                    dCA += lbs * (sel_source_rows.is_tperc6 / 100)
                Case "CU"
                    dCU += lbs * (sel_source_rows.is_tperc6 / 100)
                Case "FE"
                    dFE += lbs * (sel_source_rows.is_tperc6 / 100)
                Case "MG"
                    dMG += lbs * (sel_source_rows.is_tperc6 / 100)
                Case "MN"
                    dMN += lbs * (sel_source_rows.is_tperc6 / 100)
                Case "S"
                    dS += lbs * (sel_source_rows.is_tperc6 / 100)
                Case "ZN"
                    dZN += lbs * (sel_source_rows.is_tperc6 / 100)
                Case "ES"
                    dS += lbs * (sel_source_rows.is_tperc6 / 100)
            End Select
            Select Case sel_source_rows.is_ttype7
                Case "N"
                    dN += lbs * (sel_source_rows.is_tperc7 / 100)
                Case "P"
                    dP += lbs * (sel_source_rows.is_tperc7 / 100)
                Case "K"
                    dK += lbs * (sel_source_rows.is_tperc7 / 100)
                Case "B"
                    dB += lbs * (sel_source_rows.is_tperc7 / 100)
                Case "CA"
                    dCA += lbs * (sel_source_rows.is_tperc7 / 100)
                Case "CU"
                    dCU += lbs * (sel_source_rows.is_tperc7 / 100)
                Case "FE"
                    dFE += lbs * (sel_source_rows.is_tperc7 / 100)
                Case "MG"
                    dMG += lbs * (sel_source_rows.is_tperc7 / 100)
                Case "MN"
                    dMN += lbs * (sel_source_rows.is_tperc7 / 100)
                Case "S"
                    dS += lbs * (sel_source_rows.is_tperc7 / 100)
                Case "ZN"
                    dZN += lbs * (sel_source_rows.is_tperc7 / 100)
                Case "ES"
                    dS += lbs * (sel_source_rows.is_tperc7 / 100)
            End Select
            ' The last slot. A row can describe at most eight typed components, plus the five
            ' fixed columns.
            Select Case sel_source_rows.is_ttype8
                Case "N"
                    dN += lbs * (sel_source_rows.is_tperc8 / 100)
                Case "P"
                    dP += lbs * (sel_source_rows.is_tperc8 / 100)
                Case "K"
                    dK += lbs * (sel_source_rows.is_tperc8 / 100)
                Case "B"
                    dB += lbs * (sel_source_rows.is_tperc8 / 100)
                Case "CA"
                    dCA += lbs * (sel_source_rows.is_tperc8 / 100)
                Case "CU"
                    dCU += lbs * (sel_source_rows.is_tperc8 / 100)
                Case "FE"
                    dFE += lbs * (sel_source_rows.is_tperc8 / 100)
                Case "MG"
                    dMG += lbs * (sel_source_rows.is_tperc8 / 100)
                Case "MN"
                    dMN += lbs * (sel_source_rows.is_tperc8 / 100)
                Case "S"
                    dS += lbs * (sel_source_rows.is_tperc8 / 100)
                Case "ZN"
                    dZN += lbs * (sel_source_rows.is_tperc8 / 100)
                Case "ES"
                    dS += lbs * (sel_source_rows.is_tperc8 / 100)
            End Select
        Catch ex As Exception
            ' The error is reported through ShowEx and not rethrown, so a caller cannot tell that
            ' the item was only partly added.
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Stores the recommended amount for one element, replacing any earlier value instead of adding
    ''' to it. It accepts the eleven element codes N, P, K, B, CA, CU, FE, MG, MN, S and ZN. It has
    ''' no "ES" alias, and any other code is silently ignored.
    ''' </summary>
    Public Sub AddRec(ByVal ftype As String, ByVal rec As Double)
        Select Case ftype
            Case "N"
                dNrec = rec
            Case "P"
                dPrec = rec
            Case "K"
                dKrec = rec
            Case "B"
                dBrec = rec
            Case "CA"
                dCArec = rec
            Case "CU"
                dCUrec = rec
            Case "FE"
                dFErec = rec
            Case "MG"
                dMGrec = rec
            Case "MN"
                dMNrec = rec
            Case "S"
                dSrec = rec
            Case "ZN"
                dZNrec = rec
        End Select

    End Sub

    ''' <summary>
    ''' Converts every analysis total from pounds to a fraction of TotalWeight. For example, 5 lbs
    ''' of N in a 200 lb mix becomes 0.025. Each call divides again, so it must run exactly once
    ''' after the last AddNutrient. When TotalWeight is zero, the totals are left as pounds.
    ''' </summary>
    Public Sub Calculate(ByVal TotalWeight As Double)
        'Takes the total nutrient weight and devides by total referred to 100
        If TotalWeight <> 0.0 Then
            ' Water and clay are scaled together with the elements, so the Water and Clay
            ' properties also become fractions.
            dN /= TotalWeight
            dP /= TotalWeight
            dK /= TotalWeight
            dB /= TotalWeight
            dCA /= TotalWeight
            dCU /= TotalWeight
            dFE /= TotalWeight
            dMG /= TotalWeight
            dMN /= TotalWeight
            dS /= TotalWeight
            dZN /= TotalWeight
            dH2O /= TotalWeight
            dCLAY /= TotalWeight
        End If
    End Sub

    ''' <summary>
    ''' The analysis properties return the raw totals. Their value is pounds or a fraction,
    ''' depending on whether Calculate has run; they are not multiplied by 100.
    ''' </summary>
    Public ReadOnly Property B() As Double
        Get
            Return dB
        End Get
    End Property

    Public ReadOnly Property CA() As Double
        Get
            Return dCA
        End Get
    End Property
    Public ReadOnly Property CU() As Double
        Get
            Return dCU
        End Get
    End Property
    Public ReadOnly Property FE() As Double
        Get
            Return dFE
        End Get
    End Property
    Public ReadOnly Property K() As Double
        Get
            Return dK
        End Get
    End Property
    Public ReadOnly Property MG() As Double
        Get
            Return dMG
        End Get
    End Property
    Public ReadOnly Property MN() As Double
        Get
            Return dMN
        End Get
    End Property
    Public ReadOnly Property N() As Double
        Get
            Return dN
        End Get
    End Property
    Public ReadOnly Property P() As Double
        Get
            Return dP
        End Get
    End Property
    Public ReadOnly Property S() As Double
        Get
            Return dS
        End Get
    End Property
    Public ReadOnly Property ZN() As Double
        Get
            Return dZN
        End Get
    End Property
    ''' <summary>
    ''' FormattedData does not print water, so callers read it only through this property.
    ''' </summary>
    Public ReadOnly Property Water() As Double
        Get
            Return dH2O
        End Get
    End Property
    Public ReadOnly Property Clay() As Double
        Get
            Return dCLAY
        End Get
    End Property

    ''' <summary>
    ''' The recommendation properties return exactly what AddRec stored, or zero if AddRec was never
    ''' called for that code.
    ''' </summary>
    Public ReadOnly Property Brec() As Double
        Get
            Return dBrec
        End Get
    End Property

    Public ReadOnly Property CArec() As Double
        Get
            Return dCArec
        End Get
    End Property
    Public ReadOnly Property CUrec() As Double
        Get
            Return dCUrec
        End Get
    End Property
    Public ReadOnly Property FErec() As Double
        Get
            Return dFErec
        End Get
    End Property
    Public ReadOnly Property Krec() As Double
        Get
            Return dKrec
        End Get
    End Property
    Public ReadOnly Property MGrec() As Double
        Get
            Return dMGrec
        End Get
    End Property
    Public ReadOnly Property MNrec() As Double
        Get
            Return dMNrec
        End Get
    End Property
    Public ReadOnly Property Nrec() As Double
        Get
            Return dNrec
        End Get
    End Property
    Public ReadOnly Property Prec() As Double
        Get
            Return dPrec
        End Get
    End Property
    Public ReadOnly Property Srec() As Double
        Get
            Return dSrec
        End Get
    End Property
    Public ReadOnly Property ZNrec() As Double
        Get
            Return dZNrec
        End Get
    End Property

    ''' <summary>
    ''' AddRec has no case that writes dH2Orec.
    ''' </summary>
    Public ReadOnly Property WaterRec() As Double
        Get
            Return dH2Orec
        End Get
    End Property
    Public ReadOnly Property ClayRec() As Double
        Get
            Return dCLAYrec
        End Get
    End Property

    ''' <summary>
    ''' Builds a comma-separated list of "Symbol value" pairs in a fixed element order. Each value
    ''' is the fraction times 100, rounded to two decimals, so the earlier example gives "N 2.50".
    ''' Elements whose total is exactly zero are left out. Water and clay are never printed.
    ''' </summary>
    Public Function FormattedData() As String
        Dim analysis As String = Nothing
        ' Appending to a string that starts as Nothing treats it as empty, so the first pair needs
        ' no special case.
        If dN <> 0 Then analysis &= String.Format("{0} {1},", "N", FormatNumber(dN * 100, 2))
        If dP <> 0 Then analysis &= String.Format("{0} {1},", "P", FormatNumber(dP * 100, 2))
        If dK <> 0 Then analysis &= String.Format("{0} {1},", "K", FormatNumber(dK * 100, 2))
        If dB <> 0 Then analysis &= String.Format("{0} {1},", "B", FormatNumber(dB * 100, 2))
        If dCA <> 0 Then analysis &= String.Format("{0} {1},", "Ca", FormatNumber(dCA * 100, 2))
        If dCU <> 0 Then analysis &= String.Format("{0} {1},", "Cu", FormatNumber(dCU * 100, 2))
        If dFE <> 0 Then analysis &= String.Format("{0} {1},", "Fe", FormatNumber(dFE * 100, 2))
        If dMG <> 0 Then analysis &= String.Format("{0} {1},", "Mg", FormatNumber(dMG * 100, 2))
        If dMN <> 0 Then analysis &= String.Format("{0} {1},", "Mn", FormatNumber(dMN * 100, 2))
        If dS <> 0 Then analysis &= String.Format("{0} {1},", "S", FormatNumber(dS * 100, 2))
        If dZN <> 0 Then analysis &= String.Format("{0} {1},", "Zn", FormatNumber(dZN * 100, 2))
        ' Drops the trailing comma left by the last pair. When every total is zero, the string
        ' stays Nothing and is returned as Nothing, not as an empty string.
        If analysis <> Nothing Then analysis = Mid(analysis, 1, Len(analysis) - 1)
        Return analysis
    End Function

    ''' <summary>
    ''' Same layout and element order as FormattedData, built from the recommendation fields. The
    ''' values are printed as stored, with no times-100 scaling.
    ''' </summary>
    Public Function Recommendation() As String
        Dim analysis As String = Nothing
        ' Zero means no recommendation, so elements never set through AddRec, or set to zero, do
        ' not appear.
        If dNrec <> 0 Then analysis &= String.Format("{0} {1},", "N", FormatNumber(dNrec, 2))
        If dPrec <> 0 Then analysis &= String.Format("{0} {1},", "P", FormatNumber(dPrec, 2))
        If dKrec <> 0 Then analysis &= String.Format("{0} {1},", "K", FormatNumber(dKrec, 2))
        If dBrec <> 0 Then analysis &= String.Format("{0} {1},", "B", FormatNumber(dBrec, 2))
        If dCArec <> 0 Then analysis &= String.Format("{0} {1},", "Ca", FormatNumber(dCArec, 2))
        If dCUrec <> 0 Then analysis &= String.Format("{0} {1},", "Cu", FormatNumber(dCUrec, 2))
        If dFErec <> 0 Then analysis &= String.Format("{0} {1},", "Fe", FormatNumber(dFErec, 2))
        If dMGrec <> 0 Then analysis &= String.Format("{0} {1},", "Mg", FormatNumber(dMGrec, 2))
        If dMNrec <> 0 Then analysis &= String.Format("{0} {1},", "Mn", FormatNumber(dMNrec, 2))
        If dSrec <> 0 Then analysis &= String.Format("{0} {1},", "S", FormatNumber(dSrec, 2))
        If dZNrec <> 0 Then analysis &= String.Format("{0} {1},", "Zn", FormatNumber(dZNrec, 2))
        If analysis <> Nothing Then analysis = Mid(analysis, 1, Len(analysis) - 1)
        Return analysis
    End Function

End Class
