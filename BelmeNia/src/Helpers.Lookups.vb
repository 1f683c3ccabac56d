' Holds shared application state (a registry key, feature flags, Courier New fonts, string
' formats, the XML folder path) and the lookup helpers used across the program. Some helpers build
' fixed DataTables of baud rates and serial port names for pickers, and others turn compact
' yyyyMMdd and HHmmss strings into Date values. The rest query the database through typed table
' adapters for item descriptions, GL numbers, invoice numbers, pay types, price levels, prices and
' tax codes. The pricing and tax functions apply their sources in a fixed order where each later
' hit overrides the earlier one, and they read the LocInv and LocSales settings. ItemPriceLevels
' sets the shared priceLevelsLoaded flag.
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Math
Imports System.Data.OleDb
Imports System.Data
Imports System.Reflection
Imports System.Resources
Imports Microsoft.Win32

Partial Module Helpers
    Public reg As RegistryKey
    Public EnableAgronomy As Boolean
    Public EnableEnergy As Boolean
    Public EnableOffice As Boolean
    Public EnablePlanning As Boolean
    Public EnableMapping As Boolean
    Public CheckForUpdates As Boolean
    Public UpdateShown As Boolean
    Public NetworkConnected As Boolean
    Public msg As Boolean = False
    Public decryptHash As String = "<decrypt-key>"
    Public crypt As New RijSimple
    ''' <summary>
    ''' Set to True by ItemPriceLevels only after it has built its table without an exception;
    ''' nothing in this module sets it back to False.
    ''' </summary>
    Public priceLevelsLoaded As Boolean
    Public SettingsFileName As String

    ''' <summary>
    ''' Fixed-pitch fonts in sizes 5 to 12 points, each with a bold twin marked by the b suffix,
    ''' created once and shared for drawing.
    ''' </summary>
    Public fCN5 As New Font("Courier New", 5, FontStyle.Regular)
    Public fCN5b As New Font("Courier New", 5, FontStyle.Bold)
    Public fCN6 As New Font("Courier New", 6, FontStyle.Regular)
    Public fCN6b As New Font("Courier New", 6, FontStyle.Bold)
    Public fCN8 As New Font("Courier New", 8, FontStyle.Regular)
    Public fCN8b As New Font("Courier New", 8, FontStyle.Bold)
    Public fCN10 As New Font("Courier New", 10, FontStyle.Regular)
    Public fCN10b As New Font("Courier New", 10, FontStyle.Bold)
    Public fCN12 As New Font("Courier New", 12, FontStyle.Regular)
    Public fCN12b As New Font("Courier New", 12, FontStyle.Bold)

    ''' <summary>
    ''' Points to an xml folder beside the running executable, worked out once when the module's
    ''' fields are first initialised.
    ''' </summary>
    Public XMLPath As String = String.Format("{0}\{1}", My.Application.Info.DirectoryPath, "xml")

    Public url As String = "http://www.alderia.example"
    Public jL As New StringFormat
    Public jC As New StringFormat
    Public jR As New StringFormat

    ''' <summary>
    ''' Builds a two-column table of the fixed baud rates from 2400 to 115200 for a picker, with the
    ''' numeric text as the value and the same number plus " bps" as the display text.
    ''' </summary>
    Public Function GetDTBaud() As DataTable
        Dim dt As New DataTable
        Dim dr(1) As String

        ' Passing an integer selects the Add(String) overload, so the columns are named "0" and
        ' "1" rather than given meaningful names.
        dt.Columns.Add(0)
        dt.Columns.Add(1)

        dr(0) = "2400"
        dr(1) = "2400 bps"
        ' Reusing the same dr array for every row works because Rows.Add creates a new row from
        ' the array's current values each time.
        dt.Rows.Add(dr)

        dr(0) = "4800"
        dr(1) = "4800 bps"
        dt.Rows.Add(dr)

        dr(0) = "9600"
        dr(1) = "9600 bps"
        dt.Rows.Add(dr)

        dr(0) = "19200"
        dr(1) = "19200 bps"
        dt.Rows.Add(dr)

        dr(0) = "38400"
        dr(1) = "38400 bps"
        dt.Rows.Add(dr)

        dr(0) = "57600"
        dr(1) = "57600 bps"
        dt.Rows.Add(dr)

        dr(0) = "115200"
        dr(1) = "115200 bps"
        dt.Rows.Add(dr)

        Return dt

    End Function

    ''' <summary>
    ''' Lists port numbers 1 to 999, with the bare number as the value and "Comm n" as the display
    ''' text.
    ''' </summary>
    Public Function GetDTComm() As DataTable
        Dim dt As New DataTable
        Dim dr(1) As String

        dt.Columns.Add(0)
        dt.Columns.Add(1)

        For i As Integer = 1 To 999
            ' dr is a String array, so the loop counter is stored as text, for example "12" for
            ' port 12.
            dr(0) = i
            dr(1) = "Comm " & i
            dt.Rows.Add(dr)
        Next
        Return dt

    End Function

    ''' <summary>
    ''' Same range as GetDTComm, but both value and display are the upper-case device name, for
    ''' example "COM3".
    ''' </summary>
    Public Function GetDTCommLC() As DataTable
        Dim dt As New DataTable
        Dim dr(1) As String

        dt.Columns.Add(0)
        dt.Columns.Add(1)

        For i As Integer = 1 To 999
            dr(0) = "COM" & i
            dr(1) = "COM" & i
            dt.Rows.Add(dr)
        Next
        Return dt

    End Function

    ''' <summary>
    ''' Has no declared return type, so it returns Object: only the exact, case-sensitive code "BK"
    ''' maps to "B", and any other input, including Nothing, yields Nothing.
    ''' </summary>
    Public Function BookCode(ByVal contract As String)

        Try
            Select Case contract
                Case "BK"
                    Return "B"
                Case Else
                    Return Nothing
            End Select
        Catch ex As Exception

        End Try

    End Function


    ''' <summary>
    ''' Null input makes s.Length throw, so the catch runs and the function returns the default Date
    ''' (midnight of year 1) rather than the current time.
    ''' </summary>
    Public Function DecodeDate(ByVal s As String) As Date
        Try
            Dim dt As Date = Date.Now
            Dim stemp As String
            ' Expects yyyyMMdd and rebuilds it as MM/dd/yyyy for parsing under the invariant
            ' culture. Any other length, or text that fails to parse, returns the current date and
            ' time.
            If s.Length = 8 Then
                ' Because the length is exactly 8, Mid(s, 7) takes the last two characters as the
                ' day, and the string is reordered to month, day, year to match the exact format
                ' below.
                stemp = Mid(s, 5, 2) & "/" & Mid(s, 7) & "/" & Mid(s, 1, 4)
                Dim parsed As Date
                If Date.TryParseExact(stemp, "MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, parsed) Then
                    dt = parsed
                End If
            End If
            Return dt
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Parses a six-character HHmmss string; any other length, or text CDate rejects, falls through
    ''' and returns the default Date (midnight of year 1).
    ''' </summary>
    Public Function DecodeTime(ByVal s As String) As Date
        Try
            If s.Length = 6 Then
                Dim stemp1 As String
                ' For example, "143015" becomes "14:30:15" before conversion, and CDate interprets
                ' it under the current culture.
                stemp1 = s.Substring(0, 2) & ":" & s.Substring(2, 2) & ":" & s.Substring(4, 2)
                Dim dt As Date = CDate(stemp1)
                Return dt
            End If
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Returns the item's sales GL account, or Nothing when the lookup throws; the adapter is
    ''' disposed in every path.
    ''' </summary>
    Public Function GLNumber(ByVal item As String) As String

        Dim ta As New dataTableAdapters.item_masterTableAdapter
        Dim gl As String = Nothing
        ' The return value is preset to Nothing so that an exception in the query still leaves a
        ' defined result.
        GLNumber = gl
        Try
            gl = ta.SalesGL(item)
            If Not IsDBNull(gl) Then
                GLNumber = gl
            End If
        Catch ex As Exception
        Finally
            ta.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Looks up the item master description and, when len is nonzero and no longer than the text,
    ''' keeps only its first len characters; for example, len 4 turns "Urea 46%" into "Urea".
    ''' </summary>
    Public Function ItemDescription(ByVal item As String, Optional ByVal len As Integer = 0) As String

        Dim ta As New dataTableAdapters.item_masterTableAdapter
        Dim desc As String = Nothing
        Try
            desc = ta.ItemDescription(item)
            If Not IsDBNull(desc) Then
                ' And does not short-circuit in VB, so desc.Length is evaluated even when len is
                ' 0; if the lookup gave Nothing this throws, and the catch leaves desc as Nothing.
                If Not len = 0 And len <= desc.Length Then
                    desc = desc.Substring(0, len)
                End If
            End If
        Catch ex As Exception
        Finally
            ta.Dispose()
        End Try

        Return desc

    End Function

    ''' <summary>
    ''' The description ItemDescription gives, passed where its length goes: InternalOnly (0) is
    ''' the item master's own description, whole.
    ''' </summary>
    Public Enum ItemDescriptionType
        InternalOnly = 0
    End Enum

    ''' <summary>
    ''' Returns whatever the adapter's MaxInvoice query yields, or 0 when the query throws.
    ''' </summary>
    Public Function MaxInvoice()

        Dim ta As New dataTableAdapters.invoice_headerTableAdapter
        Dim invno As Object = 0

        Try
            invno = ta.MaxInvoice
        Catch ex As Exception
        Finally
            ta.Dispose()
        End Try

        Return invno

    End Function

    ''' <summary>
    ''' Maps a pay type code to the adapter's result, returning an empty string when the query
    ''' throws.
    ''' </summary>
    Public Function PayType(ByVal type As String)

        Dim ta As New dataTableAdapters.pay_typesTableAdapter
        Dim pay As String = ""

        Try
            pay = ta.PayType(type)
        Catch ex As Exception
        Finally
            ta.Dispose()
        End Try

        Return pay

    End Function

    ''' <summary>
    ''' Fills the price level rows for an item and adds a retail price row when no "RT" level exists
    ''' at location 0; the returned table is the one built here, not the caller's dt.
    ''' </summary>
    Public Function ItemPriceLevels(ByVal item As String, ByVal dt As DataTable)

        Try

            Dim ta As New dataTableAdapters.plevel_itemTableAdapter
            Dim dtP As New data.plevel_itemDataTable
            Dim tt As New dataTableAdapters.item_balanceTableAdapter
            Dim loc As Long = My.Settings.LocInv
            Dim range As String = My.Settings.LocInvRange
            Dim dr As System.Data.DataRow

            ' Clears the caller's table before dt is pointed at a new table, so the caller's own
            ' instance ends up empty.
            dt.Clear()

            ' With ShowPriceLevelsForSalesLoc on, the levels come from the item-and-location query
            ' for LocInv; otherwise the item query returns all of the item's levels.
            If My.Settings.ShowPriceLevelsForSalesLoc Then
                ta.PriceLevels_ItemAndLocTable(dtP, item, loc)
                dt = dtP
            Else
                dt = ta.PriceLevels_IL(item)
            End If

            ' Find needs the table to have a three-part primary key in the order price type,
            ' location, item; "RT" at location 0 marks the retail level.
            dr = dt.Rows.Find({"RT", 0, item})

            If dr Is Nothing Then
                dr = dt.NewRow
                dr("pi_item") = item
                dr("pi_loc") = 0
                dr("pi_pricetype") = ""
                ' A comma in LocInvRange with neither setting on gives one retail row per listed
                ' location, for example "1,3" gives rows for locations 1 and 3; otherwise a single
                ' row uses LocInv.
                If (My.Settings.LocInvRange.Contains(",") And (Not My.Settings.ShowPriceLevelsForSalesLoc And Not My.Settings.EnergyShowOnlyLocTaxes)) Then
                    Dim arr() As String = range.Split(",")
                    For Each ss As String In arr
                        Dim lc As Integer = ss
                        Try
                            dr = dt.NewRow
                            dr("pi_item") = item
                            dr("pi_loc") = lc
                            ' A location whose price query or row insert throws is skipped, and
                            ' the loop goes on to the next location.
                            dr("pi_upr") = tt.ItemPrice(item, lc)
                            dr("pi_display") = String.Format("{0} - {1}", tt.ItemPrice(item, lc), "Retail Price")
                            dr("pi_desc") = "Retail Price"
                            dr("pi_margin_percent") = 1.0
                            dr("pi_margin_dollar") = 0
                            dr("pi_pricetype") = ""
                            dt.Rows.Add(dr)
                        Catch ex As Exception
                        End Try
                    Next
                Else
                    Try
                        dr("pi_upr") = tt.ItemPrice(item, loc)
                        dr("pi_display") = String.Format("{0} - {1}", tt.ItemPrice(item, My.Settings.LocInv), "Retail Price")
                        dr("pi_desc") = "Retail Price"
                        dr("pi_margin_percent") = 1.0
                        dr("pi_margin_dollar") = 0
                        dr("pi_pricetype") = ""
                        dt.Rows.Add(dr)
                    Catch ex As Exception
                    End Try
                End If
            End If

            ' Reached only when every step above succeeded; a failure skips it and the function
            ' returns Nothing.
            priceLevelsLoaded = True

            Return dt

        Catch ex As Exception
            ' Exceptions whose text contains "primary key" are swallowed silently; all others are
            ' shown through ShowEx without being rethrown.
            If Not ex.ToString.Contains("primary key") Then
                ShowEx(ex, False, Nothing)
            End If
        End Try

    End Function

    ''' <summary>
    ''' Resolves a selling price in stages, where each later stage that finds a value overrides the
    ''' earlier ones; any exception is shown and the price reached so far is returned.
    ''' </summary>
    Public Function ItemPrice(ByVal item As String, ByVal account As Long, Optional ByVal tank As Integer = 0, Optional isTransfer As Boolean = False)

        Dim price As Double

        Try
            Dim plevel As String
            Dim tItem As New dataTableAdapters.item_balanceTableAdapter
            Dim tAccount As New dataTableAdapters.account_masterTableAdapter
            Dim tTank As New dataTableAdapters.tank_masterTableAdapter
            Dim tLCInv As New dataTableAdapters.plevel_itemTableAdapter
            Dim tPL As New dataTableAdapters.plevel_masterTableAdapter
            Dim dtPL As New data.plevel_masterDataTable
            Dim drPL As data.plevel_masterRow
            Dim lc As Long
            Dim bp As Double

            price = 0.0
            ' Starts from the retail price at the inventory location, then lets a price at the
            ' sales location replace it; bp keeps this base for the percent and amount rules
            ' below.
            If tItem.ItemPrice(item, My.Settings.LocInv) IsNot Nothing Then
                price = tItem.ItemPrice(item, My.Settings.LocInv)
            End If

            If tItem.ItemPrice(item, My.Settings.LocSales) IsNot Nothing Then
                price = tItem.ItemPrice(item, My.Settings.LocSales)
            End If

            bp = price
            ' The account's price type applies unless EnergyDefaultPriceLevel is set, in which
            ' case that setting wins for every account.
            plevel = tAccount.PriceType(account)

            If Not My.Settings.EnergyDefaultPriceLevel = Nothing Then
                plevel = My.Settings.EnergyDefaultPriceLevel
            End If

            If Not plevel = Nothing Then
                ' In discount mode the level's discount is added to the price, so a negative
                ' discount lowers it, for example 2.50 plus -0.05 gives 2.45.
                If My.Settings.EnergyPriceLevelIsDiscount Then
                    If Not tPL.Discount(plevel) Is Nothing Then
                        price += tPL.Discount(plevel)
                    End If
                Else
                    tPL.Fill_PriceLevel(dtPL, plevel)
                    If dtPL.Rows.Count Then
                        drPL = dtPL.Rows(0)
                    End If
                    If Not IsNothing(drPL) Then
                        ' Both rules start from bp, and a nonzero amount overrides a nonzero
                        ' percent: with bp 2.50, pm_percent 0.9 gives 2.25, but adding pm_amount
                        ' -0.10 gives 2.40.
                        If Not drPL.pm_percent = 0 Then
                            price = bp * drPL.pm_percent
                        End If
                        If Not drPL.pm_amount = 0 Then
                            price = bp + drPL.pm_amount
                        End If
                    End If

                    ' At location 0 the level's unit price is used only when it is present and
                    ' nonzero, because the value itself is converted to Boolean first.
                    If (tLCInv.UnitPrice(plevel, 0, item)) AndAlso (Not tLCInv.UnitPrice(plevel, 0, item) Is Nothing) Then
                        price = tLCInv.UnitPrice(plevel, 0, item)
                        lc = 0
                    End If

                    ' A unit price at the inventory location, then at the sales location,
                    ' overrides earlier results; lc records which location supplied the price.
                    If (Not tLCInv.UnitPrice(plevel, My.Settings.LocInv, item) Is Nothing) Then
                        price = tLCInv.UnitPrice(plevel, My.Settings.LocInv, item)
                        lc = My.Settings.LocInv
                    End If

                    If (Not tLCInv.UnitPrice(plevel, My.Settings.LocSales, item) Is Nothing) Then
                        price = tLCInv.UnitPrice(plevel, My.Settings.LocSales, item)
                        lc = My.Settings.LocSales
                    End If
                End If

            End If

            ' Any nonzero tank number runs the same level rules again with the tank's price type,
            ' which replaces the account's level when set.
            If tank Then
                If Not tTank.PriceType(account, tank) = Nothing Then
                    plevel = tTank.PriceType(account, tank)
                End If
                If Not plevel = Nothing Then
                    If My.Settings.EnergyPriceLevelIsDiscount Then
                        ' In discount mode the tank level's discount is added on top of the price
                        ' already reached, for example 2.50 minus 0.05 then minus 0.03 gives 2.42.
                        If Not tPL.Discount(plevel) Is Nothing Then
                            price += tPL.Discount(plevel)
                        End If
                    Else
                        tPL.Fill_PriceLevel(dtPL, plevel)
                        If dtPL.Rows.Count Then
                            drPL = dtPL.Rows(0)
                        End If
                        If Not IsNothing(drPL) Then
                            If Not drPL.pm_percent = 0 Then
                                price = bp * drPL.pm_percent
                            End If
                            If Not drPL.pm_amount = 0 Then
                                price = bp + drPL.pm_amount
                            End If
                        End If


                        If (Not tLCInv.UnitPrice(plevel, 0, item) Is Nothing) Then
                            price = tLCInv.UnitPrice(plevel, 0, item)
                            lc = 0
                        End If
                        Dim iLoc As Long = My.Settings.LocInv
                        If (Not tLCInv.UnitPrice(plevel, iLoc, item) Is Nothing) Then
                            price = tLCInv.UnitPrice(plevel, iLoc, item)
                            lc = iLoc
                        End If
                        If (Not tLCInv.UnitPrice(plevel, My.Settings.LocSales, item) Is Nothing) Then
                            price = tLCInv.UnitPrice(plevel, My.Settings.LocSales, item)
                            lc = My.Settings.LocSales
                        End If
                    End If
                End If
            End If

            ' A transfer ignores every rule above and uses the item's transfer cost at the sales
            ' location.
            If isTransfer Then
                price = tItem.TransferCost(item, My.Settings.LocSales)
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

        Return price

    End Function

    ''' <summary>
    ''' Prices an item for an explicit price level: unit prices override the retail price, and a
    ''' positive percent markup over cost overrides both.
    ''' </summary>
    Public Function ItemPriceLevelPrice(ByVal item As String, ByVal pricelevel As String)

        Dim price As Double

        Try
            Dim tItem As New dataTableAdapters.item_balanceTableAdapter
            Dim tLCInv As New dataTableAdapters.plevel_itemTableAdapter
            Dim markup As Double
            Dim bp As Double

            price = 0.0
            bp = 0.0
            markup = 0
            ' Starts from the retail price at the inventory location and reads the cost at that
            ' location as the markup base; either stays 0 when missing.
            If tItem.ItemPrice(item, My.Settings.LocInv) IsNot Nothing Then
                price = tItem.ItemPrice(item, My.Settings.LocInv)
            End If
            If tItem.ItemCost(item, My.Settings.LocInv) IsNot Nothing Then
                bp = tItem.ItemCost(item, My.Settings.LocInv)
            End If
            If Not pricelevel = Nothing Then
                ' Unit prices are checked at location 0, then the inventory location, then the
                ' sales location, and the last one found wins.
                If (tLCInv.UnitPrice(pricelevel, 0, item) IsNot Nothing) Then
                    price = tLCInv.UnitPrice(pricelevel, 0, item)
                End If
                If (tLCInv.UnitPrice(pricelevel, My.Settings.LocInv, item) IsNot Nothing) Then
                    price = tLCInv.UnitPrice(pricelevel, My.Settings.LocInv, item)
                End If
                If (tLCInv.UnitPrice(pricelevel, My.Settings.LocSales, item) IsNot Nothing) Then
                    price = tLCInv.UnitPrice(pricelevel, My.Settings.LocSales, item)
                End If

                ' A positive markup replaces the price with cost plus markup, for example cost
                ' 2.00 and markup 0.25 give 2.50; zero or negative markups leave the price as it
                ' is.
                If (tLCInv.PercentMarkup(pricelevel, 0, item) IsNot Nothing) Then
                    markup = tLCInv.PercentMarkup(pricelevel, 0, item)
                    If markup > 0.0 Then
                        price = bp + (bp * markup)
                    End If
                End If
                ' A markup at the sales location is checked after location 0 and overrides it;
                ' markups at the inventory location are not read.
                If (tLCInv.PercentMarkup(pricelevel, My.Settings.LocSales, item) IsNot Nothing) Then
                    markup = tLCInv.PercentMarkup(pricelevel, My.Settings.LocSales, item)
                    If markup > 0.0 Then
                        price = bp + (bp * markup)
                    End If
                End If
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

        Return price

    End Function

    ''' <summary>
    ''' Chooses the tax code for a sale and returns it only if it is defined at the sales location
    ''' or location 0; otherwise it returns Nothing.
    ''' </summary>
    Public Function TaxCode(ByVal item As String, ByVal loc As Integer, ByVal account As Long, Optional ByVal tank As Integer = 0) As String

        Dim tItem As New dataTableAdapters.item_balanceTableAdapter
        Dim tTank As New dataTableAdapters.tank_masterTableAdapter
        Dim tAccount As New dataTableAdapters.account_masterTableAdapter
        Dim tTaxCodes As New dataTableAdapters.tax_codesTableAdapter
        Dim code As String = Nothing
        Dim accountTax As String = Nothing
        Dim tankTax As String = Nothing

        Try
            ' Leaving here still runs the Finally block, so the adapters are disposed and the
            ' result is Nothing.
            If IsNothing(item) Then Exit Function
            ' The item's code at the given location comes first, then its code at the sales
            ' location, then its code at location 0.
            code = tItem.TaxCode(item, loc)
            If IsNothing(code) Then
                code = tItem.TaxCode(item, My.Settings.LocSales)
            End If
            If IsNothing(code) Then
                code = tItem.TaxCode(item, 0)
            End If

            ' The bitwise And is nonzero only when the account is nonzero and AllowTaxExempt is
            ' off; then the account's own code, if set, replaces the item code.
            If account And Not My.Settings.AllowTaxExempt Then
                accountTax = tAccount.TaxCode(account)
                If Not accountTax = Nothing Then
                    code = accountTax
                End If
            End If

            ' A nonzero tank's code, when set, overrides both the item code and the account code.
            If tank Then
                tankTax = tTank.TaxCode(account, tank)
                If Not tankTax = Nothing Then
                    code = tankTax
                End If
            End If

            If Not code = Nothing Then
                ' A code with no tax_codes row at the sales location or at location 0 is dropped,
                ' so the caller receives Nothing rather than an undefined code.
                Dim cnt As Integer = tTaxCodes.CountCodeLoc(code, My.Settings.LocSales)
                If cnt = 0 Then
                    cnt = tTaxCodes.CountCodeLoc(code, 0)
                End If
                If cnt = 0 Then code = Nothing
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' All four adapters are disposed here whether the function returns early, finishes, or
            ' fails.
            tAccount.Dispose()
            tTank.Dispose()
            tItem.Dispose()
            tTaxCodes.Dispose()
        End Try

        Return code

    End Function

End Module
