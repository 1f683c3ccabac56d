Namespace dataTableAdapters
    
    Partial Public Class tank_masterTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private _commandCollection() As Global.System.Data.OleDb.OleDbCommand
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand(24) {}
            Me._commandCollection(0) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT tm_account, tm_tank, tm_modified, tm_updated, tm_serial, tm_desc, tm_taxc"& _ 
                "ode, tm_lat, tm_long, tm_size, tm_kfactor, tm_lastdd, tm_nextdd, tm_lastfill, tm"& _ 
                "_nextfill, tm_driver, tm_route, tm_comment1, tm_comment2, tm_comment3, tm_commen"& _ 
                "t4, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5, tm_address1, tm_address2, tm_ci"& _ 
                "ty, tm_state, tm_zip, tm_fuel, tm_fuse, tm_dtyp, tm_full, tm_pricecode, tm_billt"& _ 
                "hru, tm_lookup, tm_owned, tm_pricetype, tm_lastgal, tm_name, tm_gascheck, tm_met"& _ 
                "er, tm_metercode, tm_montior, tm_control, tm_regserial1, tm_regserial2, tm_regse"& _ 
                "rial3, tm_regserial4, tm_regdate1, tm_regdate2, tm_regdate3, tm_regdate4, tm_ok"& _ 
                "tank, tm_datetank, tm_okpaint, tm_datepaint, tm_okgauge, tm_dategauge, tm_okfitt"& _ 
                "ings, tm_datefittings, tm_okpigtails, tm_datepigtails, tm_okrelief, tm_daterelie"& _ 
                "f, tm_okleaktest, tm_dateleaktest, tm_okanode, tm_dateanode, tm_bname, tm_dname,"& _ 
                " tm_hpread, tm_hpdate, tm_lpread, tm_lpdate, tm_contract, tm_consumptive, tm_budg"& _ 
                ", tm_ctptype, tm_regdatem1, tm_regdatem2, tm_regdatem3, tm_regdatem4, tm_days1, "& _ 
                "tm_days2, tm_memo3, tm_sTank, tm_sGauge, tm_sPaint, tm_sFittings, tm_sLeak, tm_s"& _ 
                "Pigtails, tm_sRelief, tm_sAnode, tm_termCode, tm_item FROM tank_master"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(1).Connection = Me.Connection
            Me._commandCollection(1).CommandText = "SELECT tm_billthru FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(1).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(1).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(2) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(2).Connection = Me.Connection
            Me._commandCollection(2).CommandText = "SELECT tm_bname FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(2).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(2).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(3) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(3).Connection = Me.Connection
            Me._commandCollection(3).CommandText = "SELECT tm_billthru FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(3).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(3).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(3).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(4) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(4).Connection = Me.Connection
            Me._commandCollection(4).CommandText = "DELETE FROM tank_master"
            Me._commandCollection(4).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(5) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(5).Connection = Me.Connection
            Me._commandCollection(5).CommandText = "SELECT tm_account, tm_address1, tm_address2, tm_billthru, tm_bname, tm_budg, tm_c"& _ 
                "ity, tm_comment1, tm_comment2, tm_comment3, tm_comment4, tm_consumptive, tm_cont"& _ 
                "ract, tm_control, tm_ctptype, tm_dateanode, tm_datefittings, tm_dategauge, tm_da"& _ 
                "teleaktest, tm_datepaint, tm_datepigtails, tm_daterelief, tm_datetank, tm_days1,"& _ 
                " tm_days2, tm_desc, tm_dname, tm_driver, tm_dtyp, tm_fuel, tm_full, tm_fuse, tm_g"& _ 
                "ascheck, tm_hpdate, tm_hpread, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5, tm_i"& _ 
                "tem, tm_kfactor, tm_lastdd, tm_lastfill, tm_lastgal, tm_lat, tm_long, tm_lookup,"& _ 
                " tm_lpdate, tm_lpread, tm_memo3, tm_meter, tm_metercode, tm_modified, tm_montior"& _ 
                ", tm_name, tm_nextdd, tm_nextfill, tm_okanode, tm_okfittings, tm_okgauge, tm_okl"& _ 
                "eaktest, tm_okpaint, tm_okpigtails, tm_okrelief, tm_oktank, tm_owned, tm_pricecod"& _ 
                "e, tm_pricetype, tm_regdate1, tm_regdate2, tm_regdate3, tm_regdate4, tm_regdatem"& _ 
                "1, tm_regdatem2, tm_regdatem3, tm_regdatem4, tm_regserial1, tm_regserial2, tm_re"& _ 
                "gserial3, tm_regserial4, tm_route, tm_sAnode, tm_sFittings, tm_sGauge, tm_sLeak,"& _ 
                " tm_sPaint, tm_sPigtails, tm_sRelief, tm_sTank, tm_serial, tm_size, tm_state, tm"& _ 
                "_tank, tm_taxcode, tm_termCode, tm_updated, tm_zip FROM tank_master WHERE (tm_ac"& _ 
                "count = ?) ORDER BY tm_tank"
            Me._commandCollection(5).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(5).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(6) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(6).Connection = Me.Connection
            Me._commandCollection(6).CommandText = "SELECT tm_account, tm_address1, tm_address2, tm_billthru, tm_bname, tm_budg, tm_c"& _ 
                "ity, tm_comment1, tm_comment2, tm_comment3, tm_comment4, tm_consumptive, tm_cont"& _ 
                "ract, tm_control, tm_ctptype, tm_dateanode, tm_datefittings, tm_dategauge, tm_da"& _ 
                "teleaktest, tm_datepaint, tm_datepigtails, tm_daterelief, tm_datetank, tm_days1,"& _ 
                " tm_days2, tm_desc, tm_dname, tm_driver, tm_dtyp, tm_fuel, tm_full, tm_fuse, tm_g"& _ 
                "ascheck, tm_hpdate, tm_hpread, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5, tm_i"& _ 
                "tem, tm_kfactor, tm_lastdd, tm_lastfill, tm_lastgal, tm_lat, tm_long, tm_lookup,"& _ 
                " tm_lpdate, tm_lpread, tm_memo3, tm_meter, tm_metercode, tm_modified, tm_montior"& _ 
                ", tm_name, tm_nextdd, tm_nextfill, tm_okanode, tm_okfittings, tm_okgauge, tm_okl"& _ 
                "eaktest, tm_okpaint, tm_okpigtails, tm_okrelief, tm_oktank, tm_owned, tm_pricecod"& _ 
                "e, tm_pricetype, tm_regdate1, tm_regdate2, tm_regdate3, tm_regdate4, tm_regdatem"& _ 
                "1, tm_regdatem2, tm_regdatem3, tm_regdatem4, tm_regserial1, tm_regserial2, tm_re"& _ 
                "gserial3, tm_regserial4, tm_route, tm_sAnode, tm_sFittings, tm_sGauge, tm_sLeak,"& _ 
                " tm_sPaint, tm_sPigtails, tm_sRelief, tm_sTank, tm_serial, tm_size, tm_state, tm"& _ 
                "_tank, tm_taxcode, tm_termCode, tm_updated, tm_zip FROM tank_master WHERE (tm_ac"& _ 
                "count = ?) AND (tm_tank = ?)"
            Me._commandCollection(6).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(6).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(6).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(7) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(7).Connection = Me.Connection
            Me._commandCollection(7).CommandText = "SELECT tm_account, tm_address1, tm_address2, tm_billthru, tm_bname, tm_budg, tm_c"& _ 
                "ity, tm_comment1, tm_comment2, tm_comment3, tm_comment4, tm_consumptive, tm_cont"& _ 
                "ract, tm_control, tm_ctptype, tm_dateanode, tm_datefittings, tm_dategauge, tm_da"& _ 
                "teleaktest, tm_datepaint, tm_datepigtails, tm_daterelief, tm_datetank, tm_days1,"& _ 
                " tm_days2, tm_desc, tm_dname, tm_driver, tm_dtyp, tm_fuel, tm_full, tm_fuse, tm_g"& _ 
                "ascheck, tm_hpdate, tm_hpread, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5, tm_i"& _ 
                "tem, tm_kfactor, tm_lastdd, tm_lastfill, tm_lastgal, tm_lat, tm_long, tm_lookup,"& _ 
                " tm_lpdate, tm_lpread, tm_memo3, tm_meter, tm_metercode, tm_modified, tm_montior"& _ 
                ", tm_name, tm_nextdd, tm_nextfill, tm_okanode, tm_okfittings, tm_okgauge, tm_okl"& _ 
                "eaktest, tm_okpaint, tm_okpigtails, tm_okrelief, tm_oktank, tm_owned, tm_pricecod"& _ 
                "e, tm_pricetype, tm_regdate1, tm_regdate2, tm_regdate3, tm_regdate4, tm_regdatem"& _ 
                "1, tm_regdatem2, tm_regdatem3, tm_regdatem4, tm_regserial1, tm_regserial2, tm_re"& _ 
                "gserial3, tm_regserial4, tm_route, tm_sAnode, tm_sFittings, tm_sGauge, tm_sLeak,"& _ 
                " tm_sPaint, tm_sPigtails, tm_sRelief, tm_sTank, tm_serial, tm_size, tm_state, tm"& _ 
                "_tank, tm_taxcode, tm_termCode, tm_updated, tm_zip FROM tank_master WHERE (tm_mo"& _ 
                "dified = 1)"
            Me._commandCollection(7).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(8) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(8).Connection = Me.Connection
            Me._commandCollection(8).CommandText = "SELECT tm_account, tm_address1, tm_address2, tm_billthru, tm_bname, tm_budg, tm_c"& _ 
                "ity, tm_comment1, tm_comment2, tm_comment3, tm_comment4, tm_consumptive, tm_cont"& _ 
                "ract, tm_control, tm_ctptype, tm_dateanode, tm_datefittings, tm_dategauge, tm_da"& _ 
                "teleaktest, tm_datepaint, tm_datepigtails, tm_daterelief, tm_datetank, tm_days1,"& _ 
                " tm_days2, tm_desc, tm_dname, tm_driver, tm_dtyp, tm_fuel, tm_full, tm_fuse, tm_g"& _ 
                "ascheck, tm_hpdate, tm_hpread, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5, tm_i"& _ 
                "tem, tm_kfactor, tm_lastdd, tm_lastfill, tm_lastgal, tm_lat, tm_long, tm_lookup,"& _ 
                " tm_lpdate, tm_lpread, tm_memo3, tm_meter, tm_metercode, tm_modified, tm_montior"& _ 
                ", tm_name, tm_nextdd, tm_nextfill, tm_okanode, tm_okfittings, tm_okgauge, tm_okl"& _ 
                "eaktest, tm_okpaint, tm_okpigtails, tm_okrelief, tm_oktank, tm_owned, tm_pricecod"& _ 
                "e, tm_pricetype, tm_regdate1, tm_regdate2, tm_regdate3, tm_regdate4, tm_regdatem"& _ 
                "1, tm_regdatem2, tm_regdatem3, tm_regdatem4, tm_regserial1, tm_regserial2, tm_re"& _ 
                "gserial3, tm_regserial4, tm_route, tm_sAnode, tm_sFittings, tm_sGauge, tm_sLeak,"& _ 
                " tm_sPaint, tm_sPigtails, tm_sRelief, tm_sTank, tm_serial, tm_size, tm_state, tm"& _ 
                "_tank, tm_taxcode, tm_termCode, tm_updated, tm_zip FROM tank_master WHERE (tm_ac"& _ 
                "count = ?) AND (tm_tank = ?)"
            Me._commandCollection(8).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(8).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(8).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(9) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(9).Connection = Me.Connection
            Me._commandCollection(9).CommandText = "SELECT tm_account, tm_address1, tm_address2, tm_billthru, tm_bname, tm_budg, tm_c"& _ 
                "ity, tm_comment1, tm_comment2, tm_comment3, tm_comment4, tm_consumptive, tm_cont"& _ 
                "ract, tm_control, tm_ctptype, tm_dateanode, tm_datefittings, tm_dategauge, tm_da"& _ 
                "teleaktest, tm_datepaint, tm_datepigtails, tm_daterelief, tm_datetank, tm_days1,"& _ 
                " tm_days2, tm_desc, tm_dname, tm_driver, tm_dtyp, tm_fuel, tm_full, tm_fuse, tm_g"& _ 
                "ascheck, tm_hpdate, tm_hpread, tm_ins1, tm_ins2, tm_ins3, tm_ins4, tm_ins5, tm_i"& _ 
                "tem, tm_kfactor, tm_lastdd, tm_lastfill, tm_lastgal, tm_lat, tm_long, tm_lookup,"& _ 
                " tm_lpdate, tm_lpread, tm_memo3, tm_meter, tm_metercode, tm_modified, tm_montior"& _ 
                ", tm_name, tm_nextdd, tm_nextfill, tm_okanode, tm_okfittings, tm_okgauge, tm_okl"& _ 
                "eaktest, tm_okpaint, tm_okpigtails, tm_okrelief, tm_oktank, tm_owned, tm_pricecod"& _ 
                "e, tm_pricetype, tm_regdate1, tm_regdate2, tm_regdate3, tm_regdate4, tm_regdatem"& _ 
                "1, tm_regdatem2, tm_regdatem3, tm_regdatem4, tm_regserial1, tm_regserial2, tm_re"& _ 
                "gserial3, tm_regserial4, tm_route, tm_sAnode, tm_sFittings, tm_sGauge, tm_sLeak,"& _ 
                " tm_sPaint, tm_sPigtails, tm_sRelief, tm_sTank, tm_serial, tm_size, tm_state, tm"& _ 
                "_tank, tm_taxcode, tm_termCode, tm_updated, tm_zip FROM tank_master WHERE (tm_ac"& _ 
                "count = ?) AND (tm_tank = ?) ORDER BY tm_lat, tm_long"
            Me._commandCollection(9).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(9).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(10) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(10).Connection = Me.Connection
            Me._commandCollection(10).CommandText = "SELECT tm_lastfill FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(10).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(10).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(10).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(11) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(11).Connection = Me.Connection
            Me._commandCollection(11).CommandText = "SELECT tm_nextdd FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(11).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(11).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(11).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(12) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(12).Connection = Me.Connection
            Me._commandCollection(12).CommandText = "SELECT tm_days2 FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(12).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(12).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(12).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(13) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(13).Connection = Me.Connection
            Me._commandCollection(13).CommandText = "SELECT tm_days1 FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(13).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(13).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(13).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(14) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(14).Connection = Me.Connection
            Me._commandCollection(14).CommandText = "SELECT tm_pricecode FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(14).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(14).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(14).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(15) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(15).Connection = Me.Connection
            Me._commandCollection(15).CommandText = "SELECT tm_pricetype FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(15).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(15).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(15).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(16) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(16).Connection = Me.Connection
            Me._commandCollection(16).CommandText = "SELECT tm_desc FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(16).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(16).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(16).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(17) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(17).Connection = Me.Connection
            Me._commandCollection(17).CommandText = "SELECT tm_ins1 FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(17).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(17).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(17).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(18) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(18).Connection = Me.Connection
            Me._commandCollection(18).CommandText = "SELECT tm_ins2 FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(18).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(18).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(18).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(19) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(19).Connection = Me.Connection
            Me._commandCollection(19).CommandText = "SELECT tm_ins3 FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(19).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(19).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(19).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(20) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(20).Connection = Me.Connection
            Me._commandCollection(20).CommandText = "SELECT tm_ins4 FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(20).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(20).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(20).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(21) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(21).Connection = Me.Connection
            Me._commandCollection(21).CommandText = "SELECT tm_ins5 FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(21).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(21).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(21).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(22) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(22).Connection = Me.Connection
            Me._commandCollection(22).CommandText = "SELECT tm_memo3 FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(22).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(22).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(22).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(23) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(23).Connection = Me.Connection
            Me._commandCollection(23).CommandText = "SELECT tm_serial FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(23).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(23).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(23).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(24) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(24).Connection = Me.Connection
            Me._commandCollection(24).CommandText = "SELECT tm_taxcode FROM tank_master WHERE (tm_account = ?) AND (tm_tank = ?)"
            Me._commandCollection(24).CommandType = Global.System.Data.CommandType.Text
            Me._commandCollection(24).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_account", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_account", Global.System.Data.DataRowVersion.Current, false, Nothing))
            Me._commandCollection(24).Parameters.Add(New Global.System.Data.OleDb.OleDbParameter("tm_tank", Global.System.Data.OleDb.OleDbType.[Integer], 0, Global.System.Data.ParameterDirection.Input, CType(0,Byte), CType(0,Byte), "tm_tank", Global.System.Data.DataRowVersion.Current, false, Nothing))
        End Sub
        
    End Class
    
End Namespace
