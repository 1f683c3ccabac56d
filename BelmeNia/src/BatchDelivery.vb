' Lets the user pick filters for customer tanks (degree-day range, computed fill dates, routes,
' drivers, delivery, fuel type and use, percent full), builds a SELECT over the tank and customer
' tables from them, and adds one new row to the U7LPCALLS table of the shared DataSet for each
' matching tank. The DataSet must be handed in through FuelDataSet before the form loads, since
' Load binds its lookup tables to the lists. Each checkbox enables its own input. The
' delivery-type choice is kept in My.Settings between runs as letters K, W and M, standing for
' list positions 0, 1 and 2.
Option Explicit On
Imports System.Data.OleDb

Public Class BatchDelivery
    WriteOnly Property FuelDataSet As DataSet
        Set(ByVal value As DataSet)
            ds = value
        End Set
    End Property

    ''' <summary>
    ''' Set only through FuelDataSet; Load reads the fueluse, EnergyDrivers, deliverytype and
    ''' fueltype tables from it, and ButtonOK_Click adds rows to its U7LPCALLS table.
    ''' </summary>
    Private ds As DataSet
    ''' <summary>
    ''' Opened in ButtonOK_Click, which uses its Connection for the query, then closes and disposes
    ''' it.
    ''' </summary>
    Private conn As New oConn
    ''' <summary>
    ''' Binds each list to its lookup table and restores the saved delivery-type checkbox and
    ''' selection; any error is shown by ShowEx and the rest of the binding is skipped.
    ''' </summary>
    Private Sub BatchDelivery_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ftype As String
        Dim dType As String
        Try
            ListFuelUse.DataSource = ds.Tables("fueluse")
            ListFuelUse.DisplayMember = "fu_desc"
            ListFuelUse.ValueMember = "fu_type"
            ListDrivers.DataSource = ds.Tables("EnergyDrivers")
            ListDrivers.DisplayMember = "DriverName"
            ListDrivers.ValueMember = "DriverNumber"
            CheckDeliveryType.Checked = My.Settings.CheckDeliveryType
            ListDeliveryType.DataSource = ds.Tables("deliverytype")
            ListDeliveryType.DisplayMember = "dt_desc"
            ListDeliveryType.ValueMember = "dt_type"
            ' An empty or missing setting counts as Nothing here, so the first delivery type is
            ' selected instead.
            If Not My.Settings.ListDeliveryType = Nothing Then
                dType = My.Settings.ListDeliveryType
                ftype = dType
                ' Turns saved letters back into list positions, e.g. "K,M" becomes "0,2"; a text
                ' matching no case is split as it stands.
                Select Case ftype
                    Case "K,W,M"
                        ftype = "0,1,2"
                    Case "K,W"
                        ftype = "0,1"
                    Case "K"
                        ftype = "0"
                    Case "W"
                        ftype = "1"
                    Case "M"
                        ftype = "2"
                    Case "K,M"
                        ftype = "0,2"
                    Case "W,M"
                        ftype = "1,2"
                End Select
                ' Each position, e.g. "0" then "2", is assigned in turn to SelectedIndex,
                ' converted from string to Integer.
                Dim str() As String = ftype.Split(New Char() {","c})
                Dim i As Integer
                Dim n As Integer = UBound(str)
                For i = 0 To n
                    ListDeliveryType.SelectedIndex = str(i)
                Next
            Else
                ListDeliveryType.SelectedIndex = 0
            End If

            ListFuelType.DataSource = ds.Tables("fueltype")
            ListFuelType.DisplayMember = "ft_desc"
            ListFuelType.ValueMember = "ft_type"
        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Computed fill and degree day exclude each other: checking either disables the other checkbox
    ''' and enables its own range inputs.
    ''' </summary>
    Private Sub CheckComputedFill_CheckedChanged(sender As Object, e As EventArgs) Handles CheckComputedFill.CheckedChanged
        Try
            Me.DateTimeStart.Enabled = Me.CheckComputedFill.Checked
            Me.DateTimeEnd.Enabled = Me.CheckComputedFill.Checked
            Me.CheckDegreeDay.Enabled = Not Me.CheckComputedFill.Checked
        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)

        End Try

    End Sub

    Private Sub CheckDegreeDay_CheckedChanged(sender As Object, e As EventArgs) Handles CheckDegreeDay.CheckedChanged
        Try
            Me.TextDDStart.Enabled = Me.CheckDegreeDay.Checked
            Me.TextDDEnd.Enabled = Me.CheckDegreeDay.Checked
            Me.CheckComputedFill.Enabled = Not Me.CheckDegreeDay.Checked
        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' Each of these handlers only enables the input that its checkbox filters on, so unchecked
    ''' filters cannot be edited.
    ''' </summary>
    Private Sub CheckDeliveryType_CheckedChanged(sender As Object, e As EventArgs) Handles CheckDeliveryType.CheckedChanged
        Try
            Me.ListDeliveryType.Enabled = Me.CheckDeliveryType.Checked
        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)

        End Try

    End Sub

    Private Sub CheckDriver_CheckedChanged(sender As Object, e As EventArgs) Handles CheckDriver.CheckedChanged
        Try
            Me.ListDrivers.Enabled = Me.CheckDriver.Checked
        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)

        End Try
    End Sub

    Private Sub CheckFuelType_CheckedChanged(sender As Object, e As EventArgs) Handles CheckFuelType.CheckedChanged
        Try
            Me.ListFuelType.Enabled = Me.CheckFuelType.Checked
        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)

        End Try

    End Sub

    Private Sub CheckFuelUse_CheckedChanged(sender As Object, e As EventArgs) Handles CheckFuelUse.CheckedChanged
        Try
            Me.ListFuelUse.Enabled = Me.CheckFuelUse.Checked
        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)

        End Try

    End Sub

    Private Sub CheckPercentFull_CheckedChanged(sender As Object, e As EventArgs) Handles CheckPercentFull.CheckedChanged
        Try
            Me.TextPercentFull.Enabled = Me.CheckPercentFull.Checked
        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)

        End Try
    End Sub

    Private Sub CheckRoute_CheckedChanged(sender As Object, e As EventArgs) Handles CheckRoute.CheckedChanged
        Try
            Me.TextRoute.Enabled = Me.CheckRoute.Checked
        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)

        End Try

    End Sub

    ''' <summary>
    ''' Doubles each apostrophe so the value can sit inside a single-quoted SQL literal, e.g. O'Neil
    ''' becomes O''Neil; a Nothing value gives an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Saves the delivery-type choice, builds the WHERE text from every checked filter, runs the
    ''' query and copies each result into a new U7LPCALLS row, then closes the dialog with OK.
    ''' </summary>
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click

        Dim sSQL As String
        Dim sSEL As String
        Dim sWhere As String
        Dim command As New OleDbCommand
        Dim cond As Boolean
        Dim rdr As OleDbDataReader
        Dim result As String, result1 As String
        Dim row As DataRow
        Dim dNew As Boolean
        Dim dCnt As String
        Dim a As String
        ' Checked before anything else, since the percent is later divided by 100 as a number.
        If Me.CheckPercentFull.Checked = True And Not IsNumeric(Me.TextPercentFull.Text) Then
            MessageBox.Show("Percent full must be numeric.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        My.Settings.CheckDeliveryType = True
        Try
            Dim i As Object
            ' Collects the positions of the selected delivery types, e.g. items 0 and 2 give
            ' "0,2," and then "0,2" after the last comma is cut, saved as "K,M".
            For Each i In Me.ListDeliveryType.SelectedItems
                result = result & Me.ListDeliveryType.Items.IndexOf(i).ToString() & ","
            Next
            dCnt = result.Length
            dCnt = dCnt - 1
            result = result.Substring(0, dCnt)
            Select Case result
                Case "0,1,2"
                    result = "K,W,M"
                Case "0,2"
                    result = "K,M"
                Case "0"
                    result = "K"
                Case "1"
                    result = "W"
                Case "2"
                    result = "M"
                Case "1,2"
                    result = "W,M"
            End Select
            My.Settings.ListDeliveryType = result
        Catch exn As NullReferenceException

            ' With nothing selected, result is still Nothing and reading its Length throws, so "0"
            ' is saved instead.
            My.Settings.ListDeliveryType = "0"
        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)
        End Try

        ' Joins criteria inside the main group; further down it is reused as the word placed
        ' between the percent clause and the repeated criteria.
        Dim sBAND As String = " AND "
        sSEL = "SELECT DISTINCT CTCNO,CSLKNM,CSCOD,CTSEQ,CTTKSR,CTTKDS,CTTAD1,CTTAD2,CTCITY,CTST,CTFUEL,CTFUSE,CTDTYP,CTTKSZ,CTROUT,CTDRVR,CTPCTF,CTCFDT,CTNXDD,CTLAT,CTLONG,CTCMT1,CTCMT4,CTCMT2,CTPRTP,CTCTCD,CTTOWN,CTCTNO,CTDTLF,CSMPHN,CSPHON FROM U7CSTNK, U4CSTMR WHERE "
        ' Joins each tank to its customer, leaves out tanks whose CTACT is 'I', and opens the
        ' group that is closed after the last filter.
        Dim sBWHERE As String = " (CTCNO = CSCNO AND CTACT <> 'I') AND ("

        ' Each filter puts " AND " in front of itself once an earlier one has set cond. sWhere
        ' gathers only the route and list criteria, so the percent clause can repeat them.
        If CheckDegreeDay.Checked = True Then
            If cond = True Then sBWHERE = sBWHERE & sBAND
            If cond = True Then sWhere = sWhere & sBAND
            ' Val reads the leading number of each box, e.g. "12abc" gives 12 and "abc" gives 0.
            sBWHERE = sBWHERE & String.Format("CTNXDD BETWEEN {0} AND {1}", Val(Me.TextDDStart.Text), Val(Me.TextDDEnd.Text))
            cond = True
        End If

        If CheckComputedFill.Checked = True Then
            If cond = True Then sSEL = sSEL & sBWHERE
            If cond = True Then sWhere = sWhere & sBAND
            ' The dates are written unquoted as eight digits, year then month then day, so CTCFDT
            ' is compared as a number.
            sBWHERE = sBWHERE & String.Format("CTCFDT BETWEEN {0} AND {1}", Me.DateTimeStart.Value.ToString("yyyyMMdd"), Me.DateTimeEnd.Value.ToString("yyyyMMdd"))
            cond = True

        End If



        If Me.CheckRoute.Checked = True Then
            a = Nothing
            a = Me.TextRoute.Text
            If cond = True Then sBWHERE = sBWHERE & sBAND
            If cond = True Then sWhere = sWhere & sBAND
            ' Comma-separated routes become a quoted list, e.g. "12,15" gives CTROUT IN
            ' ('12','15'); pieces are used untrimmed.
            If a.Contains(",") Then
                Dim strArr() As String
                strArr = a.Split(New Char() {","c})
                a = Nothing
                For Each aStr As String In strArr
                    If a = Nothing Then
                        a = String.Format("'{0}'", SqlText(aStr))
                    Else
                        a = a & String.Format(",'{0}'", SqlText(aStr))
                    End If
                Next

                sBWHERE = sBWHERE & String.Format("CTROUT IN ({0})", a)
                sWhere = sWhere & String.Format("CTROUT IN ({0})", a)
            Else
                sBWHERE = sBWHERE & String.Format("CTROUT IN ('{0}')", SqlText(a))
                sWhere = sWhere & String.Format("CTROUT IN ('{0}')", SqlText(a))

            End If
            cond = True
        End If

        ' Each list filter is left out while nothing in its list is selected, as an empty IN list
        ' is no valid SQL.
        'Driver
        If Me.CheckDriver.Checked = True And Me.ListDrivers.SelectedItems.Count > 0 Then
            a = Nothing
            If cond = True Then sBWHERE = sBWHERE & sBAND
            If cond = True Then sWhere = sWhere & sBAND
            ' The first column of each selected row, not the ValueMember, goes into the IN list;
            ' the same holds for the other list filters below.
            For Each drvr As System.Data.DataRowView In Me.ListDrivers.SelectedItems
                If a = Nothing Then
                    a = String.Format("'{0}'", SqlText(drvr(0)))
                Else
                    a = a & String.Format(",'{0}'", SqlText(drvr(0)))
                End If

            Next

            sBWHERE = sBWHERE & String.Format("CTDRVR IN ({0})", a)
            sWhere = sWhere & String.Format("CTDRVR IN ({0})", a)
            cond = True
        End If

        'Delivery Type
        If Me.CheckDeliveryType.Checked = True And Me.ListDeliveryType.SelectedItems.Count > 0 Then
            a = Nothing
            If cond = True Then sBWHERE = sBWHERE & sBAND
            If cond = True Then sWhere = sWhere & sBAND
            For Each dtype As System.Data.DataRowView In Me.ListDeliveryType.SelectedItems
                If a = Nothing Then
                    a = String.Format("'{0}'", SqlText(dtype(0)))
                Else
                    a = a & String.Format(",'{0}'", SqlText(dtype(0)))
                End If

            Next

            sBWHERE = sBWHERE & String.Format("CTDTYP IN ({0})", a)
            sWhere = sWhere & String.Format("CTDTYP IN ({0})", a)
            cond = True
        End If

        'Fuel type
        If Me.CheckFuelType.Checked = True And Me.ListFuelType.SelectedItems.Count > 0 Then
            a = Nothing
            If cond = True Then sBWHERE = sBWHERE & sBAND
            If cond = True Then sWhere = sWhere & sBAND
            For Each ftype As System.Data.DataRowView In Me.ListFuelType.SelectedItems
                If a = Nothing Then
                    a = String.Format("'{0}'", SqlText(ftype(0)))
                Else
                    a = a & String.Format(",'{0}'", SqlText(ftype(0)))
                End If

            Next

            sBWHERE = sBWHERE & String.Format("CTFUEL IN ({0})", a)
            sWhere = sWhere & String.Format("CTFUEL IN ({0})", a)
            cond = True
        End If


        'Fuel Use
        If Me.CheckFuelUse.Checked = True And Me.ListFuelUse.SelectedItems.Count > 0 Then
            a = Nothing
            If cond = True Then sBWHERE = sBWHERE & sBAND
            If cond = True Then sWhere = sWhere & sBAND
            For Each fuse As System.Data.DataRowView In Me.ListFuelUse.SelectedItems
                If a = Nothing Then
                    a = String.Format("'{0}'", SqlText(fuse(0)))
                Else
                    a = a & String.Format(",'{0}'", SqlText(fuse(0)))
                End If
            Next
            sBWHERE = sBWHERE & String.Format("CTFUSE IN ({0})", a)
            sWhere = sWhere & String.Format("CTFUSE IN ({0})", a)
            cond = True
        End If
        ' Closes the group opened in the starting WHERE text; with no criterion in it, the group
        ' holds 1 = 1, as an empty group is no valid SQL.
        If cond = False Then sBWHERE = sBWHERE & "1 = 1"
        sBWHERE = sBWHERE & ")"
        sWhere = sWhere & ")"

        ' The percent clause is added after the main group, joined to the criteria repeated from
        ' sWhere by OR when a computed fill or degree day filter is on, and by AND otherwise.
        ' With no route or list criterion, sWhere holds only the closing ")" and the percent
        ' clause stands alone in its group.
        If Me.CheckPercentFull.Checked = True Then
            If cond = True Then
                If Me.CheckComputedFill.Checked = True Or Me.CheckDegreeDay.Checked = True Then
                    sBAND = "OR"
                Else
                    sBAND = "AND"
                End If
            End If
            If sWhere = ")" Then sBAND = ""


            If IsNothing(sBWHERE) = False Then
                ' Builds " and (CTPCTF <= 0.25 AND" for 25 percent, then appends sWhere without
                ' its leading " AND", whose final ")" closes this group, e.g. with route 5:
                ' (CTPCTF <= 0.25 AND CTROUT IN ('5')).
                sBWHERE = String.Format("{0} and ({1} {2}", sBWHERE, String.Format("CTPCTF <= {0}", Me.TextPercentFull.Text / 100), sBAND)

                If IsNothing(sWhere) = False Then
                    If sWhere.StartsWith(" AND") Then sWhere = sWhere.Substring(4, sWhere.Length - 4)
                    sBWHERE = sBWHERE & String.Format(" {0} ", sWhere)
                End If
            Else
                sBWHERE = String.Format("CTPCTF <= {0}", Me.TextPercentFull.Text / 100)
            End If

        End If


        'Build command string
        sSQL = sSEL & sBWHERE

        'Open connection
        conn.Open()
        command.Connection = conn.Connection
        command.CommandText = sSQL
        rdr = command.ExecuteReader

        Try
            ' Each tank read becomes a new call row stamped with the current time, marked as a
            ' fill and modified, with the scheduling fields zeroed.
            While rdr.Read
                row = ds.Tables("U7LPCALLS").NewRow()
                row("CNO") = rdr("CTCNO")
                row("SEQ") = rdr("CTSEQ")
                ' A zero CTCFDT leaves CDATE unset, and CFDT2 copies whatever CDATE then holds.
                If rdr("CTCFDT") <> 0 Then row("CDATE") = oDate(rdr("CTCFDT"))
                row("NXDD") = rdr("CTNXDD")
                row("FUEL") = rdr("CTFUEL")
                row("TKDD") = rdr("CTTKDS")
                row("CFDT2") = row("CDATE")
                row("USE") = rdr("CTFUSE")
                row("DELV") = rdr("CTDTYP")
                row("DATE") = Date.Now()
                row("NAME") = rdr("CSLKNM")
                row("COD") = rdr("CSCOD")
                row("DRVR") = rdr("CTDRVR")
                row("ROUTE") = rdr("CTROUT")
                row("DAD1") = rdr("CTTAD1")
                row("DAD2") = rdr("CTTAD2")
                row("DCITY") = rdr("CTCITY")
                row("DSTATE") = rdr("CTST")
                row("RDATE") = Date.Now
                ' CTPCTF is a fraction, so 0.25 shows as 25.
                row("PFULL") = FormatNumber(rdr("CTPCTF") * 100, 0)
                row("FILL") = True
                ' Quantity fills the tank up to 85 percent, e.g. a 500 tank at 0.25 gives 500 ×
                ' 0.60 = 300.
                row("QTY") = rdr("CTTKSZ") * (0.85 - rdr("CTPCTF"))
                row("OUSR") = "KEEP FILL BATCH"
                row("OCMT1") = rdr("CTCMT1")
                row("OCMT2") = rdr("CTCMT4")
                row("CUSR") = ""
                row("CCMT1") = rdr("CTCMT2")
                row("CCMT2") = ""
                row("DNOT") = False
                row("SCHD") = False
                row("SSEQ") = 0
                row("STRUCK") = 0
                row("ITEM") = ""
                row("STATUS") = 0
                row("LAT") = rdr("CTLAT")
                row("LONG") = rdr("CTLONG")
                row("SIZE") = rdr("CTTKSZ")
                row("CTCTNO") = rdr("CTCTNO")
                row("CTPRTP") = rdr("CTPRTP")
                row("County") = rdr("CTCTCD")
                row("Township") = rdr("CTTOWN")
                ' Last fill is decoded only when the column is neither null nor zero.
                If Not IsDBNull(rdr("CTDTLF")) Then
                    If rdr("CTDTLF") <> 0 Then
                        row("lastfill") = DecodeDate(rdr("CTDTLF"))
                    End If
                End If

                row("MPHN") = rdr("CSMPHN")
                row("PPHON") = rdr("CSPHON")

                row("MODIFIED") = True


                'Get Balance
                Dim bObj As Object = Account_detailTableAdapter.AccountBalance(CLng(rdr("CTCNO")))
                ' An account with no balance returned gets 0.
                If Not bObj Is Nothing Then
                    row("BALANCE") = bObj
                Else
                    row("BALANCE") = 0
                End If
                ' A tank that already has an open call (STATUS 6 or below) in U7LPCALLS with the
                ' same CNO and SEQ is not added again; a closed call does not stop it.
                dNew = False
                ' Every existing row is scanned for each tank read.
                For Each row1 As DataRow In ds.Tables("U7LPCALLS").Rows
                    If row1("CNO") = row("CNO") And row1("SEQ") = row("SEQ") And row1("STATUS") <= 6 Then dNew = True
                Next
                If dNew = False Then ds.Tables("U7LPCALLS").Rows.Add(row)

            End While
            rdr.Close()
            conn.Close()
        Catch ex As Exception
            Call ShowEx(ex, False, Nothing)
        Finally
            command.Dispose()
            conn.Dispose()
            rdr = Nothing
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Closes with Cancel, leaving the DataSet and the saved settings untouched.
    ''' </summary>
    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
