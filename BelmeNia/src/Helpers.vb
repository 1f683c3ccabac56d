''' <summary>
''' Builds work-order barcode images and field-level nutrient figures. WorkOrderBarcode composes a
''' digit string from a date, an account and an order number. It renders that string through a
''' late-bound barcode object and saves it as a bitmap in a barcodes folder beside the application.
''' FieldInfo does all its work in its constructor: it looks up the farm and field descriptions,
''' then runs four credit calculations, each querying its own tables and filling private fields that
''' the read-only properties expose. Each of these steps catches its own exceptions and reports them
''' through ShowEx.
''' </summary>
Public Class WorkOrderBarcode
    ''' <summary>
    ''' Returns the bitmap's path, or Nothing when the failure came before the path was built. A
    ''' failure while rendering or saving is reported through ShowEx and the path is still returned.
    ''' </summary>
    Public Function CreateBarcodes(lAccount As Long, lOrder As Long, dDate As Date) As String
        Dim sPath As String = My.Application.Info.DirectoryPath

        Dim sDir As String = String.Format("{0}\barcodes", sPath)

        Dim bc As Object
        Dim img As Bitmap = Nothing

        Dim sBarcode As String

        Dim sFile As String = Nothing

        Try
            bc = CreateObject("Lesnikowski.Barcode.BarcodeFactory")
            bc = bc.CreateBarcode(6)

            If Not IO.Directory.Exists(sDir) Then
                IO.Directory.CreateDirectory(sDir)
            End If

            ' With both numbers under eight digits this gives 22 digits: the date as yyyyMMdd,
            ' then account and order left-padded with zeros, so account 1234 and order 56 append
            ' 0001234 and 0000056. PadLeft never truncates, so longer numbers lengthen the string.
            sBarcode = dDate.ToString("yyyyMMdd") & CStr(lAccount).PadLeft(7, "0"c) & CStr(lOrder).PadLeft(7, "0"c)

            sFile = String.Format("{0}\barcodes\{1}.bmp", sPath, sBarcode)
            ' Removes any earlier image for the same date, account and order before the new one is
            ' saved.
            If IO.File.Exists(sFile) Then
                IO.File.Delete(sFile)
            End If

            bc.Number = sBarcode
            bc.ChecksumAdd = True
            bc.NarrowBarWidth = 3

            img = bc.Render
            bc.Save(sFile, 5, 72, 72)

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' Releases the rendered bitmap whether rendering succeeded or failed.
            If img IsNot Nothing Then
                img.Dispose()
            End If
        End Try

        Return sFile
    End Function

    Public Sub Dispose()

    End Sub
End Class
Public Class FieldInfo
    ''' <summary>
    ''' Every property returns a value fixed during construction; none queries the database again.
    ''' </summary>
    ReadOnly Property FarmDescription As String
        Get
            Return Me.farmdesc
        End Get
    End Property
    ReadOnly Property FieldDescription As String
        Get
            Return Me.fielddesc
        End Get
    End Property
    ReadOnly Property Acres As Double
        Get
            Return Me.acrs
        End Get
    End Property
    ReadOnly Property AnalysisN As Double
        Get
            Return Me.aN
        End Get
    End Property
    ReadOnly Property AnalysisP As Double
        Get
            Return Me.aP
        End Get
    End Property
    ReadOnly Property AnalysisK As Double
        Get
            Return Me.aK
        End Get
    End Property
    ReadOnly Property AnalysisS As Double
        Get
            Return Me.aSL
        End Get
    End Property
    ReadOnly Property StarterN As Double
        Get
            Return Me.sN
        End Get
    End Property
    ReadOnly Property StarterP As Double
        Get
            Return Me.sP
        End Get
    End Property
    ReadOnly Property StarterK As Double
        Get
            Return Me.sK
        End Get
    End Property
    ReadOnly Property ManureN As Double
        Get
            Return mN
        End Get
    End Property
    ReadOnly Property ManureP As Double
        Get
            Return mP
        End Get
    End Property
    ReadOnly Property ManureK As Double
        Get
            Return mK
        End Get
    End Property
    ReadOnly Property PrevCropN As Double
        Get
            Return pcN
        End Get
    End Property

    ReadOnly Property OrganicMatter As Double
        Get
            Return aOM
        End Get
    End Property

    ''' <summary>
    ''' If a description lookup throws, all four calculations are skipped, so every number stays
    ''' zero and both descriptions stay Nothing. An exception inside one calculation is caught
    ''' there, and the next one still runs.
    ''' </summary>
    Public Sub New(acct As Long, farm As String, field As String, cropyear As Integer)
        Dim farmad As New dataTableAdapters.farm_masterTableAdapter
        Dim fieldad As New dataTableAdapters.field_masterTableAdapter
        Dim farmdt As New data.farm_masterDataTable
        Dim flddt As New data.field_masterDataTable
        Dim frow As data.farm_masterRow
        Dim fldrow As data.field_masterRow

        Try
            farmad.Fill_Account(farmdt, acct)
            ' The key array must follow the table's primary key column order: farm then account
            ' here, and field, farm, account for the field lookup.
            frow = farmdt.Rows.Find({farm, acct})
            If frow IsNot Nothing Then
                farmdesc = String.Format("({0}) {1}", frow.fm_farm, frow.fm_desc)
            Else
                farmdesc = "none"
            End If

            fieldad.Fill_Account_Farm(flddt, acct, farm)
            fldrow = flddt.Rows.Find({field, farm, acct})
            If fldrow IsNot Nothing Then
                fielddesc = String.Format("({0}) {1}", fldrow.fd_field, fldrow.fd_desc1)
                Me.acrs = fldrow.fd_acres
            Else
                fielddesc = "none"
                acrs = 0
            End If

            CalcAnalysisCredit(acct, farm, field, cropyear)
            CalcManureCredit(acct, farm, field, cropyear)
            CalcPrevCropCredit(acct, farm, field, cropyear)
            CalcStarterCredit(acct, farm, field, cropyear)

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            farmad.Dispose()
            fieldad.Dispose()
            farmdt.Dispose()
            flddt.Dispose()

        End Try
    End Sub

    Private Sub CalcManureCredit(acct As Long, farm As String, field As String, cropyear As Integer)
        ' Reset first so that a failed query leaves zeros.
        mN = 0
        mP = 0
        mK = 0

        Dim mad As New dataTableAdapters.manure_detailTableAdapter
        Dim mdt As New data.manure_detailDataTable

        Dim yrcol As Integer

        Try
            mad.Fill_Account_Farm_Field(mdt, acct, farm, field)

            For Each mrow As data.manure_detailRow In mdt.Rows
                yrcol = mrow.md_year
                ' Only the crop year and the two years before it count; other years fall through.
                ' For example, md_N 0.01 at rate 5 gives 0.01 × 10000 = 100 N in the crop year,
                ' 7.5 if applied a year earlier and 2.8 two years earlier. P and K count only in
                ' the crop year.
                Select Case yrcol
                    Case cropyear
                        mN += mrow.md_N * (mrow.md_rate * 2000)
                        mP += mrow.md_P * (mrow.md_rate * 2000)
                        mK += mrow.md_K * (mrow.md_rate * 2000)
                    Case cropyear - 1
                        mN += (mrow.md_N * (mrow.md_rate * 2000)) * 0.075
                    Case cropyear - 2
                        mN += (mrow.md_N * (mrow.md_rate * 2000)) * 0.028
                End Select

            Next

        Catch ex As Exception
            ShowEx(ex, False, Nothing)

        Finally
            mad.Dispose()
            mdt.Dispose()

        End Try

        ' Rounds each total to one decimal place by way of FormatNumber's text.
        mN = FormatNumber(mN, 1)
        mP = FormatNumber(mP, 1)
        mK = FormatNumber(mK, 1)
    End Sub
    Private Sub CalcPrevCropCredit(acct As Long, farm As String, field As String, cropyear As Integer)
        pcN = 0
        Dim fcad As New dataTableAdapters.field_cropsTableAdapter
        Dim fcdt As New data.field_cropsDataTable
        Dim cmad As New dataTableAdapters.crop_masterTableAdapter
        Dim cmdt As New data.crop_masterDataTable

        Dim fcrow As data.field_cropsRow
        Dim cmrow As data.crop_masterRow

        Try
            fcad.Fill_Account_Farm_Field(fcdt, acct, farm, field)
            cmad.Fill(cmdt)

            ' A crop from the year before adds its cm_N1, and one from two years before adds its
            ' cm_N2. Several crops in the same year each add their own.
            For Each fcrow In fcdt.Rows
                If fcrow.fc_year = cropyear - 1 Then
                    cmrow = cmdt.Rows.Find(fcrow.fc_crop)
                    pcN += cmrow.cm_N1
                End If
                If fcrow.fc_year = cropyear - 2 Then
                    cmrow = cmdt.Rows.Find(fcrow.fc_crop)
                    pcN += cmrow.cm_N2
                End If
            Next

        Catch ex As Exception
            ShowEx(ex, False, Nothing)

        Finally
            fcad.Dispose()
            fcdt.Dispose()
            cmad.Dispose()
            cmdt.Dispose()

        End Try

        pcN = FormatNumber(pcN, 1)

    End Sub
    Private Sub CalcStarterCredit(acct As Long, farm As String, field As String, cropyear As Integer)
        sN = 0
        sP = 0
        sK = 0

        Dim pmad As New dataTableAdapters.plan_masterTableAdapter
        Dim pmdt As New data.plan_masterDataTable
        Dim pdad As New dataTableAdapters.plan_detailTableAdapter
        Dim pddt As New data.plan_detailDataTable
        Dim smad As New dataTableAdapters.starter_masterTableAdapter
        Dim smdt As New data.starter_masterDataTable
        Dim uc As New UnitConversion
        Dim smrow As data.starter_masterRow
        Dim lbs As Double

        Try
            pmad.Fill_Account(pmdt, acct)
            smad.Fill(smdt)

            ' The starter lines of the account's saved plans for this field and crop year: pounds
            ' an acre times the starter's analysis in percent, so 100 LBS an acre of a 10% N
            ' starter gives 10 N.
            For Each pmrow As data.plan_masterRow In pmdt.Rows
                ' IsDBNull is tested first and AndAlso stops there, so plans without a field are
                ' skipped before the typed pm_field accessor is read.
                If Not IsDBNull(pmrow("pm_field")) AndAlso pmrow.pm_farm = farm AndAlso pmrow.pm_field = field AndAlso pmrow.pm_year = cropyear Then
                    pdad.Fill_Account_Plan(pddt, acct, pmrow.pm_pid)
                    For Each pdrow As data.plan_detailRow In pddt.Rows
                        smrow = smdt.Rows.Find(pdrow.pd_item)
                        If CBool(pdrow.pd_starter) And smrow IsNot Nothing Then
                            ' Converts the line's quantity to pounds, then divides by the plan's
                            ' acres to get pounds an acre.
                            lbs = uc.Convert(pdrow.pd_uom, "LBS", pdrow.pd_qty) / pmrow.pm_acres
                            sN += smrow.sm_N / 100 * lbs
                            sP += smrow.sm_P / 100 * lbs
                            sK += smrow.sm_K / 100 * lbs
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            ShowEx(ex, False, Nothing)

        Finally
            pmad.Dispose()
            pdad.Dispose()
            smad.Dispose()

        End Try

        sN = FormatNumber(sN, 1)
        sP = FormatNumber(sP, 1)
        sK = FormatNumber(sK, 1)
    End Sub
    Private Sub CalcAnalysisCredit(acct As Long, farm As String, field As String, cropyear As Integer)
        aN = 0
        aP = 0
        aK = 0
        aSL = 0
        aOM = 0

        Dim stad As New dataTableAdapters.soil_testsTableAdapter
        Dim stdt As New data.soil_testsDataTable
        Dim row As data.soil_testsRow

        Dim count As Integer

        Try
            stad.Fill_Field_Farm_Account(stdt, field, farm, acct)
            count = stdt.Rows.Count

            If count <> 0 Then
                ' Prefers the test for the crop year; when there is none it falls back to the
                ' first row returned, which may be from another year. With no rows at all, the
                ' five values stay zero. Unlike the other credits, these values are not rounded.
                row = stdt.Rows.Find({field, farm, acct, cropyear})
                If row Is Nothing Then
                    row = stdt.Rows(0)
                End If
                aN = row.st_Nppm
                aP = row.st_Pppm
                aK = row.st_Kppm
                aSL = row.st_Sppm
                aOM = row.st_organic
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)

        Finally
            stad.Dispose()
            stdt.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Backing values for the properties, written only by the constructor and the calculations it
    ''' calls.
    ''' </summary>
    Private acrs As Double
    Private aN As Double
    Private aP As Double
    Private aK As Double
    Private aSL As Double
    Private sN As Double
    Private aOM As Double
    Private sP As Double
    Private sK As Double
    Private mN As Double
    Private mP As Double
    Private mK As Double
    Private pcN As Double
    Private farmdesc As String
    Private fielddesc As String
End Class
