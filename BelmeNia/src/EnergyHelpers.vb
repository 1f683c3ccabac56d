' Prints an end-of-day or inventory-balance report for every tracked item and reports whether a
' meter is connected, with small helpers for connection errors and comma splitting. The three
' Print routines build the same report: an optional company header, a title, the date, the driver
' and truck, then one block per item. Each item block shows either the recorded actual and
' variance from the inventory_balance row for that date, or a balance computed by EnergyItemInv.
' The routines differ only in output path: an Rs232 port opened from settings, the shared IntL
' object's PrintLine, or a caller-supplied SerialPort with a fixed line prefix and pauses.
Imports System.Data.SqlClient
Partial Module EnergyHelpers
    ''' <summary>
    ''' Module fields are created once and shared by every caller in the process. IntL is read by
    ''' isMeterConnected and written to by PrintLEOD, and IntM is read by isMeterConnected.
    ''' </summary>
    Public IntL As New LC
    Public IntM As New Midcom
    Public IntE As New eCount
    Public IntL2 As New LC2
    Public IntMS As New MidcomSerial

#Region "Barge Delivery Subroutines"

#Region "LC Subroutines"
    ''' <summary>
    ''' Shows a modal error dialog titled with the application name. Any exception raised while
    ''' showing it is swallowed, so callers never see one.
    ''' </summary>
    Public Sub LCError()
        Try
            MessageBox.Show("A connection to the LC meter could not be established." & vbNewLine & "Please try connecting again or contact support for assistance.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "EMH Subroutines"
    ''' <summary>
    ''' Splits on every comma with no limit on the count, so consecutive commas yield empty
    ''' elements. Split already returns String(), so the DirectCast only restates the type.
    ''' </summary>
    Public Function SplitEMH(ByVal s As String) As String()
        Dim strArray() = Split(s, ",")
        Return DirectCast(strArray, String())
    End Function

#End Region

#End Region
    

    ''' <summary>
    ''' Returns False unless an enabled interface reports a connection.
    ''' </summary>
    Public Function isMeterConnected(Optional ByVal eCountStarted As Boolean = False) As Boolean
        Dim isConnected As Boolean

        ' EnableLC wins over EnableMidcom when both are set. If neither is set, the default False
        ' is returned.
        If My.Settings.EnableLC Then
            isConnected = IntL.Connected

        ElseIf My.Settings.EnableMidcom Then

            ' With the Midcom interface set to "eCount", the result is False here regardless of
            ' IntM.
            If My.Settings.MidcomInterface <> "eCount" Then

                isConnected = IntM.Connected
            Else
                isConnected = False
            End If
        End If
        Return isConnected
    End Function


#Region "gPOS End of Day Reports"
    ''' <summary>
    ''' Writes the report straight to an Rs232 port whose baud rate and port come from the Epson
    ''' settings. Tables and adapters are disposed in Finally whether or not printing finished.
    ''' </summary>
    Public Sub PrintEEOD(ByVal eoddate As Date, ByVal iseod As Boolean)
        Dim item_master As New DataTableAdapters.item_masterTableAdapter
        Dim inventory_balance As New DataTableAdapters.inventory_balanceTableAdapter
        Dim dtItemMaster As New Data.item_masterDataTable
        Dim dtInvBalance As New Data.inventory_balanceDataTable
        Dim itemMasterRow As data.item_masterRow
        Dim invBalanceRow As data.inventory_balanceRow
        Dim sitem As String
        Dim sline As String
        Dim sprint As String
        Dim ItemInv As EnergyItemInv


        ' The port is configured as 8 data bits, no parity and 1 stop bit before Open.
        Dim ePort As New Rs232

        Try
            With ePort

                .BaudRate = My.Settings.EpsonBaudRate
                .Port = My.Settings.EpsonCommPort
                .DataBit = 8
                .Parity = Rs232.DataParity.Parity_None
                .StopBit = Rs232.DataStopBit.StopBit_1
                .Open()
            End With

            ' If the port does not report open, nothing is printed, but Finally still closes and
            ' disposes everything.
            If ePort.IsOpen Then

                item_master.Fill_TrackedItems(dtItemMaster)
                ' The ToShortDateString round trip drops the time of day, so the fill is keyed to
                ' the calendar date only.
                inventory_balance.Fill_Date(dtInvBalance, CDate(eoddate.ToShortDateString))
                ' RTS and DTR are raised before the first write.
                ePort.Rts = True
                ePort.Dtr = True

                ' sline is 25 spaces. Prefixing it and then taking Mid$ from Length−23 keeps the
                ' last 24 characters, which right-aligns a value in 24 columns. For example, "T12"
                ' gives a length of 28, Mid$ starts at 5, and the result is 21 spaces plus "T12".
                ' A 30-character value keeps only its last 24 characters.
                sline = "                         "

                If My.Settings.EpsonPrintCompany Then
                    ' Comparing a String to Nothing in VB treats Nothing and "" alike, so an unset
                    ' or empty setting skips its line.
                    If My.Settings.CoName <> Nothing Then ePort.Write(My.Settings.CoName & vbNewLine)
                    If My.Settings.CoLocation <> Nothing Then ePort.Write(My.Settings.CoLocation & vbNewLine)
                    If My.Settings.CoAddress1 <> Nothing Then ePort.Write(My.Settings.CoAddress1 & vbNewLine)
                    If My.Settings.CoAddress2 <> Nothing Then ePort.Write(My.Settings.CoAddress2 & vbNewLine)
                    ' The line prints if any of the three parts is set. Trim removes the outer
                    ' spaces left when the first or last part is empty.
                    If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then ePort.Write(Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip) & vbNewLine)
                    If My.Settings.CoPhone <> Nothing Then ePort.Write(My.Settings.CoPhone & vbNewLine)

                    ePort.Write(vbNewLine)
                End If

                If iseod Then
                    ePort.Write("END OF DAY INVENTORY REPORT" & vbNewLine)
                Else
                    ePort.Write("INVENTORY BALANCE REPORT" & vbNewLine)
                End If

                ePort.Write(eoddate.ToShortDateString() & vbNewLine)
                ePort.Write(vbNewLine)

                sprint = sline & CStr(My.Settings.EnergyDriver)
                sprint = Mid$(sprint, sprint.Length - 23)
                ePort.Write("DRIVER  " & sprint & vbNewLine)

                sprint = sline & CStr(My.Settings.EnergyTruck)
                sprint = Mid$(sprint, sprint.Length - 23)
                ePort.Write("TRUCK   " & sprint & vbNewLine)

                ePort.Write(vbNewLine)

                For Each itemMasterRow In dtItemMaster.Rows
                    Dim bvar As String = itemMasterRow.im_item
                    ' With InventoryTransferItems on, a non-empty im_transfer replaces the item
                    ' code for both the lookup and the description.
                    If My.Settings.InventoryTransferItems Then
                        If itemMasterRow.im_transfer <> "" Then
                            bvar = itemMasterRow.im_transfer
                        End If
                    End If
                    ' EnergyItemInv is built for every item, even when the balance row is found
                    ' and its values go unused.
                    ItemInv = New EnergyItemInv(bvar, CDate(eoddate))
                    ' Rows.Find needs a primary key on the table, with values in the order (date,
                    ' item). Without one it throws, the Catch runs, and the report stops partway
                    ' through.
                    invBalanceRow = dtInvBalance.Rows.Find(New Object() {eoddate.Date, bvar})
                    If Not invBalanceRow Is Nothing Then
                        ePort.Write(ItemDescription(bvar, 0) & vbNewLine)
                        ' The +/- figure is actual minus computed. For example, an actual of 980
                        ' and a computed value of 1000 print as 980.00 and -20.00.
                        sprint = sline & FormatNumber(invBalanceRow.ie_actual, 2)
                        sprint = Mid$(sprint, sprint.Length - 23)
                        ePort.Write("ACTUAL  " & sprint & vbNewLine)
                        sprint = sline & FormatNumber(invBalanceRow.ie_actual - invBalanceRow.ie_computed, 2)
                        sprint = Mid$(sprint, sprint.Length - 23)
                        ePort.Write("+/-     " & sprint & vbNewLine)
                        ePort.Write(vbNewLine)

                    Else
                        ePort.Write(ItemDescription(bvar, 0) & vbNewLine)
                        ' The computed balance is InvBalance − InvDeliveries − InvUnloaded +
                        ' InvReceived. For example, 1000 − 300 − 50 + 20 prints as 670.00.
                        sprint = sline & FormatNumber(ItemInv.InvBalance - ItemInv.InvDeliveries - ItemInv.InvUnloaded + ItemInv.InvReceived, 2)
                        sprint = Mid$(sprint, sprint.Length - 23)
                        ePort.Write("BALANCE " & sprint & vbNewLine)
                        ePort.Write(vbNewLine)
                    End If

                Next
                ePort.Write(vbNewLine)
                ePort.Write(vbNewLine)
                ePort.Write("_____________________________" & vbNewLine)
                ePort.Write("SIGNATURE" & vbNewLine)

            End If

        Catch ex As Exception
            ' An exception goes to ShowEx, and anything already written stays printed.
            ShowEx(ex, False, Nothing)
        Finally
            ' Close runs on both the success and the failure path.
            ePort.Close()

            itemMasterRow = Nothing
            invBalanceRow = Nothing

            dtItemMaster.Dispose()
            dtInvBalance.Dispose()

            inventory_balance.Dispose()
            item_master.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Prints the same report line by line through IntL.PrintLine and opens no port itself. IntL
    ''' must already be connected.
    ''' </summary>
    Public Sub PrintLEOD(ByVal eoddate As Date, ByVal iseod As Boolean)
        Dim item_master As New DataTableAdapters.item_masterTableAdapter
        Dim inventory_balance As New DataTableAdapters.inventory_balanceTableAdapter
        Dim dtItemMaster As New Data.item_masterDataTable
        Dim dtInvBalance As New Data.inventory_balanceDataTable
        Dim itemMasterRow As data.item_masterRow
        Dim invBalanceRow As data.inventory_balanceRow
        Dim sitem As String
        Dim sline As String
        Dim sprint As String
        Dim ItemInv As EnergyItemInv


        Try
            
            ' Both tables are filled before the connection check, so the queries run even when
            ' nothing gets printed.
            item_master.Fill_TrackedItems(dtItemMaster)
            inventory_balance.Fill_Date(dtInvBalance, CDate(eoddate.ToShortDateString))


            ' When IntL is not connected, the routine returns silently after cleanup, with no
            ' error shown.
            If IntL.Connected Then
                sline = "                         "

                If My.Settings.LCPrintCompany Then
                    ' Every PrintLine call in this report passes 1 as the first argument.
                    If My.Settings.CoName <> Nothing Then IntL.PrintLine(1, My.Settings.CoName)
                    If My.Settings.CoLocation <> Nothing Then IntL.PrintLine(1, My.Settings.CoLocation)
                    If My.Settings.CoAddress1 <> Nothing Then IntL.PrintLine(1, My.Settings.CoAddress1)
                    If My.Settings.CoAddress2 <> Nothing Then IntL.PrintLine(1, My.Settings.CoAddress2)
                    If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then IntL.PrintLine(1, Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip))
                    If My.Settings.CoPhone <> Nothing Then IntL.PrintLine(1, My.Settings.CoPhone)

                    IntL.PrintLine(1, "")
                End If

                If iseod Then
                    IntL.PrintLine(1, "END OF DAY INVENTORY REPORT")
                Else
                    IntL.PrintLine(1, "INVENTORY BALANCE REPORT")
                End If

                IntL.PrintLine(1, eoddate.ToShortDateString())
                IntL.PrintLine(1, "")

                sprint = sline & CStr(My.Settings.EnergyDriver)
                sprint = Mid$(sprint, sprint.Length - 23)
                IntL.PrintLine(1, "DRIVER  " & sprint)

                sprint = sline & CStr(My.Settings.EnergyTruck)
                sprint = Mid$(sprint, sprint.Length - 23)
                IntL.PrintLine(1, "TRUCK   " & sprint)

                IntL.PrintLine(1, "")

                For Each itemMasterRow In dtItemMaster.Rows
                    Dim bvar As String = itemMasterRow.im_item
                    If My.Settings.InventoryTransferItems Then
                        If itemMasterRow.im_transfer <> "" Then
                            bvar = itemMasterRow.im_transfer
                        End If
                    End If
                    ItemInv = New EnergyItemInv(bvar, CDate(eoddate))
                    invBalanceRow = dtInvBalance.Rows.Find(New Object() {eoddate.Date, bvar})
                    If Not invBalanceRow Is Nothing Then
                        IntL.PrintLine(1, ItemDescription(bvar, 0))
                        sprint = sline & FormatNumber(invBalanceRow.ie_actual, 2)
                        sprint = Mid$(sprint, sprint.Length - 23)
                        IntL.PrintLine(1, "ACTUAL  " & sprint)
                        sprint = sline & FormatNumber(invBalanceRow.ie_actual - invBalanceRow.ie_computed, 2)
                        sprint = Mid$(sprint, sprint.Length - 23)
                        IntL.PrintLine(1, "+/-     " & sprint)
                        IntL.PrintLine(1, "")

                    Else
                        IntL.PrintLine(1, ItemDescription(bvar, 0))
                        sprint = sline & FormatNumber(ItemInv.InvBalance - ItemInv.InvDeliveries - ItemInv.InvUnloaded + ItemInv.InvReceived, 2)
                        sprint = Mid$(sprint, sprint.Length - 23)
                        IntL.PrintLine(1, "BALANCE " & sprint)
                        IntL.PrintLine(1, "")
                    End If


                Next
                IntL.PrintLine(1, "")
                IntL.PrintLine(1, "")
                IntL.PrintLine(1, "_____________________________")
                IntL.PrintLine(1, "SIGNATURE")
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            itemMasterRow = Nothing
            invBalanceRow = Nothing

            dtItemMaster.Dispose()
            dtInvBalance.Dispose()

            inventory_balance.Dispose()
            item_master.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Sends the report to a SerialPort supplied by the caller. Each line is framed and followed by
    ''' a 100 ms pause, and the port is closed in Finally.
    ''' </summary>
    Public Sub PrintNEOD(ByVal eoddate As Date, ByVal iseod As Boolean, ByVal sp1 As System.IO.Ports.SerialPort)
        Dim item_master As New DataTableAdapters.item_masterTableAdapter
        Dim inventory_balance As New DataTableAdapters.inventory_balanceTableAdapter
        Dim dtItemMaster As New Data.item_masterDataTable
        Dim dtInvBalance As New Data.inventory_balanceDataTable
        Dim itemMasterRow As data.item_masterRow
        Dim invBalanceRow As data.inventory_balanceRow
        Dim sitem As String
        Dim sline As String
        Dim sprint As String
        Dim ItemInv As EnergyItemInv


        Try
            ' A closed port is opened here. Either way, Finally closes it, so a caller that keeps
            ' using sp1 must reopen it.
            If Not sp1.IsOpen Then sp1.Open()

            If sp1.IsOpen Then

                item_master.Fill_TrackedItems(dtItemMaster)
                inventory_balance.Fill_Date(dtInvBalance, CDate(eoddate.ToShortDateString))

                sline = "                         "

                ' This routine is gated by the same EpsonPrintCompany setting as PrintEEOD. Unlike
                ' the other two routines, it writes no blank line after the header.
                If My.Settings.EpsonPrintCompany Then
                    ' Every line goes out as CR, the fixed prefix "D01M1019", the text, then CR.
                    If My.Settings.CoName <> Nothing Then sp1.Write(vbCr & "D01M1019" & My.Settings.CoName & vbCr)
                    ' Each Sleep sits outside its If, so the pause happens even when the line is
                    ' skipped. With the header on, the header alone costs 600 ms.
                    Threading.Thread.Sleep(100)
                    If My.Settings.CoLocation <> Nothing Then sp1.Write(vbCr & "D01M1019" & My.Settings.CoLocation & vbCr)
                    Threading.Thread.Sleep(100)
                    If My.Settings.CoAddress1 <> Nothing Then sp1.Write(vbCr & "D01M1019" & My.Settings.CoAddress1 & vbCr)
                    Threading.Thread.Sleep(100)
                    If My.Settings.CoAddress2 <> Nothing Then sp1.Write(vbCr & "D01M1019" & My.Settings.CoAddress2 & vbCr)
                    Threading.Thread.Sleep(100)
                    If My.Settings.CoCity <> Nothing Or My.Settings.CoState <> Nothing Or My.Settings.CoZip <> Nothing Then sp1.Write(vbCr & "D01M1019" & Trim(My.Settings.CoCity & " " & My.Settings.CoState & " " & My.Settings.CoZip) & vbCr)
                    Threading.Thread.Sleep(100)
                    If My.Settings.CoPhone <> Nothing Then sp1.Write(vbCr & "D01M1019" & My.Settings.CoPhone & vbCr)
                    Threading.Thread.Sleep(100)
                End If

                If iseod Then
                    sp1.Write(vbCr & "D01M1019" & "END OF DAY INVENTORY REPORT" & vbCr)
                    Threading.Thread.Sleep(100)
                Else
                    sp1.Write(vbCr & "D01M1019" & "INVENTORY BALANCE REPORT" & vbCr)
                    Threading.Thread.Sleep(100)
                End If

                sp1.Write(vbCr & "D01M1019" & eoddate.ToShortDateString() & vbCr)
                Threading.Thread.Sleep(100)
                ' A blank line is the prefix with no text between the two CRs.
                sp1.Write(vbCr & "D01M1019" & vbCr)
                Threading.Thread.Sleep(100)

                sprint = sline & CStr(My.Settings.EnergyDriver)
                sprint = Mid$(sprint, sprint.Length - 23)
                sp1.Write(vbCr & "D01M1019" & "DRIVER  " & sprint & vbCr)
                Threading.Thread.Sleep(100)
                sprint = sline & CStr(My.Settings.EnergyTruck)
                sprint = Mid$(sprint, sprint.Length - 23)
                sp1.Write(vbCr & "D01M1019" & "TRUCK   " & sprint & vbCr)
                Threading.Thread.Sleep(100)
                sp1.Write(vbCr & "D01M1019" & vbCr)
                Threading.Thread.Sleep(100)

                For Each itemMasterRow In dtItemMaster.Rows
                    Dim bvar As String = itemMasterRow.im_item
                    If My.Settings.InventoryTransferItems Then
                        If itemMasterRow.im_transfer <> "" Then
                            bvar = itemMasterRow.im_transfer
                        End If
                    End If
                    ItemInv = New EnergyItemInv(bvar, CDate(eoddate))
                    ' Unlike the other two routines, this key uses eoddate exactly as passed, so
                    ' its time of day must be midnight for a row to match the date-filled table.
                    invBalanceRow = dtInvBalance.Rows.Find(New Object() {eoddate, bvar})
                    If Not invBalanceRow Is Nothing Then

                        sp1.Write(vbCr & "D01M1019" & ItemDescription(bvar, 0) & vbCr)
                        Threading.Thread.Sleep(100)
                        sprint = sline & FormatNumber(invBalanceRow.ie_actual, 2)
                        sprint = Mid$(sprint, sprint.Length - 23)
                        sp1.Write(vbCr & "D01M1019" & "ACTUAL  " & sprint & vbCr)
                        Threading.Thread.Sleep(100)
                        sprint = sline & FormatNumber(invBalanceRow.ie_actual - invBalanceRow.ie_computed, 2)
                        sprint = Mid$(sprint, sprint.Length - 23)
                        sp1.Write(vbCr & "D01M1019" & "+/-     " & sprint & vbCr)
                        Threading.Thread.Sleep(100)
                        sp1.Write(vbCr & "D01M1019" & vbCr)
                        Threading.Thread.Sleep(100)

                    Else

                        sp1.Write(vbCr & "D01M1019" & ItemDescription(bvar, 0) & vbCr)
                        Threading.Thread.Sleep(100)
                        ' Each item costs four writes, or 400 ms. Ten items with the header on
                        ' total 6 + 6 + 40 + 4 pauses, which is at least 5.6 seconds.
                        sprint = sline & FormatNumber(ItemInv.InvBalance - ItemInv.InvDeliveries - ItemInv.InvUnloaded + ItemInv.InvReceived, 2)
                        sprint = Mid$(sprint, sprint.Length - 23)
                        sp1.Write(vbCr & "D01M1019" & "BALANCE " & sprint & vbCr)
                        Threading.Thread.Sleep(100)
                        sp1.Write(vbCr & "D01M1019" & vbCr)
                        Threading.Thread.Sleep(100)

                    End If

                Next

                ' The footer is two blank lines, a signature rule and the SIGNATURE caption, each
                ' paced like the body lines.
                sp1.Write(vbCr & "D01M1019" & vbCr)
                Threading.Thread.Sleep(100)
                sp1.Write(vbCr & "D01M1019" & vbCr)
                Threading.Thread.Sleep(100)
                sp1.Write(vbCr & "D01M1019" & "_____________________________" & vbCr)
                Threading.Thread.Sleep(100)
                sp1.Write(vbCr & "D01M1019" & "SIGNATURE" & vbCr)
                Threading.Thread.Sleep(100)
            End If

        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' The port is closed even when it was already open on entry, which transfers ownership
            ' of its state to this routine.
            sp1.Close()

            itemMasterRow = Nothing
            invBalanceRow = Nothing

            dtItemMaster.Dispose()
            dtInvBalance.Dispose()

            inventory_balance.Dispose()
            item_master.Dispose()

        End Try
    End Sub
#End Region

End Module
