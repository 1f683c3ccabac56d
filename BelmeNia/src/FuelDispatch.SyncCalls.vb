' Writes every edited fuel call row in the in-memory U7LPCALLS table back to the database by
' deleting the stored record with the same four key values and inserting a fresh one built from
' the row. Three insert layouts exist, chosen by application settings, and each has its own
' ordered parameter list. Both commands share the one connection held by conn. While the sync
' runs, the form's editing and refresh controls are switched off. The Finally block turns them
' back on and then sends queued calls when ticketsToSend is set.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Net.Mail
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Web.Script.Serialization

Partial Public Class FuelDispatch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks the dataset rows in table order and handles each modified row in turn: build the
    ''' delete, build the insert, run the delete, run the insert, then clear the row's MODIFIED
    ''' mark. The first exception ends the walk, and control moves through Catch to Finally.
    ''' </summary>
    Private Sub SyncFuelCalls()
        ' Declared before Try so that Finally can dispose it. Each modified row replaces it with a
        ' new command, so Finally sees the one built last, or this empty one if no row was
        ' modified.
        Dim cmd As New OleDbCommand
        Try

            ' These six controls stay disabled while the rows are read and written, so the user
            ' can't add, edit, filter or refresh the dataset mid-sync. Finally enables the same
            ' six again.
            ButtonBatch.Enabled = False
            ButtonAddLPCall.Enabled = False
            ButtonEditLPCall.Enabled = False
            ComboFilter.Enabled = False
            ComboCreated.Enabled = False
            ButtonRefresh.Enabled = False

            ' Opens the shared connection only if it is not already open. Both the delete and the
            ' insert later take conn.Connection.
            If Not conn.IsOpen Then
                conn.Open()
            End If

            ' The loop only changes one column value in each row. It never adds or removes rows,
            ' so enumerating Rows stays valid while MODIFIED is cleared.
            For Each drow As DataRow In dataset.Tables("U7LPCALLS").Rows
                If drow("MODIFIED") = True Then

                    ' first delete the call from the table; the delete runs only once the insert
                    ' below is built, so a value that fails there leaves the stored call in place

                    Dim del As New OleDbCommand()
                    ' The delete and the insert use the same connection object. Neither command is
                    ' given its own Transaction.
                    del.Connection = conn.Connection
                    ' The four key values match the first four parameters of every insert layout,
                    ' so the insert recreates a record at the same key the delete removed.
                    del.CommandText = "DELETE FROM U7LPCALLS WHERE LPCNO = ? AND LPSEQ = ? AND LPDATE = ? AND LPTIME = ?"
                    With del.Parameters
                        .Add("LPCNO", OleDbType.Integer).Value = drow("CNO")
                        .Add("LPSEQ", OleDbType.Integer).Value = drow("SEQ")
                        ' One DATE value supplies both key parts: its day as yyyyMMdd and its
                        ' clock time as HHmmss. For example, a time of 9:05:03 gives the string
                        ' "090503", which as a BigInt is 90503, because the leading zero is lost.
                        .Add("LPDATE", OleDbType.BigInt).Value = CDate(drow("DATE")).ToString("yyyyMMdd")
                        .Add("LPTIME", OleDbType.BigInt).Value = CDate(drow("DATE")).ToString("HHmmss")
                    End With
                    ' then insert it back into the table

                    cmd = New OleDbCommand
                    ' The parameters below are added to this command only, and none are shared
                    ' with del.
                    cmd.Connection = conn.Connection

                    ' When either of these settings is on, the 57-column layout below is used.
                    ' Otherwise the 50-column or 53-column layout is chosen by AldeRiaVersion7.
                    If Not (My.Settings.AgVV8 Or My.Settings.agvv81) Then
                        ' The 50-column and 53-column layouts share the parameter block that
                        ' follows. The same AldeRiaVersion7 test further down adds the three extra
                        ' values, so the parameter count matches the placeholder count in either
                        ' case.
                        If My.Settings.AldeRiaVersion7 = False Then
                            cmd.CommandText = "INSERT INTO U7LPCALLS (LPCNO, LPSEQ, LPDATE, LPTIME, LPUPDATED, LPCDATE, LPNXDD, " _
                        & "LPNAME, LPCOD, LPFUEL, LPUSE, LPDELV, LPDRVR, LPROUTE, LPDAD1, LPDAD2, LPDCITY, LPDSTATE, LPLAT, " _
                        & "LPLONG, LPRDATE, LPPFULL, LPFILL, LPQTY, LPOUSR, LPTKCMT1, LPTKCMT2, LPTKCMT3, LPTKCMT4, LPCUSR, " _
                        & " LPOCMT1, LPOCMT2, LPCCMT1, LPCCMT2, LPDNOT, LPSCHD, LPSDATE, LPSSEQ, LPSTRUCK, LPITEM, LPSTATUS, " _
                        & "LPINV, LPTYPE, LPCBAL, LPTKDD, LPARMEMO, LPMPHN, LPPHON, LPCCMT3, LPCCMT4)" _
                        & " VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," _
                        & "?,?,?,?,?,?,?,?,?,?)"

                        Else

                            cmd.CommandText = "INSERT INTO U7LPCALLS (LPCNO, LPSEQ, LPDATE, LPTIME, LPUPDATED, LPCDATE, LPNXDD, " _
                        & "LPNAME, LPCOD, LPFUEL, LPUSE, LPDELV, LPDRVR, LPROUTE, LPDAD1, LPDAD2, LPDCITY, LPDSTATE, LPLAT, " _
                        & "LPLONG, LPRDATE, LPPFULL, LPFILL, LPQTY, LPOUSR, LPTKCMT1, LPTKCMT2, LPTKCMT3, LPTKCMT4, LPCUSR, " _
                        & " LPOCMT1, LPOCMT2, LPCCMT1, LPCCMT2, LPDNOT, LPSCHD, LPSDATE, LPSSEQ, LPSTRUCK, LPITEM, LPSTATUS, " _
                        & "LPINV, LPTYPE, LPCBAL, LPTKDD, LPARMEMO, LPMPHN, LPPHON, LPETS, LPEUSR, LPREAD, LPCCMT3, LPCCMT4)" _
                        & " VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," _
                        & "?,?,?,?,?,?,?,?,?,?,?,?,?)"

                        End If

                        ' OleDb binds "?" placeholders by position, not by name. The order of
                        ' these Add calls must therefore follow the column list exactly, and a
                        ' parameter's name has no effect on where its value lands.
                        With cmd.Parameters
                            .Add("LPCNO", OleDbType.Integer).Value = drow("CNO")
                            .Add("LPSEQ", OleDbType.Integer).Value = drow("SEQ")
                            .Add("LPDATE", OleDbType.BigInt).Value = CDate(drow("DATE")).ToString("yyyyMMdd")
                            .Add("LPTIME", OleDbType.BigInt).Value = CDate(drow("DATE")).ToString("HHmmss")
                            ' LPUPDATED records when this sync ran, not when the row was edited.
                            ' It is a 14-digit yyyyMMddHHmmss string bound as BigInt.
                            .Add("LPUPDATED", OleDbType.BigInt).Value = Date.Now.ToString("yyyyMMddHHmmss")
                            Dim intTemp As Integer = 0
                            ' IsDate is False for DBNull and for text that is not a date, so those
                            ' cases leave 0 in LPCDATE. A real date becomes its eight-digit
                            ' yyyyMMdd form, which fits in an Integer.
                            If IsDate(drow("CDATE")) Then intTemp = CDate(drow("CDATE")).ToString("yyyyMMdd")
                            .Add("LPCDATE", OleDbType.BigInt).Value = intTemp
                            .Add("LPNXDD", OleDbType.Integer).Value = drow("NXDD")
                            .Add("LPNAME", OleDbType.Char, 50).Value = drow("NAME")
                            .Add("LPCOD", OleDbType.Char, 1).Value = drow("COD")
                            .Add("LPFUEL", OleDbType.Char, 1).Value = drow("FUEL")
                            .Add("LPUSE", OleDbType.Char, 1).Value = drow("USE")
                            .Add("LPDELV", OleDbType.Char, 1).Value = drow("DELV")
                            .Add("LPDRVR", OleDbType.Integer).Value = drow("DRVR")
                            .Add("LPROUTE", OleDbType.Char, 3).Value = drow("ROUTE")
                            .Add("LPDAD1", OleDbType.Char, 25).Value = drow("DAD1")
                            .Add("LPDAD2", OleDbType.Char, 25).Value = drow("DAD2")
                            .Add("LPDCITY", OleDbType.Char, 25).Value = drow("DCITY")
                            .Add("LPDSTATE", OleDbType.Char, 2).Value = drow("DSTATE")
                            .Add("LPLAT", OleDbType.Double).Value = drow("LAT")
                            .Add("LPLONG", OleDbType.Double).Value = drow("LONG")
                            intTemp = 0
                            ' The same rule applies to RDATE: a date becomes yyyyMMdd and anything
                            ' else becomes 0.
                            If IsDate(drow("RDATE")) Then intTemp = CDate(drow("RDATE")).ToString("yyyyMMdd")
                            .Add("LPRDATE", OleDbType.BigInt).Value = intTemp
                            .Add("LPFULL", OleDbType.Integer).Value = drow("PFULL")
                            Dim flag As String = "N"
                            ' Boolean columns become single-character flags: "Y" when CBool is
                            ' True and "N" otherwise. The conversion runs on the row's raw value.
                            If CBool(drow("FILL")) Then flag = "Y"
                            .Add("LPFILL", OleDbType.Char, 1).Value = flag
                            .Add("LPQTY", OleDbType.Double).Value = drow("QTY")
                            .Add("LPOUSR", OleDbType.Char, 25).Value = drow("OUSR")

                            ' The four ticket comments are trimmed when present. A DBNull becomes
                            ' one space rather than an empty string.
                            If Not IsDBNull(drow("TKCMT1")) Then
                                .Add("LPTKCMT1", OleDbType.Char, 40).Value = Trim(drow("TKCMT1"))
                            Else
                                .Add("LPTKCMT1", OleDbType.Char, 40).Value = " "
                            End If
                            If Not IsDBNull(drow("TKCMT2")) Then
                                .Add("LPTKCMT2", OleDbType.Char, 40).Value = Trim(drow("TKCMT2"))
                            Else
                                .Add("LPTKCMT2", OleDbType.Char, 40).Value = " "
                            End If
                            If Not IsDBNull(drow("TKCMT3")) Then
                                .Add("LPTKCMT3", OleDbType.Char, 40).Value = Trim(drow("TKCMT3"))
                            Else
                                .Add("LPTKCMT3", OleDbType.Char, 40).Value = " "
                            End If
                            If Not IsDBNull(drow("TKCMT4")) Then
                                .Add("LPTKCMT4", OleDbType.Char, 40).Value = Trim(drow("TKCMT4"))
                            Else
                                .Add("LPTKCMT4", OleDbType.Char, 40).Value = " "
                            End If

                            ' These five text fields go straight to Trim, with no DBNull branch
                            ' like the ticket comments have.
                            .Add("LPCUSR", OleDbType.Char, 25).Value = Trim(drow("CUSR"))
                            .Add("LPOCMT1", OleDbType.Char, 50).Value = Trim(drow("OCMT1"))
                            .Add("LPOCMT2", OleDbType.Char, 50).Value = Trim(drow("OCMT2"))
                            .Add("LPCCMT1", OleDbType.Char, 50).Value = Trim(drow("CCMT1"))
                            .Add("LPCCMT2", OleDbType.Char, 50).Value = Trim(drow("CCMT2"))

                            flag = "N"
                            ' DNOT and SCHD use the same Y/N mapping as FILL.
                            If CBool(drow("DNOT")) Then flag = "Y"
                            .Add("LPDNOT", OleDbType.Char, 1).Value = flag
                            flag = "N"
                            If CBool(drow("SCHD")) Then flag = "Y"
                            .Add("LPSCHD", OleDbType.Char, 1).Value = flag
                            intTemp = 0
                            ' SDATE follows the CDATE rule: yyyyMMdd for a date and 0 otherwise.
                            If IsDate(drow("SDATE")) Then intTemp = CDate(drow("SDATE")).ToString("yyyyMMdd")
                            .Add("LPSDATE", OleDbType.BigInt).Value = intTemp
                            .Add("LPSSEQ", OleDbType.Integer).Value = drow("SSEQ")
                            .Add("LPSTRUCK", OleDbType.Integer).Value = drow("STRUCK")
                            .Add("LPITEM", OleDbType.Char, 13).Value = drow("ITEM")
                            .Add("LPSTATUS", OleDbType.Integer).Value = drow("STATUS")
                            ' LPINV is sent as 0 in every layout, whatever the row holds.
                            .Add("LPINV", OleDbType.Integer).Value = 0
                            ' A missing TYPE becomes an empty string, unlike the single-space
                            ' default used for the ticket comments and TKDD.
                            If Not IsDBNull(drow("TYPE")) Then
                                .Add("LPTYPE", OleDbType.Char, 1).Value = drow("TYPE")
                            Else
                                .Add("LPTYPE", OleDbType.Char, 1).Value = ""
                            End If
                            ' The row's BALANCE column feeds LPCBAL.
                            .Add("LPCBAL", OleDbType.Double).Value = drow("BALANCE")
                            If Not IsDBNull(drow("TKDD")) Then
                                .Add("LPTKDD", OleDbType.Char, 45).Value = drow("TKDD")
                            Else
                                .Add("LPTKDD", OleDbType.Char, 45).Value = " "
                            End If

                            If Not IsDBNull(drow("ARMEMO")) Then
                                .Add("LPARMEMO", OleDbType.Char, 45).Value = drow("ARMEMO")
                            Else
                                .Add("ARMEMO", OleDbType.Char, 45).Value = "n/a "
                            End If
                            If Not IsDBNull(drow("MPHN")) Then
                                ' Phone values pass through dPhone before binding, and a DBNull
                                ' phone is sent as "0".
                                .Add("LPMPHN", OleDbType.Char, 10).Value = dPhone(drow("MPHN"))
                            Else
                                .Add("LPMPHN", OleDbType.Char, 45).Value = "0"
                            End If
                            If Not IsDBNull(drow("PPHON")) Then
                                .Add("LPPHON", OleDbType.Char, 10).Value = dPhone(drow("PPHON"))
                            Else
                                .Add("PPHON", OleDbType.Char, 45).Value = "0"
                            End If

                            ' This test reads the same setting that chose the column list, so the
                            ' three values here are added exactly when the statement has the
                            ' 53-column layout.
                            If My.Settings.AldeRiaVersion7 Then
                                ' Each DateTime.Now call reads the clock separately, so LPETS can
                                ' differ from LPUPDATED if a second boundary passes between the
                                ' two calls.
                                .Add("LPETS", OleDbType.BigInt).Value = DateTime.Now.ToString("yyyyMMddHHmmss")
                                If Not IsDBNull(drow("user")) Then
                                    ' LPEUSR comes from the row's user column, and an empty string
                                    ' is sent when that column is DBNull.
                                    .Add("LPEUSR", OleDbType.Char, 10).Value = drow("user")
                                Else
                                    .Add("LPEUSR", OleDbType.Char, 10).Value = ""
                                End If
                                If Not IsDBNull(drow("emergency")) Then
                                    ' LPREAD is filled from the row's emergency column, and an
                                    ' empty string is sent when that column is DBNull.
                                    .Add("LPREAD", OleDbType.Char, 1).Value = drow("emergency")
                                Else
                                    .Add("LPREAD", OleDbType.Char, 1).Value = ""
                                End If

                            End If
                            ' In the 50-column and 53-column layouts LPCCMT3 and LPCCMT4 are the
                            ' last two columns, so these two parameters must stay last.
                            .Add("LPCCMT3", OleDbType.Char, 50).Value = Trim(drow("CCMT3"))
                            .Add("LPCCMT4", OleDbType.Char, 50).Value = Trim(drow("CCMT4"))

                        End With

                    Else

                        ' This layout moves LPCCMT3 and LPCCMT4 up beside LPCCMT2 and adds seven
                        ' trailing columns: LPRNOUT, LPLKTST, LPETS, LPEUSR, LPREAD, LPCONTACT and
                        ' LPCMMNT. The 40 plus 17 placeholders give the 57 slots.
                        cmd.CommandText = "INSERT INTO U7LPCALLS (LPCNO, LPSEQ, LPDATE, LPTIME, LPUPDATED, LPCDATE, LPNXDD, " _
                        & "LPNAME, LPCOD, LPFUEL, LPUSE, LPDELV, LPDRVR, LPROUTE, LPDAD1, LPDAD2, LPDCITY, LPDSTATE, LPLAT, " _
                        & "LPLONG, LPRDATE, LPPFULL, LPFILL, LPQTY, LPOUSR, LPTKCMT1, LPTKCMT2, LPTKCMT3, LPTKCMT4, LPCUSR, " _
                        & " LPOCMT1, LPOCMT2, LPCCMT1, LPCCMT2, LPCCMT3, LPCCMT4, LPDNOT, LPSCHD, LPSDATE, LPSSEQ, LPSTRUCK, LPITEM, LPSTATUS, " _
                        & "LPINV, LPTYPE, LPCBAL, LPTKDD, LPARMEMO, LPMPHN, LPPHON, LPRNOUT, LPLKTST, LPETS, LPEUSR, LPREAD, LPCONTACT, LPCMMNT)" _
                        & " VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," _
                        & "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                        ' This block repeats the shared fields but in this layout's own column
                        ' order. Because binding is positional, any column moved in the list above
                        ' must be moved here too.
                        With cmd.Parameters
                            .Add("LPCNO", OleDbType.Integer).Value = drow("CNO")
                            .Add("LPSEQ", OleDbType.Integer).Value = drow("SEQ")
                            .Add("LPDATE", OleDbType.BigInt).Value = CDate(drow("DATE")).ToString("yyyyMMdd")
                            .Add("LPTIME", OleDbType.BigInt).Value = CDate(drow("DATE")).ToString("HHmmss")
                            .Add("LPUPDATED", OleDbType.BigInt).Value = Date.Now.ToString("yyyyMMddHHmmss")
                            Dim intTemp As Integer = 0
                            ' A date becomes yyyyMMdd, and DBNull or non-date text gives 0.
                            If IsDate(drow("CDATE")) Then intTemp = CDate(drow("CDATE")).ToString("yyyyMMdd")
                            .Add("LPCDATE", OleDbType.BigInt).Value = intTemp
                            .Add("LPNXDD", OleDbType.Integer).Value = drow("NXDD")
                            .Add("LPNAME", OleDbType.Char, 50).Value = drow("NAME")
                            .Add("LPCOD", OleDbType.Char, 1).Value = drow("COD")
                            .Add("LPFUEL", OleDbType.Char, 1).Value = drow("FUEL")
                            .Add("LPUSE", OleDbType.Char, 1).Value = drow("USE")
                            .Add("LPDELV", OleDbType.Char, 1).Value = drow("DELV")
                            .Add("LPDRVR", OleDbType.Integer).Value = drow("DRVR")
                            .Add("LPROUTE", OleDbType.Char, 3).Value = drow("ROUTE")
                            .Add("LPDAD1", OleDbType.Char, 25).Value = drow("DAD1")
                            .Add("LPDAD2", OleDbType.Char, 25).Value = drow("DAD2")
                            .Add("LPDCITY", OleDbType.Char, 25).Value = drow("DCITY")
                            .Add("LPDSTATE", OleDbType.Char, 2).Value = drow("DSTATE")
                            .Add("LPLAT", OleDbType.Double).Value = drow("LAT")
                            .Add("LPLONG", OleDbType.Double).Value = drow("LONG")
                            intTemp = 0
                            If IsDate(drow("RDATE")) Then intTemp = CDate(drow("RDATE")).ToString("yyyyMMdd")
                            .Add("LPRDATE", OleDbType.BigInt).Value = intTemp
                            .Add("LPFULL", OleDbType.Integer).Value = drow("PFULL")
                            Dim flag As String = "N"
                            ' CBool True gives "Y", and anything else leaves "N".
                            If CBool(drow("FILL")) Then flag = "Y"
                            .Add("LPFILL", OleDbType.Char, 1).Value = flag
                            .Add("LPQTY", OleDbType.Double).Value = drow("QTY")
                            .Add("LPOUSR", OleDbType.Char, 25).Value = drow("OUSR")

                            ' Present ticket comments are trimmed, and a DBNull becomes a single
                            ' space.
                            If Not IsDBNull(drow("TKCMT1")) Then
                                .Add("LPTKCMT1", OleDbType.Char, 40).Value = Trim(drow("TKCMT1"))
                            Else
                                .Add("LPTKCMT1", OleDbType.Char, 40).Value = " "
                            End If
                            If Not IsDBNull(drow("TKCMT2")) Then
                                .Add("LPTKCMT2", OleDbType.Char, 40).Value = Trim(drow("TKCMT2"))
                            Else
                                .Add("LPTKCMT2", OleDbType.Char, 40).Value = " "
                            End If
                            If Not IsDBNull(drow("TKCMT3")) Then
                                .Add("LPTKCMT3", OleDbType.Char, 40).Value = Trim(drow("TKCMT3"))
                            Else
                                .Add("LPTKCMT3", OleDbType.Char, 40).Value = " "
                            End If
                            If Not IsDBNull(drow("TKCMT4")) Then
                                .Add("LPTKCMT4", OleDbType.Char, 40).Value = Trim(drow("TKCMT4"))
                            Else
                                .Add("LPTKCMT4", OleDbType.Char, 40).Value = " "
                            End If

                            .Add("LPCUSR", OleDbType.Char, 25).Value = Trim(drow("CUSR"))
                            .Add("LPOCMT1", OleDbType.Char, 50).Value = Trim(drow("OCMT1"))
                            .Add("LPOCMT2", OleDbType.Char, 50).Value = Trim(drow("OCMT2"))
                            .Add("LPCCMT1", OleDbType.Char, 50).Value = Trim(drow("CCMT1"))
                            .Add("LPCCMT2", OleDbType.Char, 50).Value = Trim(drow("CCMT2"))
                            ' Here LPCCMT3 and LPCCMT4 sit right after LPCCMT2, matching their
                            ' place in this layout's column list.
                            .Add("LPCCMT3", OleDbType.Char, 50).Value = Trim(drow("CCMT3"))
                            .Add("LPCCMT4", OleDbType.Char, 50).Value = Trim(drow("CCMT4"))

                            flag = "N"
                            If CBool(drow("DNOT")) Then flag = "Y"
                            .Add("LPDNOT", OleDbType.Char, 1).Value = flag
                            flag = "N"
                            If CBool(drow("SCHD")) Then flag = "Y"
                            .Add("LPSCHD", OleDbType.Char, 1).Value = flag
                            intTemp = 0
                            If IsDate(drow("SDATE")) Then intTemp = CDate(drow("SDATE")).ToString("yyyyMMdd")
                            .Add("LPSDATE", OleDbType.BigInt).Value = intTemp
                            .Add("LPSSEQ", OleDbType.Integer).Value = drow("SSEQ")
                            .Add("LPSTRUCK", OleDbType.Integer).Value = drow("STRUCK")
                            .Add("LPITEM", OleDbType.Char, 13).Value = drow("ITEM")
                            .Add("LPSTATUS", OleDbType.Integer).Value = drow("STATUS")
                            ' LPINV is fixed at 0 here as well.
                            .Add("LPINV", OleDbType.Integer).Value = 0
                            If Not IsDBNull(drow("TYPE")) Then
                                .Add("LPTYPE", OleDbType.Char, 1).Value = drow("TYPE")
                            Else
                                .Add("LPTYPE", OleDbType.Char, 1).Value = ""
                            End If
                            .Add("LPCBAL", OleDbType.Double).Value = drow("BALANCE")
                            If Not IsDBNull(drow("TKDD")) Then
                                .Add("LPTKDD", OleDbType.Char, 45).Value = drow("TKDD")
                            Else
                                .Add("LPTKDD", OleDbType.Char, 45).Value = " "
                            End If

                            If Not IsDBNull(drow("ARMEMO")) Then
                                .Add("LPARMEMO", OleDbType.Char, 45).Value = drow("ARMEMO")
                            Else
                                .Add("ARMEMO", OleDbType.Char, 45).Value = "n/a "
                            End If
                            If Not IsDBNull(drow("MPHN")) Then
                                ' Phones are passed through dPhone, and a DBNull phone becomes
                                ' "0".
                                .Add("LPMPHN", OleDbType.Char, 10).Value = dPhone(drow("MPHN"))
                            Else
                                .Add("LPMPHN", OleDbType.Char, 45).Value = "0"
                            End If
                            If Not IsDBNull(drow("PPHON")) Then
                                .Add("LPPHON", OleDbType.Char, 10).Value = dPhone(drow("PPHON"))
                            Else
                                .Add("PPHON", OleDbType.Char, 45).Value = "0"
                            End If
                            flag = "N"
                            ' RUNOUT and LEAK exist only in this layout. They get the same Y/N
                            ' mapping as the other Boolean columns.
                            If CBool(drow("RUNOUT")) Then flag = "Y"
                            .Add("LPRNOUT", OleDbType.Char, 1).Value = flag
                            flag = "N"
                            If CBool(drow("LEAK")) Then flag = "Y"
                            .Add("LPLKTST", OleDbType.Char, 1).Value = flag

                            ' In this layout LPETS, LPEUSR and LPREAD are always sent, independent
                            ' of AldeRiaVersion7.
                            .Add("LPETS", OleDbType.BigInt).Value = DateTime.Now.ToString("yyyyMMddHHmmss")
                            If Not IsDBNull(drow("user")) Then
                                .Add("LPEUSR", OleDbType.Char, 10).Value = drow("user")
                            Else
                                .Add("LPEUSR", OleDbType.Char, 10).Value = ""
                            End If
                            If Not IsDBNull(drow("emergency")) Then
                                .Add("LPREAD", OleDbType.Char, 1).Value = drow("emergency")
                            Else
                                .Add("LPREAD", OleDbType.Char, 1).Value = ""
                            End If

                            ' new fields
                            If Not IsDBNull(drow("contact")) Then
                                ' The contact text is trimmed, and a DBNull is sent as an empty
                                ' string.
                                .Add("LPCONTACT", OleDbType.Char, 50).Value = Trim(drow("contact"))
                            Else
                                .Add("LPCONTACT", OleDbType.Char, 50).Value = ""
                            End If

                            If Not IsDBNull(drow("bigComment")) Then
                                ' The long comment is bound with a 512-character size and trimmed
                                ' first. A DBNull is sent as an empty string.
                                .Add("LPCMMNT", OleDbType.Char, 512).Value = Trim(drow("bigComment"))
                            Else
                                .Add("LPCMMNT", OleDbType.Char, 512).Value = ""
                            End If
                        End With

                    End If

                    ' Any exception from the delete or the insert stops the loop. Rows after the
                    ' failing one keep MODIFIED = True and stay unsaved.
                    ' Prepare needs a size on variable-length types such as Char. The Integer and
                    ' BigInt parameters carry no size.
                    del.Prepare()
                    ' The delete runs before the insert. Reversing the order would make the delete
                    ' remove the row that was just inserted, since both use the same four key
                    ' values.
                    del.ExecuteNonQuery()
                    ' The delete command is disposed as soon as it has run. Only cmd is left for
                    ' Finally to dispose.
                    del.Dispose()
                    cmd.Prepare()
                    ' If this insert throws, the delete above has already run for this row.
                    cmd.ExecuteNonQuery()
                    ' MODIFIED is cleared only after both statements have succeeded. A row whose
                    ' delete or insert throws keeps its mark and is picked up by the next sync.
                    drow("MODIFIED") = False

                End If
            Next
            ' This line is reached only when every modified row was written. After an exception,
            ' control jumps from the failing statement to Catch, so neither this Close nor the
            ' isBusy reset below runs.
            conn.Close()
            ' isBusy is reset only on this success path.
            isBusy = False
        Catch ex As Exception
            ' The test lowercases the whole exception text, including message and stack, so a
            ' "duplicate key value" message in any letter case is swallowed without being shown.
            ' Every other exception goes to ShowEx.
            If Not ex.ToString.ToLower.Contains("duplicate key value") Then
                ShowEx(ex, False, Nothing)
            End If
        Finally
            ' Finally runs on both the success path and the error path. It disposes the command
            ' built last.
            cmd.Dispose()
            ' Queued calls are sent whenever ticketsToSend is set, whether or not the sync loop
            ' finished.
            If ticketsToSend Then SendCalls()
            ' These six lines re-enable the same six controls switched off at the start, on every
            ' exit path from the Try.
            ButtonBatch.Enabled = True
            ButtonAddLPCall.Enabled = True
            ButtonEditLPCall.Enabled = True
            ComboFilter.Enabled = True
            ComboCreated.Enabled = True
            ButtonRefresh.Enabled = True
        End Try
    End Sub


End Class
