' Sends locally changed rows from the local typed dataset to a remote database over OleDb: tank
' appliances, vehicle inspection reports, the settings file and driver shifts. Each method opens
' its own OleDbConnection from the form's shared conn string and fills a typed table through its
' adapter. It then writes every row with positional parameter commands and, for appliances and
' inspections, clears the row's modified flag and saves the table back through the adapter.
' Appliance and inspection rows are deleted by key before being inserted, so sending a row twice
' replaces the remote copy instead of adding a second one. Results are reported through the form's
' text boxes and labels, and exceptions go to Helpers.ShowEx.
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Deployment.Application
Partial Public Class iSeriesSynch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows come from the adapter's Fill_Modified query. Each row is sent as a delete followed by
    ''' an insert keyed on account, tank and appliance code. Flags are saved locally only after the
    ''' whole loop succeeds, so one failure leaves every row of this batch to be sent again next
    ''' time.
    ''' </summary>
    Private Sub UploadAppliances()
        Dim appliance_adapter As New dataTableAdapters.tank_appliancesTableAdapter
        Dim appliance_table As New data.tank_appliancesDataTable
        Dim appliance_row As data.tank_appliancesRow
        Dim aconn As New OleDbConnection
        Dim INFEED As New OleDbCommand

        ' Counts rows written successfully; it is shown in TextApplStat once the loop finishes.
        Dim records As Integer = 0

        ' A connection failure is reported and ends the method before any local data is read, so
        ' no rows are marked as sent.
        Try
            aconn.ConnectionString = conn
            aconn.Open()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
            Return
        End Try
        Try


            ' Fills appliance_table with the rows that the Fill_Modified query returns; an empty
            ' table skips the loop and still saves and shows a count of 0.
            appliance_adapter.Fill_Modified(appliance_table)

            For Each appliance_row In appliance_table.Rows
                ' Each statement gets a fresh command, so parameters from the previous statement
                ' are not carried over.
                INFEED = New OleDbCommand
                INFEED.Connection = aconn
                ' Removing the existing remote row first lets the insert below act as an upsert
                ' for rows already sent on an earlier run.
                INFEED.CommandText = "DELETE FROM U7SIAPP WHERE SACNO = ? AND SASEQ = ? AND SAAPPL = ?"
                ' OleDb binds each ? by position and ignores the name given to Add, so the order
                ' of these Add calls must match the placeholders.
                INFEED.Parameters.Add("SACNO", OleDbType.BigInt).Value =
                appliance_row.ta_account
                INFEED.Parameters.Add("SASEQ", OleDbType.BigInt).Value =
                appliance_row.ta_tank
                INFEED.Parameters.Add("SAAPPL", OleDbType.Char, 1).Value =
                appliance_row.ta_appliance
                ' Preparing and executing per row means a single bad row throws out of the loop
                ' into the catch below.
                INFEED.Prepare()
                INFEED.ExecuteNonQuery()
                INFEED = New OleDbCommand
                INFEED.Connection = aconn
                ' The 22 placeholders match the 22 Add calls below one for one, in column order.
                INFEED.CommandText = "INSERT INTO U7SIAPP (SACNO,SASEQ,SAAPPL,SAMD,SADTLC,SADTIN,SAGLDY,SAMF,SASR,SABTU,SASHUT,SASEDM,SACTMD,SACTMF,SAPILT,SAIGN,SATHRM,SABURN,SAVENT,SACOMB,SAMIS1,SAMIS2) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                INFEED.Parameters.Add("SACNO", OleDbType.BigInt).Value =
                appliance_row.ta_account
                INFEED.Parameters.Add("SASEQ", OleDbType.BigInt).Value =
                appliance_row.ta_tank
                ' The name differs from the delete's SAAPPL, but binding is by position, so this
                ' value still goes to the third column, SAAPPL.
                INFEED.Parameters.Add("SASPPL", OleDbType.Char, 1).Value =
                appliance_row.ta_appliance
                INFEED.Parameters.Add("SAMD", OleDbType.Char, 10).Value =
                appliance_row.ta_model
                ' Dates are sent as 10-character yyyy-MM-dd text, which fills the Char(10)
                ' parameter exactly, e.g. year 4 + month 2 + day 2 + two dashes.
                INFEED.Parameters.Add("SADTLC", OleDbType.Char, 10).Value =
                appliance_row.ta_datecheck.ToString("yyyy-MM-dd")
                INFEED.Parameters.Add("SADTIN", OleDbType.Char, 10).Value =
                appliance_row.ta_dateinstall.ToString("yyyy-MM-dd")
                INFEED.Parameters.Add("SAGLDY", OleDbType.Double).Value =
                appliance_row.ta_galperday
                INFEED.Parameters.Add("SAMF", OleDbType.Char, 8).Value =
                appliance_row.ta_manufacturer
                INFEED.Parameters.Add("SASR", OleDbType.Char, 20).Value =
                appliance_row.ta_serial
                INFEED.Parameters.Add("SABTU", OleDbType.BigInt).Value =
                appliance_row.ta_btu
                INFEED.Parameters.Add("SASHUT", OleDbType.Char, 1).Value =
                appliance_row.ta_shutoff
                INFEED.Parameters.Add("SASEDM", OleDbType.Char, 1).Value =
                appliance_row.ta_sediment
                INFEED.Parameters.Add("SACTMD", OleDbType.Char, 10).Value =
                appliance_row.ta_ctrlmodel
                INFEED.Parameters.Add("SACTMF", OleDbType.Char, 8).Value =
                appliance_row.ta_ctrlmanufacturer
                INFEED.Parameters.Add("SAPILT", OleDbType.Char, 20).Value =
                appliance_row.ta_pilot
                INFEED.Parameters.Add("SAIGN", OleDbType.Char, 20).Value =
                appliance_row.ta_ignition
                INFEED.Parameters.Add("SATHRM", OleDbType.Char, 20).Value =
                appliance_row.ta_thermostat
                INFEED.Parameters.Add("SABURN", OleDbType.Char, 20).Value =
                appliance_row.ta_burner
                INFEED.Parameters.Add("SAVENT", OleDbType.Char, 20).Value =
                appliance_row.ta_ventalation
                INFEED.Parameters.Add("SACOMB", OleDbType.Char, 20).Value =
                appliance_row.ta_combustion
                INFEED.Parameters.Add("SAMIS1", OleDbType.Char, 20).Value =
                appliance_row.ta_misc1
                INFEED.Parameters.Add("SAMIS2", OleDbType.Char, 20).Value =
                appliance_row.ta_misc2
                INFEED.Prepare()
                INFEED.ExecuteNonQuery()
                ' Clearing the flag only after the insert succeeds keeps a failed row marked for
                ' the next upload.
                appliance_row.ta_modified = False
                records = records + 1
            Next

            ' Saves the cleared flags to local storage; this is skipped if any row threw, so the
            ' entire batch is resent later.
            appliance_adapter.Update(appliance_table)

            ' Assigns the Integer count to the Text property through implicit conversion, e.g. 3
            ' rows shows "3".
            TextApplStat.Text = records

        Catch ex As Exception
            ' Errors are shown only when rows were loaded; a failure with an empty table is
            ' silent.
            If appliance_table.Rows.Count <> 0 Then
                Helpers.ShowEx(ex, False, Nothing)
            End If
        Finally
            ' The finally block releases the table, adapter, last command and connection on both
            ' the success and the failure path.
            appliance_row = Nothing
            appliance_table.Dispose()
            appliance_adapter.Dispose()
            INFEED.Dispose()
            aconn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sends each inspection report as a delete by truck and day followed by an insert whose column
    ''' list depends on two settings. The table is saved after every row, so reports sent before a
    ''' failure stay marked as sent.
    ''' </summary>
    Private Sub UploadViReports()
        Dim viadapter As New dataTableAdapters.truck_inspectionTableAdapter
        Dim vitable As New data.truck_inspectionDataTable
        Dim virow As data.truck_inspectionRow
        Dim aconn As New OleDbConnection
        Dim INFEED As New OleDbCommand

        Try
            aconn.ConnectionString = conn
            aconn.Open()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
            Return
        End Try

        Try
            ' Loads inspection rows through the adapter's Fill_modified query.
            viadapter.Fill_modified(vitable)
            ' An empty result skips the loop entirely; the connection is still closed below.
            If vitable.Rows.Count = 0 Then
            Else
                For Each virow In vitable.Rows
                    Try
                        INFEED = New OleDbCommand
                        INFEED.Connection = aconn
                        ' The flag is cleared in memory before the insert; it reaches local
                        ' storage only when the Update after this row's insert runs.
                        virow.ti_modified = False
                    Catch ex As Exception
                        MessageBox.Show(ex.ToString)
                    End Try
                    INFEED = New OleDbCommand
                    INFEED.Connection = aconn
                    ' The key is truck plus the 8-character yyyyMMdd day. The time is not part of
                    ' it, so an earlier report for the same truck on the same day is replaced by
                    ' this one.
                    INFEED.CommandText = "DELETE FROM U7DIRPT WHERE TRUCK = ? AND TIMESTAMP = ?"
                    INFEED.Parameters.Add("?TRUCK", OleDbType.Char, 3).Value = virow.ti_truck
                    INFEED.Parameters.Add("?TIMESTAMP", OleDbType.Char, 8).Value = virow.ti_date.ToString("yyyyMMdd")
                    INFEED.Prepare()
                    INFEED.ExecuteNonQuery()
                    INFEED = New OleDbCommand
                    INFEED.Connection = aconn
                    ' Either setting being True selects the 45-column form with COMMENT and TIME.
                    ' Otherwise the 43-column form is used, and the two optional parameters at the
                    ' end are skipped to keep the counts equal.
                    If My.Settings.AgVV8 = True Or My.Settings.agvv81 = True Then
                        INFEED.CommandText = "INSERT INTO U7DIRPT (DRIVER,TRUCK,ODOMETER,TIMESTAMP,DEFECTS,COMPRESS,BATTERY,BODY,BRAKEACESS,BRAKES,CLUTCH,DRIVELINE,ENGINE,EXHAUST,FUELLEAK,OILLEAK,COOLANT,FIREEXTING,FRONTAXEL,HEATER,HORN,LIGHTS,GAUGES,MIRRORS,MUDFLAPS,OILPRESS,PLACARDS,RADIATOR,REARAXEL,SAFETY,SPRINGS,STEERING,TACH,TANKS,TIRES,TRANSM,UNLOAD,WHEELS,WINDOWS,WIPERS,HOSE,REPAIRS,FUELTANKS,COMMENT,TIME) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                    Else
                        INFEED.CommandText = "INSERT INTO U7DIRPT (DRIVER,TRUCK,ODOMETER,TIMESTAMP,DEFECTS,COMPRESS,BATTERY,BODY,BRAKEACESS,BRAKES,CLUTCH,DRIVELINE,ENGINE,EXHAUST,FUELLEAK,OILLEAK,COOLANT,FIREEXTING,FRONTAXEL,HEATER,HORN,LIGHTS,GAUGES,MIRRORS,MUDFLAPS,OILPRESS,PLACARDS,RADIATOR,REARAXEL,SAFETY,SPRINGS,STEERING,TACH,TANKS,TIRES,TRANSM,UNLOAD,WHEELS,WINDOWS,WIPERS,HOSE,REPAIRS,FUELTANKS) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                    End If
                    With INFEED.Parameters
                        ' Positional binding means the order of these Adds must follow the column
                        ' list exactly, not the numbering of the ti_item fields.
                        .Add("DRIVER", OleDbType.Integer).Value = virow.ti_driver
                        ' Here the truck is bound as Integer, while the delete above binds it as
                        ' 3-character text.
                        .Add("TRUCK", OleDbType.Integer).Value = virow.ti_truck
                        .Add("ODOMETER", OleDbType.Integer).Value = virow.ti_odometer
                        .Add("TIMESTAMP", OleDbType.Char, 10).Value = virow.ti_date.ToString("yyyyMMdd")
                        ' Each Boolean is sent as a single character, "Y" for True and "N" for
                        ' False.
                        If virow.ti_defects = True Then
                            .Add("DEFECTS", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("DEFECTS", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item01 = True Then
                            .Add("COMPRESS", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("COMPRESS", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item02 = True Then
                            .Add("BATTERY", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("BATTERY", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item03 = True Then
                            .Add("BODY", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("BODY", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item04 = True Then
                            .Add("BRAKEACESS", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("BRAKEACESS", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item05 = True Then
                            .Add("BRAKES", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("BRAKES", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item06 = True Then
                            .Add("CLUTCH", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("CLUTCH", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item07 = True Then
                            .Add("DRIVELINE", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("DRIVELINE", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item08 = True Then
                            .Add("ENGINE", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("ENGINE", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item09 = True Then
                            .Add("EXHAUST", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("EXHAUST", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item10 = True Then
                            .Add("FUELLEAK", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("FUELLEAK", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item11 = True Then
                            .Add("OILLEAK", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("OILLEAK", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item12 = True Then
                            .Add("COOLANT", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("COOLANT", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item13 = True Then
                            .Add("FIREEXTING", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("FIREEXTING", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item14 = True Then
                            .Add("FRONTAXEL", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("FRONTAXEL", OleDbType.Char, 1).Value = "N"
                        End If
                        ' ti_item15 is not bound here. It is bound after REPAIRS because FUELTANKS
                        ' comes after REPAIRS in the column list.
                        If virow.ti_item16 = True Then
                            .Add("HEATER", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("HEATER", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item17 = True Then
                            .Add("HORN", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("HORN", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item18 = True Then
                            .Add("LIGHTS", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("LIGHTS", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item19 = True Then
                            .Add("GAUGES", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("GAUGES", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item20 = True Then
                            .Add("MIRRORS", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("MIRRORS", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item21 = True Then
                            .Add("MUDFLAPS", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("MUDFLAPS", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item22 = True Then
                            .Add("OILPRESS", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("OILPRESS", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item23 = True Then
                            .Add("PLACARDS", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("PLACARDS", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item24 = True Then
                            .Add("RADIATOR", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("RADIATOR", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item25 = True Then
                            .Add("REARAXEL", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("REARAXEL", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item26 = True Then
                            .Add("SAFETY", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("SAFETY", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item27 = True Then
                            .Add("SPRINGS", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("SPRINGS", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item28 = True Then
                            .Add("STEERING", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("STEERING", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item29 = True Then
                            .Add("TACH", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("TACH", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item30 = True Then
                            .Add("TANKS", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("TANKS", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item31 = True Then
                            .Add("TIRES", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("TIRES", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item32 = True Then
                            .Add("TRANSM", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("TRANSM", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item33 = True Then
                            .Add("UNLOAD", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("UNLOAD", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item34 = True Then
                            .Add("WHEELS", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("WHEELS", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item35 = True Then
                            .Add("WINDOWS", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("WINDOWS", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item36 = True Then
                            .Add("WIPERS", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("WIPERS", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_item37 = True Then
                            .Add("HOSE", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("HOSE", OleDbType.Char, 1).Value = "N"
                        End If
                        If virow.ti_repairs = True Then
                            .Add("REPAIRS", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("REPAIRS", OleDbType.Char, 1).Value = "N"
                        End If
                        ' Appended here to line up with FUELTANKS, the last column shared by both
                        ' insert forms.
                        If virow.ti_item15 = True Then
                            .Add("FUELTANKS", OleDbType.Char, 1).Value = "Y"
                        Else
                            .Add("FUELTANKS", OleDbType.Char, 1).Value = "N"
                        End If
                        ' Must use the same condition as the CommandText choice above; with
                        ' mismatched conditions the parameter count would differ from the
                        ' placeholders and the insert would fail.
                        If My.Settings.AgVV8 = True Or My.Settings.agvv81 = True Then
                            .Add("COMMENT", OleDbType.Char, 50).Value = virow.ti_remarks
                            ' Time of day as 6-character HHmmss text, e.g. 14:05:09 becomes
                            ' "140509".
                            .Add("TIME", OleDbType.Char, 6).Value = virow.ti_date.ToString("HHmmss")
                        End If
                    End With
                    INFEED.Prepare()
                    INFEED.ExecuteNonQuery()
                    ' Saving the whole table after each insert persists the cleared flag of every
                    ' row processed so far. A later failure therefore doesn't cause earlier
                    ' reports to be resent.
                    viadapter.Update(vitable)
                Next
            End If
            ' Closes the connection on success; the finally block disposes it on every path.
            aconn.Close()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            INFEED.Dispose()
            aconn.Dispose()
            viadapter.Dispose()
            vitable.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Stores the bytes of settings.xml in U7PCSET under the EnergyDriver setting. It updates the
    ''' driver's row when one exists and inserts a new row otherwise.
    ''' </summary>
    Private Sub UploadSettings()
        Dim aconn As New OleDbConnection
        Dim cmd As New System.Data.OleDb.OleDbCommand

        Dim reader As System.Data.OleDb.OleDbDataReader = Nothing
        ' The driver number is read once here for the lookup. The update and insert below read
        ' My.Settings.EnergyDriver again.
        Dim drvr As Integer = My.Settings.EnergyDriver

        Try
            ' Helpers.ExportMySettings runs before settings.xml is read below.
            Helpers.ExportMySettings(False, False)
            Try

                ' Disabling the combo box and buttons stops another upload from starting while
                ' this one runs; this method does not enable them again.
                ComboiSeries.Enabled = False
                ButtonDone.Enabled = False
                ButtonUpload.Enabled = False

                aconn.ConnectionString = conn

                aconn.Open()

                LabelStatusUp.Text = "Connection Established!"

            Catch ex As Exception
                Helpers.ShowEx(ex, False, Nothing)
                ' This Return is inside the outer Try, so the outer finally still runs while
                ' reader is Nothing, hence the null check there.
                Return
            End Try

            ' The query only checks whether a row already exists for this driver; its columns are
            ' not read.
            cmd.CommandText = "select * from u7pcset where pcdrvr = ?"
            cmd.Parameters.Add("pcdrvr", OleDb.OleDbType.Integer).Value = drvr
            cmd.Connection = aconn
            reader = cmd.ExecuteReader()

            Label1.Text = "Uploading Settings File"

            ' HasRows chooses between the UPDATE and INSERT branches.
            If reader.HasRows Then
                ' Placeholder order here is file then driver, so the Adds below follow that order.
                Dim I7Updt As New System.Data.OleDb.OleDbCommand("UPDATE U7PCSET SET PCFILE = ? WHERE PCDRVR = ?")

                I7Updt.Connection = aconn

                ' The whole file is read into memory and sent as VarBinary; a missing file throws
                ' into the outer catch and no row is written.
                I7Updt.Parameters.Add("PCFILE", OleDb.OleDbType.VarBinary).Value = _
                File.ReadAllBytes("settings.xml")
                I7Updt.Parameters.Add("PCDRVR", OleDb.OleDbType.Integer).Value = _
                My.Settings.EnergyDriver

                I7Updt.ExecuteNonQuery()


                aconn.Close()
            Else
                ' The insert's placeholders run driver then file, the reverse of the update, and
                ' the Adds follow that order.
                Dim I7Add As New System.Data.OleDb.OleDbCommand("INSERT INTO U7PCSET (PCDRVR, PCFILE) VALUES(?,?)")

                I7Add.Connection = aconn

                I7Add.Parameters.Add("PCDRVR", OleDb.OleDbType.Integer).Value = _
                My.Settings.EnergyDriver
                I7Add.Parameters.Add("PCFILE", OleDb.OleDbType.VarBinary).Value = _
                File.ReadAllBytes("settings.xml")

                I7Add.ExecuteNonQuery()


                aconn.Close()
            End If
            ' "1" is the count of settings files sent; it is set only after either branch
            ' succeeds.
            TextSettings.Text = "1"

        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' The reader is closed here so it is released even when an exception skipped the
            ' normal path.
            If reader IsNot Nothing Then
                reader.Close()
            End If
            cmd.Dispose()
            aconn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts each shift row returned by Fill_Modified into U7drvshft, then calls the adapter's
    ''' updateModified. Each insert has its own error handling, so one failing row does not stop the
    ''' rest.
    ''' </summary>
    Private Sub UploadShiftData()
        Dim aconn As New OleDbConnection
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim reader As System.Data.OleDb.OleDbDataReader
        Try

            Try

                ComboiSeries.Enabled = False
                ButtonDone.Enabled = False
                ButtonUpload.Enabled = False

                aconn.ConnectionString = conn

                aconn.Open()

                LabelStatusUp.Text = "Connection Established!"

            Catch ex As Exception
                Helpers.ShowEx(ex, False, Nothing)
                Return
            End Try

            Label1.Text = "Uploading Shift Data"

            ' The adapter and table are created only after the connection opens.
            Dim shiftadapter As New dataTableAdapters.driver_shiftTableAdapter
            Dim shifttable As New data.driver_shiftDataTable
            Dim shiftrow As data.driver_shiftRow


            shiftadapter.Fill_Modified(shifttable)

            ' With no rows the loop and updateModified are skipped, and only the connection is
            ' closed.
            If shifttable.Rows.Count = 0 Then
            Else
                For Each shiftrow In shifttable.Rows
                    ' A per-row Try keeps the loop going after a failed insert.
                    Try

                        ' The 14 placeholders match the 14 Adds below, in column order.
                        Dim I7Add As New System.Data.OleDb.OleDbCommand("INSERT INTO U7drvshft (shdrvr, shdate, shlc, shtrck, shshft, shbodm, sheodm, shstime, shetime, sheyn1, sheyn2, shdt1, shdt2, shbk20) VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?)")

                        I7Add.Connection = aconn

                        I7Add.Parameters.Add("shdrvr", OleDb.OleDbType.Integer).Value = _
                        shiftrow.dsdrvr
                        ' The shift date is bound as an Integer taken directly from dsdt.
                        I7Add.Parameters.Add("shdate", OleDb.OleDbType.Integer).Value = _
                        shiftrow.dsdt
                        I7Add.Parameters.Add("shlc", OleDb.OleDbType.Integer).Value = _
                        shiftrow.dslc
                        I7Add.Parameters.Add("shtrck", OleDb.OleDbType.Char, 10).Value = _
                        shiftrow.dstruck
                        I7Add.Parameters.Add("shshft", OleDb.OleDbType.Integer).Value = _
                        shiftrow.dsshift
                        I7Add.Parameters.Add("shbodm", OleDb.OleDbType.Char, 8).Value = _
                        shiftrow.dsbodom
                        I7Add.Parameters.Add("sheodm", OleDb.OleDbType.Char, 8).Value = _
                        shiftrow.dseodom
                        I7Add.Parameters.Add("shstime", OleDb.OleDbType.Integer).Value = _
                        shiftrow.dsdt1
                        I7Add.Parameters.Add("shetime", OleDb.OleDbType.Integer).Value = _
                        shiftrow.dsdt2
                        ' The last five columns always get fixed defaults, empty text or 0, since
                        ' the row holds no values for them.
                        I7Add.Parameters.Add("sheyn1", OleDb.OleDbType.Char, 1).Value = _
                        ""
                        I7Add.Parameters.Add("sheyn2", OleDb.OleDbType.Char, 1).Value = _
                        ""
                        I7Add.Parameters.Add("shdt1", OleDb.OleDbType.Integer).Value = _
                        0
                        I7Add.Parameters.Add("shdt2", OleDb.OleDbType.Integer).Value = _
                        0
                        I7Add.Parameters.Add("shbk20", OleDb.OleDbType.Char, 20).Value = _
                        ""

                        ' A new command is built, prepared and executed for each row.
                        I7Add.Prepare()
                        I7Add.ExecuteNonQuery()
                    Catch ex As Exception
                        ' Failures whose text contains SQL0803 are not reported; any other error
                        ' is shown, and the loop moves on to the next row.
                        If ex.ToString.Contains("SQL0803") = False Then
                            Helpers.ShowEx(ex, False, Nothing)
                        End If
                    End Try
                Next

                ' Runs once after the loop, whether or not individual inserts failed.
                shiftadapter.updateModified()
            End If
            aconn.Close()
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            ' Set in the finally block, so it also runs after a connection failure and the early
            ' Return above.
            LabelStatusUp.Text = "Upload Complete"
            cmd.Dispose()
            aconn.Dispose()
        End Try
    End Sub

End Class
