' Pushes locally changed tank records to the U7CSTNK table over an OLE DB connection, with one
' UPDATE per tank. UploadTanks loads the rows to send through the tank_master adapter and looks up
' the matching tank_master2 row for extra dates and flags. It turns dates into yyyyMMdd numbers
' and check results into one-character codes, then builds the statement text and its positional
' parameters. The AgVV8 and agvv81 settings choose the statement shape, so optional clauses and
' their parameters must be built under the same conditions. After each UPDATE succeeds, the local
' row loses its modified mark and is saved back, and a counter on the form goes up.
Imports System.Data.OleDb

Partial Public Class iSeriesSynch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole upload on one open connection. Any failure after the connection opens stops
    ''' the loop at the failing row and shows the exception, so that row and the ones after it keep
    ''' their stored tm_modified value.
    ''' </summary>
    Private Sub UploadTanks()
        ' stadapter and sttable hold the local tank rows being sent. sttable is also written back
        ' through stadapter after each remote UPDATE.
        Dim stadapter As New dataTableAdapters.tank_masterTableAdapter
        Dim sttable As New data.tank_masterDataTable
        Dim strow As data.tank_masterRow
        ' The second adapter supplies the companion row for an account and tank. That row holds
        ' the underground, DOT and hold dates and the sign and time values used by the optional
        ' clauses.
        Dim stadapter2 As New dataTableAdapters.tank_master2TableAdapter
        Dim sttable2 As New data.tank_master2DataTable
        Dim strow2 As data.tank_master2Row

        ' daq is the one connection every per-row command uses. It is opened once before the loop
        ' and disposed in Finally.
        Dim daq As New OleDbConnection
        Dim cmd As New System.Data.OleDb.OleDbCommand
        ' Date holders are Long because each date is sent as a yyyyMMdd number, with 0 meaning no
        ' date. The String holders carry one-letter check codes that default to N.
        Dim dgas, dreg1, dreg2, dreg3, dreg4, dan, dfit, dgau, dleak, dpaint, dpig, drel, dtank, dfill As Long
        Dim stank, sfit, sgau, sleak, spaint, spig, srel, sanode As String


        ' tmpDateUg, tmpDateDOT and dtPilotCheck are filled only from the companion row. The other
        ' holders come from the tank_master row.
        Dim tmpDateUg As Long
        Dim tmpDateDOT As Long
        Dim dthp As Long
        Dim dtlp As Long
        Dim dtSigns As Long
        Dim sSign As String
        Dim dmon1, dmon2, dmon3, dmon4 As Long
        Dim dtPilotCheck As Long

        ' If the connection cannot open, nothing has been read or changed yet, so the method shows
        ' the error and returns.
        Try
            daq.ConnectionString = conn
            daq.Open()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
            Exit Sub
        End Try

        Try
            ' Fill_Modified fills sttable with the rows to upload. An empty table skips the loop,
            ' and the connection is simply closed.
            stadapter.Fill_Modified(sttable)
            If sttable.Rows.Count <> 0 Then
                For Each strow In sttable.Rows
                    ' Fill_Account_Tank loads sttable2 for this account and tank, and only its
                    ' first row is used. With no match strow2 is Nothing, which turns off every
                    ' value and clause that comes from it.
                    stadapter2.Fill_Account_Tank(sttable2, strow.tm_account, strow.tm_tank)
                    If sttable2.Rows.Count <> 0 Then
                        strow2 = sttable2.Rows(0)
                    Else
                        strow2 = Nothing
                    End If
                    ' A fresh command per row starts each row with an empty parameter collection.
                    ' Reusing one command would append this row's parameters after the previous
                    ' row's and break the positional match.
                    cmd.Dispose()
                    cmd = New OleDbCommand
                    cmd.Connection = daq
                    ' The modified mark and update time change only in memory here. They reach the
                    ' local database through stadapter.Update, and only after the remote UPDATE
                    ' succeeds.
                    strow.tm_modified = 0
                    strow.tm_updated = DateTime.Now
                    ' Every holder is reset per row, so a date or code from the previous tank
                    ' cannot carry over into a tank whose field is null or empty.
                    dgas = 0
                    dreg1 = 0
                    dreg2 = 0
                    dreg3 = 0
                    dreg4 = 0
                    dan = 0
                    dfit = 0
                    dgau = 0
                    dfill = 0
                    dleak = 0
                    dpaint = 0
                    dpig = 0
                    drel = 0
                    dtank = 0
                    dthp = 0
                    dtlp = 0
                    dtSigns = 0
                    dmon1 = 0
                    dmon2 = 0
                    dmon3 = 0
                    dmon4 = 0
                    tmpDateUg = 0
                    tmpDateDOT = 0
                    dtPilotCheck = 0
                    sSign = "N"


                    stank = "N"
                    sfit = "N"
                    sgau = "N"
                    sleak = "N"
                    spaint = "N"
                    spig = "N"
                    srel = "N"
                    sanode = "N"


                    ' Each non-null date becomes its yyyyMMdd text, which implicit conversion
                    ' turns into a Long, so later dates compare greater as numbers. A null date
                    ' leaves 0.
                    If strow.Istm_gascheckNull = False Then
                        dgas = strow.tm_gascheck.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_regdate1Null = False Then
                        dreg1 = strow.tm_regdate1.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_regdate2Null = False Then
                        dreg2 = strow.tm_regdate2.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_regdate3Null = False Then
                        dreg3 = strow.tm_regdate3.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_regdate4Null = False Then
                        dreg4 = strow.tm_regdate4.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_dateanodeNull = False Then
                        dan = strow.tm_dateanode.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_datefittingsNull = False Then
                        dfit = strow.tm_datefittings.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_dategaugeNull = False Then
                        dgau = strow.tm_dategauge.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_dateleaktestNull = False Then
                        dleak = strow.tm_dateleaktest.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_datepaintNull = False Then
                        dpaint = strow.tm_datepaint.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_datepigtailsNull = False Then
                        dpig = strow.tm_datepigtails.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_datereliefNull = False Then
                        drel = strow.tm_daterelief.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_datetankNull = False Then
                        dtank = strow.tm_datetank.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_nextfillNull = False Then
                        dfill = strow.tm_nextfill.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_hpdateNull = False Then
                        dthp = strow.tm_hpdate.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_lpdateNull = False Then
                        dtlp = strow.tm_lpdate.ToString("yyyyMMdd")
                    End If
                    ' CTDT1 is fed from tm_daterelief, the same source column as drel.
                    If strow.Istm_datereliefNull = False Then
                        dtSigns = strow.tm_daterelief.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_regdatem1Null = False Then
                        dmon1 = strow.tm_regdatem1.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_regdatem2Null = False Then
                        dmon2 = strow.tm_regdatem2.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_regdatem3Null = False Then
                        dmon3 = strow.tm_regdatem3.ToString("yyyyMMdd")
                    End If
                    If strow.Istm_regdatem4Null = False Then
                        dmon4 = strow.tm_regdatem4.ToString("yyyyMMdd")
                    End If
                    ' Companion-row values are read only when a tank_master2 row exists. Otherwise
                    ' the three dates stay 0 and sSign stays N.
                    If IsNothing(strow2) = False Then
                        If strow2.Istm_undergroundDateNull = False Then
                            tmpDateUg = strow2.tm_undergroundDate.ToString("yyyyMMdd")
                        End If
                        If strow2.Istm_dotDateNull = False Then
                            tmpDateDOT = strow2.tm_dotDate.ToString("yyyyMMdd")
                        End If
                        ' A non-empty sDot replaces the default N and is later sent as CTEYN7
                        ' together with the DOT date.
                        If strow2.tm_sDot <> "" Then
                            sSign = strow2.tm_sDot
                        End If
                        If strow2.Istm_holdDateNull = False Then
                            dtPilotCheck = strow2.tm_holdDate.ToString("yyyyMMdd")

                        End If
                    End If
                    ' Each check code follows one rule: a true ok flag gives Y, otherwise
                    ' non-empty status text is sent as is, otherwise N remains. For example,
                    ' okgauge False with sGauge empty yields N.
                    If strow.tm_okanode = True Then
                        sanode = "Y"
                    Else
                        If strow.tm_sAnode <> "" Then
                            sanode = strow.tm_sAnode
                        End If
                    End If
                    If strow.tm_okfittings = True Then
                        sfit = "Y"
                    Else
                        If strow.tm_sFittings <> "" Then
                            sfit = strow.tm_sFittings
                        End If
                    End If
                    If strow.tm_okgauge = True Then
                        sgau = "Y"
                    Else
                        If strow.tm_sGauge <> "" Then
                            sgau = strow.tm_sGauge
                        End If
                    End If
                    If strow.tm_okleaktest = True Then
                        sleak = "Y"
                    Else
                        If strow.tm_sLeak <> "" Then
                            sleak = strow.tm_sLeak

                        End If
                    End If
                    If strow.tm_okpaint = True Then
                        spaint = "Y"
                    Else
                        If strow.tm_sPaint <> "" Then
                            spaint = strow.tm_sPaint
                        End If
                    End If
                    If strow.tm_okpigtails = True Then
                        spig = "Y"
                    Else
                        If strow.tm_sPigtails <> "" Then
                            spig = strow.tm_sPigtails
                        End If
                    End If
                    If strow.tm_okrelief = True Then
                        srel = "Y"
                    Else
                        If strow.tm_sRelief <> "" Then
                            srel = strow.tm_sRelief
                        End If
                    End If
                    If strow.tm_oktank = True Then
                        stank = "Y"
                    Else
                        If strow.tm_sTank <> "" Then
                            stank = strow.tm_sTank
                        End If
                    End If


                    ' There are three statement shapes. With neither setting on, CTDSDT1 is left
                    ' out. AgVV8 adds CTDSDT1, and CTDSDT4 for an underground date. agvv81 also
                    ' adds clauses for each optional value that is present. WHERE comes after
                    ' those clauses.
                    If Not (My.Settings.AgVV8 Or My.Settings.agvv81) Then
                        cmd.CommandText = "UPDATE U7CSTNK SET CTROUT = ?, CTLAT = ?, CTLONG = ?, CTDTLC = ?, CTMTR# = ?, " &
                                " CTMTCD = ?, CTMON# = ?, CTCONT# = ?, CTREGC = ?, CTREG2 = ?, CTREG3 = ?, CTREG4 = ?, CTDTRG = ?, " &
                                " CTDTR2 = ?, CTDTR3 = ?, CTDTR4 = ?, CTTANK = ?, CTFCDT = ?, CTPANT = ?, CTTPDT = ?, CTGAUG = ?, " &
                                " CTGCDT = ?, CTFITT = ?, CTTOCD = ?, CTPGTL = ?, CTPCDT = ?, CTRVOK = ?, CTDTRV = ?, CTLTOK = ?, " &
                                " CTLTDT = ?, CTACOK = ?, CTACD = ?, CTCMT1 =  ?, CTCMT2 = ?, CTCMT3 = ?, CTCMT4 = ?, CTINS1 = ?, " &
                                " CTINS2 = ?, CTINS3 = ?, CTINS4 = ?, CTINS5 = ?, CTTKDS = ?, CTTKSR = ?, CTKFC = ?, CTDTNF = ?, " &
                                " CTHPR = ?, CTLPR = ?, CTHPDT = ?, CTLPDT = ?, CTDT1 = ?, CTMS1 =?, CTMS2 =?, CTMS3 =?, CTMS4 =? " &
                                " WHERE CTCNO = ? AND CTSEQ = ?"
                    ElseIf My.Settings.AgVV8 Then

                        ' When both settings are on, this branch wins because it is tested first,
                        ' and the parameter block below uses the same precedence.
                        cmd.CommandText = "UPDATE U7CSTNK SET CTROUT = ?, CTLAT = ?, CTLONG = ?, CTDTLC = ?, CTMTR# = ?, " &
                                " CTMTCD = ?, CTMON# = ?, CTCONT# = ?, CTREGC = ?, CTREG2 = ?, CTREG3 = ?, CTREG4 = ?, CTDTRG = ?, " &
                                " CTDTR2 = ?, CTDTR3 = ?, CTDTR4 = ?, CTTANK = ?, CTFCDT = ?, CTPANT = ?, CTTPDT = ?, CTGAUG = ?, " &
                                " CTGCDT = ?, CTFITT = ?, CTTOCD = ?, CTPGTL = ?, CTPCDT = ?, CTRVOK = ?, CTDTRV = ?, CTLTOK = ?, " &
                                " CTLTDT = ?, CTACOK = ?, CTACD = ?, CTCMT1 =  ?, CTCMT2 = ?, CTCMT3 = ?, CTCMT4 = ?, CTINS1 = ?, " &
                                " CTINS2 = ?, CTINS3 = ?, CTINS4 = ?, CTINS5 = ?, CTTKDS = ?, CTTKSR = ?, CTKFC = ?, CTDTNF = ?, " &
                                " CTHPR = ?, CTLPR = ?, CTHPDT = ?, CTLPDT = ?, CTDSDT1 = ?, CTDT1 = ?, CTMS1 =?, CTMS2 =?, CTMS3 =?, CTMS4 =? "
                        ' CTDSDT4 is appended only when a companion row has an underground date.
                        ' The parameter block tests the identical condition.
                        If IsNothing(strow2) = False AndAlso strow2.Istm_undergroundDateNull() = False Then
                            cmd.CommandText &= ", CTDSDT4 =? "
                        End If
                        cmd.CommandText &= " WHERE CTCNO = ? AND CTSEQ = ?"
                    Else
                        ' The agvv81 shape uses the same base list as AgVV8, plus up to six
                        ' optional clauses that depend on the companion row.
                        cmd.CommandText = "UPDATE U7CSTNK SET CTROUT = ?, CTLAT = ?, CTLONG = ?, CTDTLC = ?, CTMTR# = ?, " &
                                " CTMTCD = ?, CTMON# = ?, CTCONT# = ?, CTREGC = ?, CTREG2 = ?, CTREG3 = ?, CTREG4 = ?, CTDTRG = ?, " &
                                " CTDTR2 = ?, CTDTR3 = ?, CTDTR4 = ?, CTTANK = ?, CTFCDT = ?, CTPANT = ?, CTTPDT = ?, CTGAUG = ?, " &
                                " CTGCDT = ?, CTFITT = ?, CTTOCD = ?, CTPGTL = ?, CTPCDT = ?, CTRVOK = ?, CTDTRV = ?, CTLTOK = ?, " &
                                " CTLTDT = ?, CTACOK = ?, CTACD = ?, CTCMT1 =  ?, CTCMT2 = ?, CTCMT3 = ?, CTCMT4 = ?, CTINS1 = ?, " &
                                " CTINS2 = ?, CTINS3 = ?, CTINS4 = ?, CTINS5 = ?, CTTKDS = ?, CTTKSR = ?, CTKFC = ?, CTDTNF = ?, " &
                                " CTHPR = ?, CTLPR = ?, CTHPDT = ?, CTLPDT = ?, CTDSDT1 = ?, CTDT1 = ?, CTMS1 =?, CTMS2 =?, CTMS3 =?, CTMS4 =? "
                        ' With no companion row, none of the optional clauses are appended. This
                        ' matches the parameter block, which also skips them when strow2 is
                        ' Nothing.
                        If IsNothing(strow2) = False Then
                        If strow2.Istm_undergroundDateNull() = False Then
                            cmd.CommandText &= ", CTDSDT4 =? "
                        End If
                        If strow2.Istm_dotDateNull() = False Then
                            ' The DOT date brings two placeholders, CTMS11 and CTEYN7, so the
                            ' parameter block adds both under the same test.
                            cmd.CommandText &= ", CTMS11=? "
                            cmd.CommandText &= ", CTEYN7=? "
                        End If
                        If strow2.Istm_holdDateNull() = False Then
                            cmd.CommandText &= ", ctdt9=?"
                        End If
                        If strow2.Istm_sTimeNull() = False Then
                            cmd.CommandText &= ", ctdesc7=?"
                        End If
                        If strow2.Istm_eTimeNull() = False Then
                            cmd.CommandText &= ", ctdesc8=?"
                        End If
                        ' A Pheld value that is blank after trimming adds no clause. The parameter
                        ' block uses the same Trim test to decide on CTEYN9.
                        If strow2.tm_Pheld.Trim <> "" Then
                            cmd.CommandText &= ", cteyn9=?"
                        End If
                        End If

                        ' WHERE goes last so that its two placeholders line up with the account
                        ' and tank parameters added at the very end.
                        cmd.CommandText &= " WHERE CTCNO = ? AND CTSEQ = ?"
                    End If
                    ' OLE DB matches ? placeholders by position, not by the names given here.
                    ' Parameters must therefore be added in exactly the order their columns appear
                    ' in the statement text.
                    With cmd.Parameters
                        .Add("?CTROUT", OleDbType.Char, 3).Value = strow.tm_route
                        .Add("?CTLAT", OleDbType.Double).Value = strow.tm_lat
                        .Add("?CTLONG", OleDbType.Double).Value = strow.tm_long
                        .Add("?CTDTLC", OleDbType.BigInt).Value = dgas
                        .Add("?CTMTR#", OleDbType.Char, 10).Value = strow.tm_meter
                        ' CTMTCD is bound as 10-character text under these settings and as an
                        ' Integer otherwise. Only the type changes, not the placeholder position.
                        If My.Settings.AldeRiaVersion7 Or My.Settings.AgVV8 Or My.Settings.agvv81 Then
                            .Add("?CTMTCD", OleDbType.Char, 10).Value = strow.tm_metercode
                        Else
                            .Add("?CTMTCD", OleDbType.Integer).Value = strow.tm_metercode
                        End If


                        .Add("?CTMON#", OleDbType.Char, 20).Value = strow.tm_montior
                        .Add("?CTCONT#", OleDbType.Char, 20).Value = strow.tm_control
                        .Add("?CTREGC", OleDbType.Char, 10).Value = strow.tm_regserial1
                        .Add("?CTREG2", OleDbType.Char, 10).Value = strow.tm_regserial2
                        .Add("?CTREG3", OleDbType.Char, 10).Value = strow.tm_regserial3
                        .Add("?CTREG4", OleDbType.Char, 10).Value = strow.tm_regserial4
                        .Add("?CTDTRG", OleDbType.BigInt).Value = dreg1
                        .Add("?CTDTR2", OleDbType.BigInt).Value = dreg2
                        .Add("?CTDTR3", OleDbType.BigInt).Value = dreg3
                        .Add("?CTDTR4", OleDbType.BigInt).Value = dreg4
                        .Add("?CTTANK", OleDbType.Char, 1).Value = stank
                        .Add("?CTFCDT", OleDbType.BigInt).Value = dtank
                        .Add("?CTPANT", OleDbType.Char, 1).Value = spaint
                        .Add("?CTTPDT", OleDbType.BigInt).Value = dpaint
                        .Add("?CTGAUG", OleDbType.Char, 1).Value = sgau
                        .Add("?CTGCDT", OleDbType.BigInt).Value = dgau
                        .Add("?CTFITT", OleDbType.Char, 1).Value = sfit
                        .Add("?CTTOCD", OleDbType.BigInt).Value = dfit
                        .Add("?CTPGTL", OleDbType.Char, 1).Value = spig
                        .Add("?CTPCDT", OleDbType.BigInt).Value = dpig
                        .Add("?CTRVOK", OleDbType.Char, 1).Value = srel
                        .Add("?CTDTRV", OleDbType.BigInt).Value = drel
                        .Add("?CTLTOK", OleDbType.Char, 1).Value = sleak
                        .Add("?CTLTDT", OleDbType.BigInt).Value = dleak
                        .Add("?CTACOK", OleDbType.Char, 1).Value = sanode
                        .Add("?CTACD", OleDbType.BigInt).Value = dan
                        .Add("?CTCMT1", OleDbType.Char, 40).Value = strow.tm_comment1
                        .Add("?CTCMT2", OleDbType.Char, 40).Value = strow.tm_comment2
                        .Add("?CTCMT3", OleDbType.Char, 40).Value = strow.tm_comment3
                        .Add("?CTCMT4", OleDbType.Char, 40).Value = strow.tm_comment4
                        .Add("?CTINS1", OleDbType.Char, 40).Value = strow.tm_ins1
                        .Add("?CTINS2", OleDbType.Char, 40).Value = strow.tm_ins2
                        .Add("?CTINS3", OleDbType.Char, 40).Value = strow.tm_ins3
                        .Add("?CTINS4", OleDbType.Char, 40).Value = strow.tm_ins4
                        .Add("?CTINS5", OleDbType.Char, 40).Value = strow.tm_ins5
                        .Add("?CTTKDS", OleDbType.Char, 45).Value = strow.tm_desc
                        .Add("?CTTKSR", OleDbType.Char, 20).Value = strow.tm_serial
                        .Add("?CTKFC", OleDbType.Integer).Value = strow.tm_kfactor
                        .Add("?CTDTNF", OleDbType.BigInt).Value = dfill
                        .Add("?CTHPR", OleDbType.Char, 8).Value = strow.tm_hpread
                        .Add("?CTLPR", OleDbType.Char, 8).Value = strow.tm_lpread
                        .Add("?CTHPDT", OleDbType.BigInt, 8).Value = dthp
                        .Add("?CTLPDT", OleDbType.BigInt, 8).Value = dtlp
                        ' The call date for CTDSDT1 is looked up only when the statement includes
                        ' that column, which happens exactly when AgVV8 or agvv81 is on.
                        Dim stadapter3 As dataTableAdapters.fuel_callsTableAdapter
                        Dim tmpcall As Integer
                        If My.Settings.AgVV8 Or My.Settings.agvv81 Then
                            stadapter3 = New dataTableAdapters.fuel_callsTableAdapter
                            ' CallDate returns a nullable value and is queried twice, once to test
                            ' it and once to read it. When it has no value, 0 is sent, the same
                            ' no-date marker used for the other dates.
                            If stadapter3.CallDate(strow.tm_account, strow.tm_tank).HasValue = True Then
                                tmpcall = stadapter3.CallDate(strow.tm_account, strow.tm_tank).Value
                            Else
                                tmpcall = 0
                            End If

                            ' Added after CTLPDT and before CTDT1, which is where CTDSDT1 sits in
                            ' both extended SET lists.
                            .Add("?CTDSDT1", OleDbType.BigInt, 8).Value = tmpcall

                        End If
                        .Add("?CTDT1", OleDbType.BigInt, 8).Value = dtSigns
                        .Add("?CTMS1", OleDbType.BigInt, 8).Value = dmon1
                        .Add("?CTMS2", OleDbType.BigInt, 8).Value = dmon2
                        .Add("?CTMS3", OleDbType.BigInt, 8).Value = dmon3
                        .Add("?CTMS4", OleDbType.BigInt, 8).Value = dmon4
                        ' These optional parameters must use the same conditions, in the same
                        ' order, as the optional SET clauses appended in the AgVV8 and agvv81
                        ' statements. Otherwise the placeholder count and the parameter count no
                        ' longer match.
                        If My.Settings.AgVV8 Then
                            ' With AgVV8 only the underground date can add a parameter, so its
                            ' test must match the one used when the text was built.
                            If IsNothing(strow2) = False AndAlso strow2.Istm_undergroundDateNull = False Then
                                .Add("?CTDSDT4", OleDbType.BigInt, 8).Value = tmpDateUg
                            End If
                        ElseIf My.Settings.agvv81 AndAlso IsNothing(strow2) = False Then
                            If strow2.Istm_undergroundDateNull = False Then
                                .Add("?CTDSDT4", OleDbType.BigInt, 8).Value = tmpDateUg
                            End If
                            If strow2.Istm_dotDateNull = False Then
                                .Add("?CTMS11", OleDbType.BigInt, 8).Value = tmpDateDOT
                                .Add("?CTEYN7", OleDbType.Char, 1).Value = sSign
                            End If
                            If strow2.Istm_holdDateNull() = False Then
                                .Add("?CTDT9", OleDbType.BigInt, 8).Value = dtPilotCheck
                            End If
                            If strow2.Istm_sTimeNull() = False Then
                                ' Start and end times go as 24-hour HH:mm text, for example 14:05,
                                ' into 10-character fields.
                                .Add("?CTDEC7", OleDbType.Char, 10).Value = strow2.tm_sTime.ToString("HH:mm")
                            End If
                            If strow2.Istm_eTimeNull() = False Then
                                .Add("?CTDEC8", OleDbType.Char, 10).Value = strow2.tm_eTime.ToString("HH:mm")
                            End If
                            If strow2.tm_Pheld.Trim <> "" Then
                                .Add("?CTEYN9", OleDbType.Char, 1).Value = strow2.tm_Pheld
                            End If
                        End If

                        ' The key parameters come last to match WHERE CTCNO = ? AND CTSEQ = ?.
                        ' They pick the remote row by account and tank number.
                        .Add("?CTCNO", OleDbType.BigInt).Value = strow.tm_account
                        .Add("?CTSEQ", OleDbType.Integer).Value = strow.tm_tank
                    End With
                    ' The row count that ExecuteNonQuery returns is ignored, so a key with no
                    ' remote row is still counted and cleared locally.
                    cmd.Prepare()
                    cmd.ExecuteNonQuery()
                    ' Saving only after the remote UPDATE succeeds means a failed row keeps its
                    ' stored modified mark. Each call saves whatever rows have pending changes,
                    ' which here is the current one.
                    stadapter.Update(sttable)
                    ' Adds 1 to the number shown in TextTankStat through implicit string-to-number
                    ' conversion, so the box must already hold a number; text 3 becomes 4.
                    TextTankStat.Text += 1
                Next
            End If
            ' Closing here covers the normal path. The Finally block disposes the connection on
            ' every path once it has been opened.
            daq.Close()

        Catch ex As FormatException
            ' Both handlers report the error the same way, and the exception ends the whole loop,
            ' not just the current row.
            Helpers.ShowEx(ex, False, Nothing)
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' Finally releases the last command, the connection, both adapters and both tables,
            ' whether the loop finished or stopped on an error.
            cmd.Dispose()
            daq.Dispose()
            stadapter.Dispose()
            sttable.Dispose()
            stadapter2.Dispose()
            sttable2.Dispose()
        End Try

    End Sub
End Class
