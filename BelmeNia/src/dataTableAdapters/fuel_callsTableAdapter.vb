' Builds the table adapter's set of 24 parameterised OLE DB commands against the fuel_calls table.
' Each command is bound to the adapter's Connection and run as plain SQL text. The set mixes reads
' (all rows, distinct accounts, the dates for one account and tank, and filtered row sets) with
' writes that delete rows, mark a row as pulled, or close calls by setting fc_status to 7 or 8
' together with fc_modified = 1. A call is picked out either by account, tank, date and time, or
' by account, tank and call ID. The filters split rows by fc_status: most open-call queries take
' -1 to 6, one scheduled query widens that to -2, and the closed-call query takes 7 and above plus
' -2.
Namespace dataTableAdapters
    
    Partial Public Class fuel_callsTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        ''' <summary>
        ''' Replaces _commandCollection with a new 24-slot array and builds each command in place: a
        ''' new OleDbCommand, the adapter's Connection, the SQL text, CommandType.Text, then one
        ''' OleDbParameter per ? marker. Every parameter is created with a Nothing value, so whoever
        ''' executes a command must set Value on each slot first. The source column and row version
        ''' given to each parameter only take effect when a data adapter copies values from a
        ''' DataRow into it. A caller that sets Value directly is not affected by them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitCommandCollection()
            ' The upper bound 23 makes 24 slots, 0 through 23. A command is reached only by its
            ' position in this array, so inserting or removing one shifts the index of every
            ' command after it. Adding a command also needs this bound raised, or the assignment
            ' to the new slot throws an index error.
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand(23) {}
            ' Every slot is filled in the same steps: create the command, attach the connection,
            ' set the text and type, then add parameters, which need the command to exist first.
            Me._commandCollection(0) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(0).Connection = Me.Connection
            ' Command 0 has no filter and uses *, so its columns and their order come from the
            ' table definition rather than from the explicit column list that the later SELECTs
            ' spell out.
            Me._commandCollection(0).CommandText = "SELECT * FROM fuel_calls"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(1).Connection = Me.Connection
            ' Command 1 returns only fc_date for one account and tank. No date or time is given,
            ' so an account and tank with several calls yields one row per call, and one with no
            ' calls yields an empty result.
            Me._commandCollection(1).CommandText = "SELECT fc_date FROM fuel_calls WHERE (fc_account = ?) AND (fc_tank = ?)"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
            ' OLE DB fills the ? markers by position, not by parameter name: the first parameter
            ' added fills the first ?. So fc_account must stay ahead of fc_tank to match the WHERE
            ' clause. The size is 0 because Integer has a fixed width.
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(2) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(2).Connection = Me.Connection
            ' Command 2 lists each account in the table once, however many calls and tanks it has.
            ' An empty table gives no rows.
            Me._commandCollection(2).CommandText = "select distinct fc_account from fuel_calls"
            Me._commandCollection(2).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(3) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(3).Connection = Me.Connection
            ' Command 3 has no WHERE clause and no parameters, so executing it removes every row
            ' of fuel_calls, closed calls included. Command 4, by contrast, spares rows with
            ' status 7 or above.
            Me._commandCollection(3).CommandText = "DELETE from fuel_calls"
            Me._commandCollection(3).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(4) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(4).Connection = Me.Connection
            ' Command 4 deletes one call by its four-part key of account, tank, date and time, but
            ' only while fc_status is below 7. A row at status 6 or -2 is removed; a row at 7 or 8
            ' is kept. Once a close update (commands 19 to 23) has raised the status, the same key
            ' deletes nothing and the command reports zero rows affected.
            Me._commandCollection(4).CommandText = "DELETE FROM fuel_calls WHERE  fc_account = ? AND fc_tank = ? AND fc_date = ? AND " & _
                "fc_time = ? and fc_status < 7"
            Me._commandCollection(4).CommandType = Global.System.Data.CommandType.Text
            ' These four parameters carry the Original row version, so a data adapter filling them
            ' from a DataRow uses the key as it was first read, not an edited value. fc_date and
            ' fc_time are bound as Integer, so callers pass them as whole numbers.
            Me._commandCollection(4).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_account", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(4).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_tank", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(4).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_date", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_date", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(4).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_time", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_time", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(5) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(5).Connection = Me.Connection
            ' Command 5 sets only fc_pulled to 1 on the row matching the four-part key, with no
            ' status test. It leaves fc_status and fc_modified as they are, so this update alone
            ' does not bring the row into the fc_modified = 1 query (command 7). The split "fc_" &
            ' "date" rejoins to fc_date.
            Me._commandCollection(5).CommandText = "UPDATE fuel_calls SET  fc_pulled = 1 WHERE fc_account = ? AND fc_tank = ? AND fc_" & _
                "date = ? AND fc_time = ?"
            Me._commandCollection(5).CommandType = Global.System.Data.CommandType.Text
            ' The Original_ prefix is only the parameter's name. Binding still follows the order
            ' of the ? markers: account, tank, date, time.
            Me._commandCollection(5).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_account", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(5).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_tank", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(5).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_date", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_date", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(5).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_time", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_time", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(6) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(6).Connection = Me.Connection
            ' Command 6 returns rows whose status is 7 or higher, which covers both values the
            ' close updates write (7 and 8), plus rows at -2. A row at -1 through 6 is left out.
            ' The SQL is split into pieces joined with &, and the breaks fall inside names:
            ' "fc_com" & "ment1" rejoins to fc_comment1. An edit must keep the pieces contiguous,
            ' with no space added at a break.
            Me._commandCollection(6).CommandText = "SELECT fc_account, fc_address1, fc_address2, fc_address3, fc_armemo, fc_balance, " & _
                "fc_bigComment, fc_billTo, fc_billToOnFly, fc_callID, fc_ccomment1, fc_ccomment2," & _
                " fc_cdate, fc_cellphone, fc_city, fc_closingDate, fc_closingInfo, fc_cod, fc_com" & _
                "ment1, fc_comment2, fc_comment3, fc_comment4, fc_commentBack, fc_contact, fc_con" & _
                "tract, fc_cuser, fc_date, fc_date2, fc_delivery, fc_discount, fc_dnot, fc_driver" & _
                ", fc_fill, fc_fixedDays, fc_fuel, fc_homephone, fc_inv, fc_invoiceNumber, fc_ite" & _
                "m1, fc_item2, fc_item3, fc_kfact, fc_lastDeliberyDate, fc_lastfill, fc_lat, fc_l" & _
                "eak, fc_long, fc_modified, fc_name, fc_newCall, fc_nxdd, fc_ocomment1, fc_ocomme" & _
                "nt2, fc_ouser, fc_overrideCOD, fc_paytype, fc_percentfull, fc_pfull, fc_poNumber" & _
                ", fc_prtp, fc_ptyp, fc_pulled, fc_quantity, fc_rdate, fc_route, fc_routeSeq, fc_r" & _
                "unout, fc_scheduled, fc_sdate, fc_sseq, fc_state, fc_status, fc_struck, fc_tank," & _
                " fc_tankGroup, fc_tankSize, fc_tankdesc, fc_time, fc_township, fc_truck, fc_type," & _
                " fc_updated, fc_upr, fc_use FROM fuel_calls WHERE (fc_status >= 7) OR (fc_status " & _
                "= - 2)"
            ' Text makes the provider treat the string as SQL rather than as a table or procedure
            ' name. The same holds for every command in this method.
            Me._commandCollection(6).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(7) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(7).Connection = Me.Connection
            ' Command 7 selects rows by fc_modified = 1 alone, with no status test. Each close
            ' update, commands 19 to 23, sets this flag, so a call closed by any of them appears
            ' here for as long as fc_modified stays 1.
            Me._commandCollection(7).CommandText = "SELECT fc_account, fc_address1, fc_address2, fc_address3, fc_armemo, fc_balance, " & _
                "fc_bigComment, fc_billTo, fc_billToOnFly, fc_callID, fc_ccomment1, fc_ccomment2," & _
                " fc_cdate, fc_cellphone, fc_city, fc_closingDate, fc_closingInfo, fc_cod, fc_com" & _
                "ment1, fc_comment2, fc_comment3, fc_comment4, fc_commentBack, fc_contact, fc_con" & _
                "tract, fc_cuser, fc_date, fc_date2, fc_delivery, fc_discount, fc_dnot, fc_driver" & _
                ", fc_fill, fc_fixedDays, fc_fuel, fc_homephone, fc_inv, fc_invoiceNumber, fc_ite" & _
                "m1, fc_item2, fc_item3, fc_kfact, fc_lastDeliberyDate, fc_lastfill, fc_lat, fc_l" & _
                "eak, fc_long, fc_modified, fc_name, fc_newCall, fc_nxdd, fc_ocomment1, fc_ocomme" & _
                "nt2, fc_ouser, fc_overrideCOD, fc_paytype, fc_percentfull, fc_pfull, fc_poNumber" & _
                ", fc_prtp, fc_ptyp, fc_pulled, fc_quantity, fc_rdate, fc_route, fc_routeSeq, fc_r" & _
                "unout, fc_scheduled, fc_sdate, fc_sseq, fc_state, fc_status, fc_struck, fc_tank," & _
                " fc_tankGroup, fc_tankSize, fc_tankdesc, fc_time, fc_township, fc_truck, fc_type," & _
                " fc_updated, fc_upr, fc_use FROM fuel_calls WHERE (fc_modified = 1)"
            Me._commandCollection(7).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(8) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(8).Connection = Me.Connection
            ' Command 8 fetches the full column list for one call by the same four-part key used
            ' by commands 4, 5, 19 and 22. It has no status test, so it finds the call whether it
            ' is open or closed.
            Me._commandCollection(8).CommandText = "SELECT fc_account, fc_address1, fc_address2, fc_address3, fc_armemo, fc_balance, " & _
                "fc_bigComment, fc_billTo, fc_billToOnFly, fc_callID, fc_ccomment1, fc_ccomment2," & _
                " fc_cdate, fc_cellphone, fc_city, fc_closingDate, fc_closingInfo, fc_cod, fc_com" & _
                "ment1, fc_comment2, fc_comment3, fc_comment4, fc_commentBack, fc_contact, fc_con" & _
                "tract, fc_cuser, fc_date, fc_date2, fc_delivery, fc_discount, fc_dnot, fc_driver" & _
                ", fc_fill, fc_fixedDays, fc_fuel, fc_homephone, fc_inv, fc_invoiceNumber, fc_ite" & _
                "m1, fc_item2, fc_item3, fc_kfact, fc_lastDeliberyDate, fc_lastfill, fc_lat, fc_l" & _
                "eak, fc_long, fc_modified, fc_name, fc_newCall, fc_nxdd, fc_ocomment1, fc_ocomme" & _
                "nt2, fc_ouser, fc_overrideCOD, fc_paytype, fc_percentfull, fc_pfull, fc_poNumber" & _
                ", fc_prtp, fc_ptyp, fc_pulled, fc_quantity, fc_rdate, fc_route, fc_routeSeq, fc_r" & _
                "unout, fc_scheduled, fc_sdate, fc_sseq, fc_state, fc_status, fc_struck, fc_tank," & _
                " fc_tankGroup, fc_tankSize, fc_tankdesc, fc_time, fc_township, fc_truck, fc_type," & _
                " fc_updated, fc_upr, fc_use FROM fuel_calls WHERE (fc_account = ?) AND (fc_tank " & _
                "= ?) AND (fc_date = ?) AND (fc_time = ?)"
            Me._commandCollection(8).CommandType = Global.System.Data.CommandType.Text
            ' Unlike the matching parameters of commands 4 and 5, these use the Current row
            ' version, which only matters when values come from a DataRow. fc_date and fc_time are
            ' again bound as Integer.
            Me._commandCollection(8).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(8).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(8).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_date", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_date", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(8).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_time", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_time", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(9) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(9).Connection = Me.Connection
            ' Command 9 returns one driver's calls whose status lies from -1 to 6. BETWEEN
            ' includes both ends, so -1 and 6 are returned while -2 and 7 are not. The text - 1 is
            ' unary minus applied to 1, the same value as -1.
            Me._commandCollection(9).CommandText = "SELECT fc_account, fc_address1, fc_address2, fc_address3, fc_armemo, fc_balance, " & _
                "fc_bigComment, fc_billTo, fc_billToOnFly, fc_callID, fc_ccomment1, fc_ccomment2," & _
                " fc_cdate, fc_cellphone, fc_city, fc_closingDate, fc_closingInfo, fc_cod, fc_com" & _
                "ment1, fc_comment2, fc_comment3, fc_comment4, fc_commentBack, fc_contact, fc_con" & _
                "tract, fc_cuser, fc_date, fc_date2, fc_delivery, fc_discount, fc_dnot, fc_driver" & _
                ", fc_fill, fc_fixedDays, fc_fuel, fc_homephone, fc_inv, fc_invoiceNumber, fc_ite" & _
                "m1, fc_item2, fc_item3, fc_kfact, fc_lastDeliberyDate, fc_lastfill, fc_lat, fc_l" & _
                "eak, fc_long, fc_modified, fc_name, fc_newCall, fc_nxdd, fc_ocomment1, fc_ocomme" & _
                "nt2, fc_ouser, fc_overrideCOD, fc_paytype, fc_percentfull, fc_pfull, fc_poNumber" & _
                ", fc_prtp, fc_ptyp, fc_pulled, fc_quantity, fc_rdate, fc_route, fc_routeSeq, fc_r" & _
                "unout, fc_scheduled, fc_sdate, fc_sseq, fc_state, fc_status, fc_struck, fc_tank," & _
                " fc_tankGroup, fc_tankSize, fc_tankdesc, fc_time, fc_township, fc_truck, fc_type," & _
                " fc_updated, fc_upr, fc_use FROM fuel_calls WHERE (fc_status BETWEEN - 1 AND 6) " & _
                "AND (fc_driver = ?)"
            Me._commandCollection(9).CommandType = Global.System.Data.CommandType.Text
            ' fc_driver is matched as an Integer, so the driver is passed by number.
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_driver", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_driver", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(10) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(10).Connection = Me.Connection
            ' Command 10 narrows command 9 to one route as well, keeping the same -1 to 6 status
            ' window.
            Me._commandCollection(10).CommandText = "SELECT fc_account, fc_address1, fc_address2, fc_address3, fc_armemo, fc_balance, " & _
                "fc_bigComment, fc_billTo, fc_billToOnFly, fc_callID, fc_ccomment1, fc_ccomment2," & _
                " fc_cdate, fc_cellphone, fc_city, fc_closingDate, fc_closingInfo, fc_cod, fc_com" & _
                "ment1, fc_comment2, fc_comment3, fc_comment4, fc_commentBack, fc_contact, fc_con" & _
                "tract, fc_cuser, fc_date, fc_date2, fc_delivery, fc_discount, fc_dnot, fc_driver" & _
                ", fc_fill, fc_fixedDays, fc_fuel, fc_homephone, fc_inv, fc_invoiceNumber, fc_ite" & _
                "m1, fc_item2, fc_item3, fc_kfact, fc_lastDeliberyDate, fc_lastfill, fc_lat, fc_l" & _
                "eak, fc_long, fc_modified, fc_name, fc_newCall, fc_nxdd, fc_ocomment1, fc_ocomme" & _
                "nt2, fc_ouser, fc_overrideCOD, fc_paytype, fc_percentfull, fc_pfull, fc_poNumber" & _
                ", fc_prtp, fc_ptyp, fc_pulled, fc_quantity, fc_rdate, fc_route, fc_routeSeq, fc_r" & _
                "unout, fc_scheduled, fc_sdate, fc_sseq, fc_state, fc_status, fc_struck, fc_tank," & _
                " fc_tankGroup, fc_tankSize, fc_tankdesc, fc_time, fc_township, fc_truck, fc_type," & _
                " fc_updated, fc_upr, fc_use FROM fuel_calls WHERE (fc_status BETWEEN - 1 AND 6) " & _
                "AND (fc_driver = ?) AND (fc_route = ?)"
            Me._commandCollection(10).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(10).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_driver", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_driver", Global.System.Data.DataRowVersion.Current, false, Nothing))
            ' fc_route is a WChar parameter declared with size 3. It fills the second ?, after
            ' fc_driver, matching the order in the WHERE clause.
            Me._commandCollection(10).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_route", Global.System.Data.OleDb.OleDbType.WChar, 3, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_route", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(11) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(11).Connection = Me.Connection
            ' Command 11 adds a match on fc_sdate to command 10, so it returns one driver's open
            ' calls on one route for a single fc_sdate value. Its three parameters fill driver,
            ' route and date, in that order.
            Me._commandCollection(11).CommandText = "SELECT fc_account, fc_address1, fc_address2, fc_address3, fc_armemo, fc_balance, " & _
                "fc_bigComment, fc_billTo, fc_billToOnFly, fc_callID, fc_ccomment1, fc_ccomment2," & _
                " fc_cdate, fc_cellphone, fc_city, fc_closingDate, fc_closingInfo, fc_cod, fc_com" & _
                "ment1, fc_comment2, fc_comment3, fc_comment4, fc_commentBack, fc_contact, fc_con" & _
                "tract, fc_cuser, fc_date, fc_date2, fc_delivery, fc_discount, fc_dnot, fc_driver" & _
                ", fc_fill, fc_fixedDays, fc_fuel, fc_homephone, fc_inv, fc_invoiceNumber, fc_ite" & _
                "m1, fc_item2, fc_item3, fc_kfact, fc_lastDeliberyDate, fc_lastfill, fc_lat, fc_l" & _
                "eak, fc_long, fc_modified, fc_name, fc_newCall, fc_nxdd, fc_ocomment1, fc_ocomme" & _
                "nt2, fc_ouser, fc_overrideCOD, fc_paytype, fc_percentfull, fc_pfull, fc_poNumber" & _
                ", fc_prtp, fc_ptyp, fc_pulled, fc_quantity, fc_rdate, fc_route, fc_routeSeq, fc_r" & _
                "unout, fc_scheduled, fc_sdate, fc_sseq, fc_state, fc_status, fc_struck, fc_tank," & _
                " fc_tankGroup, fc_tankSize, fc_tankdesc, fc_time, fc_township, fc_truck, fc_type," & _
                " fc_updated, fc_upr, fc_use FROM fuel_calls WHERE (fc_status BETWEEN - 1 AND 6) " & _
                "AND (fc_driver = ?) AND (fc_route = ?) AND (fc_sdate = ?)"
            Me._commandCollection(11).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(11).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_driver", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_driver", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(11).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_route", Global.System.Data.OleDb.OleDbType.WChar, 3, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_route", Global.System.Data.DataRowVersion.Current, false, Nothing))
            ' fc_sdate is bound as Date, while fc_date, fc_time and fc_closingDate elsewhere in
            ' this method are bound as Integer, so callers supply different value types for these
            ' columns. The = test matches only a stored value equal to the one passed, including
            ' any time-of-day part.
            Me._commandCollection(11).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_sdate", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_sdate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(12) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(12).Connection = Me.Connection
            ' Command 12 is command 11 without the route: one driver's calls with status -1 to 6
            ' on one fc_sdate. Its parameters are driver, then date.
            Me._commandCollection(12).CommandText = "SELECT fc_account, fc_address1, fc_address2, fc_address3, fc_armemo, fc_balance, " & _
                "fc_bigComment, fc_billTo, fc_billToOnFly, fc_callID, fc_ccomment1, fc_ccomment2," & _
                " fc_cdate, fc_cellphone, fc_city, fc_closingDate, fc_closingInfo, fc_cod, fc_com" & _
                "ment1, fc_comment2, fc_comment3, fc_comment4, fc_commentBack, fc_contact, fc_con" & _
                "tract, fc_cuser, fc_date, fc_date2, fc_delivery, fc_discount, fc_dnot, fc_driver" & _
                ", fc_fill, fc_fixedDays, fc_fuel, fc_homephone, fc_inv, fc_invoiceNumber, fc_ite" & _
                "m1, fc_item2, fc_item3, fc_kfact, fc_lastDeliberyDate, fc_lastfill, fc_lat, fc_l" & _
                "eak, fc_long, fc_modified, fc_name, fc_newCall, fc_nxdd, fc_ocomment1, fc_ocomme" & _
                "nt2, fc_ouser, fc_overrideCOD, fc_paytype, fc_percentfull, fc_pfull, fc_poNumber" & _
                ", fc_prtp, fc_ptyp, fc_pulled, fc_quantity, fc_rdate, fc_route, fc_routeSeq, fc_r" & _
                "unout, fc_scheduled, fc_sdate, fc_sseq, fc_state, fc_status, fc_struck, fc_tank," & _
                " fc_tankGroup, fc_tankSize, fc_tankdesc, fc_time, fc_township, fc_truck, fc_type," & _
                " fc_updated, fc_upr, fc_use FROM fuel_calls WHERE (fc_status BETWEEN - 1 AND 6) " & _
                "AND (fc_driver = ?) AND (fc_sdate = ?)"
            Me._commandCollection(12).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(12).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_driver", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_driver", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(12).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_sdate", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_sdate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(13) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(13).Connection = Me.Connection
            ' Command 13 fetches calls by fc_callID alone, with no status, account or tank test.
            ' If several rows share a call ID, all of them are returned.
            Me._commandCollection(13).CommandText = "SELECT fc_account, fc_address1, fc_address2, fc_address3, fc_armemo, fc_balance, " & _
                "fc_bigComment, fc_billTo, fc_billToOnFly, fc_callID, fc_ccomment1, fc_ccomment2," & _
                " fc_cdate, fc_cellphone, fc_city, fc_closingDate, fc_closingInfo, fc_cod, fc_com" & _
                "ment1, fc_comment2, fc_comment3, fc_comment4, fc_commentBack, fc_contact, fc_con" & _
                "tract, fc_cuser, fc_date, fc_date2, fc_delivery, fc_discount, fc_dnot, fc_driver" & _
                ", fc_fill, fc_fixedDays, fc_fuel, fc_homephone, fc_inv, fc_invoiceNumber, fc_ite" & _
                "m1, fc_item2, fc_item3, fc_kfact, fc_lastDeliberyDate, fc_lastfill, fc_lat, fc_l" & _
                "eak, fc_long, fc_modified, fc_name, fc_newCall, fc_nxdd, fc_ocomment1, fc_ocomme" & _
                "nt2, fc_ouser, fc_overrideCOD, fc_paytype, fc_percentfull, fc_pfull, fc_poNumber" & _
                ", fc_prtp, fc_ptyp, fc_pulled, fc_quantity, fc_rdate, fc_route, fc_routeSeq, fc_r" & _
                "unout, fc_scheduled, fc_sdate, fc_sseq, fc_state, fc_status, fc_struck, fc_tank," & _
                " fc_tankGroup, fc_tankSize, fc_tankdesc, fc_time, fc_township, fc_truck, fc_type," & _
                " fc_updated, fc_upr, fc_use FROM fuel_calls WHERE (fc_callID = ?)"
            Me._commandCollection(13).CommandType = Global.System.Data.CommandType.Text
            ' fc_callID is declared WChar with size 255. Commands 20 and 23 declare their call ID
            ' parameter the same way.
            Me._commandCollection(13).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_callID", Global.System.Data.OleDb.OleDbType.WChar, 255, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_callID", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(14) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(14).Connection = Me.Connection
            ' Command 14 returns one driver's calls that have fc_scheduled = 'Y' and status -1 to
            ' 6. The 'Y' is a literal in the SQL, so a row holding any other value, or null, is
            ' left out. The split "fc_st" & "atus" rejoins to fc_status.
            Me._commandCollection(14).CommandText = "SELECT fc_account, fc_address1, fc_address2, fc_address3, fc_armemo, fc_balance, " & _
                "fc_bigComment, fc_billTo, fc_billToOnFly, fc_callID, fc_ccomment1, fc_ccomment2," & _
                " fc_cdate, fc_cellphone, fc_city, fc_closingDate, fc_closingInfo, fc_cod, fc_com" & _
                "ment1, fc_comment2, fc_comment3, fc_comment4, fc_commentBack, fc_contact, fc_con" & _
                "tract, fc_cuser, fc_date, fc_date2, fc_delivery, fc_discount, fc_dnot, fc_driver" & _
                ", fc_fill, fc_fixedDays, fc_fuel, fc_homephone, fc_inv, fc_invoiceNumber, fc_ite" & _
                "m1, fc_item2, fc_item3, fc_kfact, fc_lastDeliberyDate, fc_lastfill, fc_lat, fc_l" & _
                "eak, fc_long, fc_modified, fc_name, fc_newCall, fc_nxdd, fc_ocomment1, fc_ocomme" & _
                "nt2, fc_ouser, fc_overrideCOD, fc_paytype, fc_percentfull, fc_pfull, fc_poNumber" & _
                ", fc_prtp, fc_ptyp, fc_pulled, fc_quantity, fc_rdate, fc_route, fc_routeSeq, fc_r" & _
                "unout, fc_scheduled, fc_sdate, fc_sseq, fc_state, fc_status, fc_struck, fc_tank," & _
                " fc_tankGroup, fc_tankSize, fc_tankdesc, fc_time, fc_township, fc_truck, fc_type," & _
                " fc_updated, fc_upr, fc_use FROM fuel_calls WHERE (fc_scheduled = 'Y') AND (fc_st" & _
                "atus BETWEEN - 1 AND 6) AND (fc_driver = ?)"
            Me._commandCollection(14).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(14).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_driver", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_driver", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(15) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(15).Connection = Me.Connection
            ' Command 15 returns scheduled calls for every driver and takes no parameters. It is
            ' the one query here whose window starts at -2 rather than -1, so it also includes the
            ' -2 rows that command 6 returns alongside closed calls.
            Me._commandCollection(15).CommandText = "SELECT fc_account, fc_address1, fc_address2, fc_address3, fc_armemo, fc_balance, " & _
                "fc_bigComment, fc_billTo, fc_billToOnFly, fc_callID, fc_ccomment1, fc_ccomment2," & _
                " fc_cdate, fc_cellphone, fc_city, fc_closingDate, fc_closingInfo, fc_cod, fc_com" & _
                "ment1, fc_comment2, fc_comment3, fc_comment4, fc_commentBack, fc_contact, fc_con" & _
                "tract, fc_cuser, fc_date, fc_date2, fc_delivery, fc_discount, fc_dnot, fc_driver" & _
                ", fc_fill, fc_fixedDays, fc_fuel, fc_homephone, fc_inv, fc_invoiceNumber, fc_ite" & _
                "m1, fc_item2, fc_item3, fc_kfact, fc_lastDeliberyDate, fc_lastfill, fc_lat, fc_l" & _
                "eak, fc_long, fc_modified, fc_name, fc_newCall, fc_nxdd, fc_ocomment1, fc_ocomme" & _
                "nt2, fc_ouser, fc_overrideCOD, fc_paytype, fc_percentfull, fc_pfull, fc_poNumber" & _
                ", fc_prtp, fc_ptyp, fc_pulled, fc_quantity, fc_rdate, fc_route, fc_routeSeq, fc_r" & _
                "unout, fc_scheduled, fc_sdate, fc_sseq, fc_state, fc_status, fc_struck, fc_tank," & _
                " fc_tankGroup, fc_tankSize, fc_tankdesc, fc_time, fc_township, fc_truck, fc_type," & _
                " fc_updated, fc_upr, fc_use FROM fuel_calls WHERE (fc_scheduled = 'Y') AND (fc_st" & _
                "atus BETWEEN - 2 AND 6)"
            Me._commandCollection(15).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(16) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(16).Connection = Me.Connection
            ' Command 16 has the same SQL text and the same single fc_driver parameter as command
            ' 9, so for the same driver the two return the same rows.
            Me._commandCollection(16).CommandText = "SELECT fc_account, fc_address1, fc_address2, fc_address3, fc_armemo, fc_balance, " & _
                "fc_bigComment, fc_billTo, fc_billToOnFly, fc_callID, fc_ccomment1, fc_ccomment2," & _
                " fc_cdate, fc_cellphone, fc_city, fc_closingDate, fc_closingInfo, fc_cod, fc_com" & _
                "ment1, fc_comment2, fc_comment3, fc_comment4, fc_commentBack, fc_contact, fc_con" & _
                "tract, fc_cuser, fc_date, fc_date2, fc_delivery, fc_discount, fc_dnot, fc_driver" & _
                ", fc_fill, fc_fixedDays, fc_fuel, fc_homephone, fc_inv, fc_invoiceNumber, fc_ite" & _
                "m1, fc_item2, fc_item3, fc_kfact, fc_lastDeliberyDate, fc_lastfill, fc_lat, fc_l" & _
                "eak, fc_long, fc_modified, fc_name, fc_newCall, fc_nxdd, fc_ocomment1, fc_ocomme" & _
                "nt2, fc_ouser, fc_overrideCOD, fc_paytype, fc_percentfull, fc_pfull, fc_poNumber" & _
                ", fc_prtp, fc_ptyp, fc_pulled, fc_quantity, fc_rdate, fc_route, fc_routeSeq, fc_r" & _
                "unout, fc_scheduled, fc_sdate, fc_sseq, fc_state, fc_status, fc_struck, fc_tank," & _
                " fc_tankGroup, fc_tankSize, fc_tankdesc, fc_time, fc_township, fc_truck, fc_type," & _
                " fc_updated, fc_upr, fc_use FROM fuel_calls WHERE (fc_status BETWEEN - 1 AND 6) " & _
                "AND (fc_driver = ?)"
            Me._commandCollection(16).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(16).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_driver", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_driver", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(17) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(17).Connection = Me.Connection
            ' Command 17 applies only the -1 to 6 status window and takes no parameters. It
            ' returns those calls for every driver, route and date.
            Me._commandCollection(17).CommandText = "SELECT fc_account, fc_address1, fc_address2, fc_address3, fc_armemo, fc_balance, " & _
                "fc_bigComment, fc_billTo, fc_billToOnFly, fc_callID, fc_ccomment1, fc_ccomment2," & _
                " fc_cdate, fc_cellphone, fc_city, fc_closingDate, fc_closingInfo, fc_cod, fc_com" & _
                "ment1, fc_comment2, fc_comment3, fc_comment4, fc_commentBack, fc_contact, fc_con" & _
                "tract, fc_cuser, fc_date, fc_date2, fc_delivery, fc_discount, fc_dnot, fc_driver" & _
                ", fc_fill, fc_fixedDays, fc_fuel, fc_homephone, fc_inv, fc_invoiceNumber, fc_ite" & _
                "m1, fc_item2, fc_item3, fc_kfact, fc_lastDeliberyDate, fc_lastfill, fc_lat, fc_l" & _
                "eak, fc_long, fc_modified, fc_name, fc_newCall, fc_nxdd, fc_ocomment1, fc_ocomme" & _
                "nt2, fc_ouser, fc_overrideCOD, fc_paytype, fc_percentfull, fc_pfull, fc_poNumber" & _
                ", fc_prtp, fc_ptyp, fc_pulled, fc_quantity, fc_rdate, fc_route, fc_routeSeq, fc_r" & _
                "unout, fc_scheduled, fc_sdate, fc_sseq, fc_state, fc_status, fc_struck, fc_tank," & _
                " fc_tankGroup, fc_tankSize, fc_tankdesc, fc_time, fc_township, fc_truck, fc_type," & _
                " fc_updated, fc_upr, fc_use FROM fuel_calls WHERE (fc_status BETWEEN - 1 AND 6)"
            Me._commandCollection(17).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(18) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(18).Connection = Me.Connection
            ' Command 18 returns every call with status -1 to 6 whose fc_sdate equals the given
            ' Date, across all drivers and routes.
            Me._commandCollection(18).CommandText = "SELECT fc_account, fc_address1, fc_address2, fc_address3, fc_armemo, fc_balance, " & _
                "fc_bigComment, fc_billTo, fc_billToOnFly, fc_callID, fc_ccomment1, fc_ccomment2," & _
                " fc_cdate, fc_cellphone, fc_city, fc_closingDate, fc_closingInfo, fc_cod, fc_com" & _
                "ment1, fc_comment2, fc_comment3, fc_comment4, fc_commentBack, fc_contact, fc_con" & _
                "tract, fc_cuser, fc_date, fc_date2, fc_delivery, fc_discount, fc_dnot, fc_driver" & _
                ", fc_fill, fc_fixedDays, fc_fuel, fc_homephone, fc_inv, fc_invoiceNumber, fc_ite" & _
                "m1, fc_item2, fc_item3, fc_kfact, fc_lastDeliberyDate, fc_lastfill, fc_lat, fc_l" & _
                "eak, fc_long, fc_modified, fc_name, fc_newCall, fc_nxdd, fc_ocomment1, fc_ocomme" & _
                "nt2, fc_ouser, fc_overrideCOD, fc_paytype, fc_percentfull, fc_pfull, fc_poNumber" & _
                ", fc_prtp, fc_ptyp, fc_pulled, fc_quantity, fc_rdate, fc_route, fc_routeSeq, fc_r" & _
                "unout, fc_scheduled, fc_sdate, fc_sseq, fc_state, fc_status, fc_struck, fc_tank," & _
                " fc_tankGroup, fc_tankSize, fc_tankdesc, fc_time, fc_township, fc_truck, fc_type," & _
                " fc_updated, fc_upr, fc_use FROM fuel_calls WHERE (fc_status BETWEEN - 1 AND 6) " & _
                "AND (fc_sdate = ?)"
            Me._commandCollection(18).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(18).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_sdate", Global.System.Data.OleDb.OleDbType.[Date], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_sdate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(19) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(19).Connection = Me.Connection
            ' Command 19 closes one call by the four-part key: it sets fc_status to 8 and
            ' fc_modified to 1, and records the closing info, closing date and user. There is no
            ' status test, so a row already at 7 or 8 is set to 8 and its closing fields are
            ' replaced.
            Me._commandCollection(19).CommandText = "UPDATE fuel_calls SET fc_status = 8, fc_modified = 1, fc_closingInfo = ?, fc_clos" & _
                "ingDate = ?, fc_cUser =?  WHERE fc_account = ? AND fc_tank = ? and fc_date= ? and" & _
                " fc_time= ?"
            Me._commandCollection(19).CommandType = Global.System.Data.CommandType.Text
            ' The seven parameters follow the seven ? markers: the three SET values first, then
            ' the four WHERE values. For example, closingInfo fills the first ? and fc_time fills
            ' the seventh. Reordering these Add calls would shift values onto the wrong markers.
            Me._commandCollection(19).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_closingInfo", Global.System.Data.OleDb.OleDbType.WChar, 255, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_closingInfo", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(19).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_closingDate", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_closingDate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            ' fc_cuser is declared WChar with size 25, narrower than the 255 used for
            ' fc_closingInfo.
            Me._commandCollection(19).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_cuser", Global.System.Data.OleDb.OleDbType.WChar, 25, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_cuser", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(19).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_account", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(19).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_tank", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(19).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_date", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_date", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(19).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_time", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_time", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(20) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(20).Connection = Me.Connection
            ' Command 20 writes the same status 8 and closing fields as command 19, but finds the
            ' row by account, tank and call ID instead of date and time. Its six parameters fill
            ' three SET markers, then three WHERE markers.
            Me._commandCollection(20).CommandText = "UPDATE fuel_calls SET fc_status = 8, fc_modified = 1, fc_closingInfo = ?, fc_clos" & _
                "ingDate =?, fc_cuser =?  WHERE fc_account = ? AND fc_tank = ? and fc_callid = ?"
            Me._commandCollection(20).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(20).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_closingInfo", Global.System.Data.OleDb.OleDbType.WChar, 255, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_closingInfo", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(20).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_closingDate", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_closingDate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(20).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_cuser", Global.System.Data.OleDb.OleDbType.WChar, 25, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_cuser", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(20).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_account", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(20).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_tank", Global.System.Data.DataRowVersion.Original, false, Nothing))
            ' The SQL spells the column fc_callid and this parameter's source column fc_callID.
            ' Binding is by position, so this value fills the last ? whatever the spelling.
            Me._commandCollection(20).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_callID", Global.System.Data.OleDb.OleDbType.WChar, 255, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_callID", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(21) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(21).Connection = Me.Connection
            ' Command 21 sets status 7 and fc_modified 1 on every row for one account and tank,
            ' whatever the date, time or current status, and records no closing info. If that tank
            ' has two calls, both are changed, and the rows-affected count is 2.
            Me._commandCollection(21).CommandText = "UPDATE fuel_calls SET fc_status = 7, fc_modified = 1 WHERE fc_account = ? AND fc_" & _
                "tank = ?"
            Me._commandCollection(21).CommandType = Global.System.Data.CommandType.Text
            ' Only two parameters, account then tank, are needed because both SET values are
            ' literals in the SQL.
            Me._commandCollection(21).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_account", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(21).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_tank", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(22) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(22).Connection = Me.Connection
            ' Command 22 closes one call by the four-part key with status 7 rather than 8, and
            ' also stores an invoice number. Its eight parameters fill closingInfo, closingDate,
            ' invoiceNumber and cuser, then account, tank, date and time.
            Me._commandCollection(22).CommandText = "UPDATE fuel_calls SET fc_status = 7, fc_modified = 1, fc_closingInfo = ?, fc_clos" & _
                "ingDate=?, fc_invoiceNumber=?, fc_cuser = ? WHERE fc_account = ? AND fc_tank = ?" & _
                " and fc_date= ? and fc_time= ?"
            Me._commandCollection(22).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(22).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_closingInfo", Global.System.Data.OleDb.OleDbType.WChar, 255, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_closingInfo", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(22).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_closingDate", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_closingDate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            ' fc_invoiceNumber is bound as Integer and sits third, between the closing date and
            ' the user, matching its place in the SET list.
            Me._commandCollection(22).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_invoiceNumber", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_invoiceNumber", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(22).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_cuser", Global.System.Data.OleDb.OleDbType.WChar, 25, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_cuser", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(22).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_account", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(22).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_tank", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(22).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_date", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_date", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(22).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_time", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_time", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(23) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(23).Connection = Me.Connection
            ' Command 23 is command 22 keyed by account, tank and call ID instead of date and
            ' time. It takes seven parameters: four SET values, then three WHERE values.
            Me._commandCollection(23).CommandText = "UPDATE fuel_calls SET fc_status = 7, fc_modified = 1, fc_closingInfo = ?, fc_clos" & _
                "ingDate=?, fc_invoiceNumber=?, fc_cuser = ? WHERE fc_account = ? AND fc_tank = ?" & _
                " and fc_callid = ?"
            Me._commandCollection(23).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(23).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_closingInfo", Global.System.Data.OleDb.OleDbType.WChar, 255, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_closingInfo", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(23).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_closingDate", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_closingDate", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(23).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_invoiceNumber", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_invoiceNumber", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(23).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("fc_cuser", Global.System.Data.OleDb.OleDbType.WChar, 25, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_cuser", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(23).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_account", Global.System.Data.DataRowVersion.Original, false, Nothing))
            Me._commandCollection(23).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_tank", Global.System.Data.DataRowVersion.Original, false, Nothing))
            ' This parameter fills the final ? with the call ID. With command 23 built, all 24
            ' slots of the array hold a command.
            Me._commandCollection(23).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("Original_fc_callID", Global.System.Data.OleDb.OleDbType.WChar, 255, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "fc_callID", Global.System.Data.DataRowVersion.Original, false, Nothing))
        End Sub
        
    End Class
    
End Namespace
