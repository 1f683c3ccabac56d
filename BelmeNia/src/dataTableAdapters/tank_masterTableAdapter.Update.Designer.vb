Option Strict Off
Option Explicit On

Namespace dataTableAdapters
    
    Partial Public Class tank_masterTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal tm_account As Integer, ByVal tm_tank As Integer, ByVal tm_modified As Global.System.Nullable(Of Integer), ByVal tm_updated As Global.System.Nullable(Of Date), ByVal tm_serial As String, ByVal tm_desc As String, ByVal tm_taxcode As String, ByVal tm_lat As Global.System.Nullable(Of Double), ByVal tm_long As Global.System.Nullable(Of Double), ByVal tm_size As Global.System.Nullable(Of Integer), ByVal tm_kfactor As Global.System.Nullable(Of Integer), ByVal tm_lastdd As Global.System.Nullable(Of Integer), ByVal tm_nextdd As Global.System.Nullable(Of Integer), ByVal tm_lastfill As Global.System.Nullable(Of Date), ByVal tm_nextfill As Global.System.Nullable(Of Date), ByVal tm_driver As Global.System.Nullable(Of Integer), ByVal tm_route As String, ByVal tm_comment1 As String, ByVal tm_comment2 As String, ByVal tm_comment3 As String, ByVal tm_comment4 As String, ByVal tm_ins1 As String, ByVal tm_ins2 As String, ByVal tm_ins3 As String, ByVal tm_ins4 As String, ByVal tm_ins5 As String, ByVal tm_address1 As String, ByVal tm_address2 As String, ByVal tm_city As String, ByVal tm_state As String, ByVal tm_zip As Global.System.Nullable(Of Integer), ByVal tm_fuel As String, ByVal tm_fuse As String, ByVal tm_dtyp As String, ByVal tm_full As Global.System.Nullable(Of Double), ByVal tm_pricecode As String, ByVal tm_billthru As Global.System.Nullable(Of Integer), ByVal tm_lookup As String, ByVal tm_owned As String, ByVal tm_pricetype As String, ByVal tm_lastgal As Global.System.Nullable(Of Double), ByVal tm_name As String, ByVal tm_gascheck As Global.System.Nullable(Of Date), ByVal tm_meter As String, ByVal tm_metercode As String, ByVal tm_montior As String, ByVal tm_control As String, ByVal tm_regserial1 As String, ByVal tm_regserial2 As String, ByVal tm_regserial3 As String, ByVal tm_regserial4 As String, ByVal tm_regdate1 As Global.System.Nullable(Of Date), ByVal tm_regdate2 As Global.System.Nullable(Of Date), ByVal tm_regdate3 As Global.System.Nullable(Of Date), ByVal tm_regdate4 As Global.System.Nullable(Of Date), ByVal tm_oktank As Boolean, ByVal tm_datetank As Global.System.Nullable(Of Date), ByVal tm_okpaint As Boolean, ByVal tm_datepaint As Global.System.Nullable(Of Date), ByVal tm_okgauge As Boolean, ByVal tm_dategauge As Global.System.Nullable(Of Date), ByVal tm_okfittings As Boolean, ByVal tm_datefittings As Global.System.Nullable(Of Date), ByVal tm_okpigtails As Boolean, ByVal tm_datepigtails As Global.System.Nullable(Of Date), ByVal tm_okrelief As Boolean, ByVal tm_daterelief As Global.System.Nullable(Of Date), ByVal tm_okleaktest As Boolean, ByVal tm_dateleaktest As Global.System.Nullable(Of Date), ByVal tm_okanode As Boolean, ByVal tm_dateanode As Global.System.Nullable(Of Date), ByVal tm_bname As String, ByVal tm_dname As String, ByVal tm_hpread As String, ByVal tm_hpdate As Global.System.Nullable(Of Date), ByVal tm_lpread As String, ByVal tm_lpdate As Global.System.Nullable(Of Date), ByVal tm_contract As Global.System.Nullable(Of Integer), ByVal tm_consumptive As Global.System.Nullable(Of Integer), ByVal tm_budg As String, ByVal tm_ctptype As String, ByVal tm_regdatem1 As Global.System.Nullable(Of Date), ByVal tm_regdatem2 As Global.System.Nullable(Of Date), ByVal tm_regdatem3 As Global.System.Nullable(Of Date), ByVal tm_regdatem4 As Global.System.Nullable(Of Date), ByVal tm_days1 As Global.System.Nullable(Of Integer), ByVal tm_days2 As Global.System.Nullable(Of Integer), ByVal tm_memo3 As String, ByVal tm_sTank As String, ByVal tm_sGauge As String, ByVal tm_sPaint As String, ByVal tm_sFittings As String, ByVal tm_sLeak As String, ByVal tm_sPigtails As String, ByVal tm_sRelief As String, ByVal tm_sAnode As String, ByVal tm_termCode As Global.System.Nullable(Of Integer), ByVal tm_item As String, ByVal Original_tm_account As Integer, ByVal Original_tm_tank As Integer, ByVal Original_tm_modified As Global.System.Nullable(Of Integer), ByVal Original_tm_updated As Global.System.Nullable(Of Date), ByVal Original_tm_serial As String, ByVal Original_tm_desc As String, ByVal Original_tm_taxcode As String, ByVal Original_tm_lat As Global.System.Nullable(Of Double), ByVal Original_tm_long As Global.System.Nullable(Of Double), ByVal Original_tm_size As Global.System.Nullable(Of Integer), ByVal Original_tm_kfactor As Global.System.Nullable(Of Integer), ByVal Original_tm_lastdd As Global.System.Nullable(Of Integer), ByVal Original_tm_nextdd As Global.System.Nullable(Of Integer), ByVal Original_tm_lastfill As Global.System.Nullable(Of Date), ByVal Original_tm_nextfill As Global.System.Nullable(Of Date), ByVal Original_tm_driver As Global.System.Nullable(Of Integer), ByVal Original_tm_route As String, ByVal Original_tm_comment1 As String, ByVal Original_tm_comment2 As String, ByVal Original_tm_comment3 As String, ByVal Original_tm_comment4 As String, ByVal Original_tm_ins1 As String, ByVal Original_tm_ins2 As String, ByVal Original_tm_ins3 As String, ByVal Original_tm_ins4 As String, ByVal Original_tm_ins5 As String, ByVal Original_tm_address1 As String, ByVal Original_tm_address2 As String, ByVal Original_tm_city As String, ByVal Original_tm_state As String, ByVal Original_tm_zip As Global.System.Nullable(Of Integer), ByVal Original_tm_fuel As String, ByVal Original_tm_fuse As String, ByVal Original_tm_dtyp As String, ByVal Original_tm_full As Global.System.Nullable(Of Double), ByVal Original_tm_pricecode As String, ByVal Original_tm_billthru As Global.System.Nullable(Of Integer), ByVal Original_tm_lookup As String, ByVal Original_tm_owned As String, ByVal Original_tm_pricetype As String, ByVal Original_tm_lastgal As Global.System.Nullable(Of Double), ByVal Original_tm_name As String, ByVal Original_tm_gascheck As Global.System.Nullable(Of Date), ByVal Original_tm_meter As String, ByVal Original_tm_metercode As String, ByVal Original_tm_montior As String, ByVal Original_tm_control As String, ByVal Original_tm_regserial1 As String, ByVal Original_tm_regserial2 As String, ByVal Original_tm_regserial3 As String, ByVal Original_tm_regserial4 As String, ByVal Original_tm_regdate1 As Global.System.Nullable(Of Date), ByVal Original_tm_regdate2 As Global.System.Nullable(Of Date), ByVal Original_tm_regdate3 As Global.System.Nullable(Of Date), ByVal Original_tm_regdate4 As Global.System.Nullable(Of Date), ByVal Original_tm_oktank As Boolean, ByVal Original_tm_datetank As Global.System.Nullable(Of Date), ByVal Original_tm_okpaint As Boolean, ByVal Original_tm_datepaint As Global.System.Nullable(Of Date), ByVal Original_tm_okgauge As Boolean, ByVal Original_tm_dategauge As Global.System.Nullable(Of Date), ByVal Original_tm_okfittings As Boolean, ByVal Original_tm_datefittings As Global.System.Nullable(Of Date), ByVal Original_tm_okpigtails As Boolean, ByVal Original_tm_datepigtails As Global.System.Nullable(Of Date), ByVal Original_tm_okrelief As Boolean, ByVal Original_tm_daterelief As Global.System.Nullable(Of Date), ByVal Original_tm_okleaktest As Boolean, ByVal Original_tm_dateleaktest As Global.System.Nullable(Of Date), ByVal Original_tm_okanode As Boolean, ByVal Original_tm_dateanode As Global.System.Nullable(Of Date), ByVal Original_tm_bname As String, ByVal Original_tm_dname As String, ByVal Original_tm_hpread As String, ByVal Original_tm_hpdate As Global.System.Nullable(Of Date), ByVal Original_tm_lpread As String, ByVal Original_tm_lpdate As Global.System.Nullable(Of Date), ByVal Original_tm_contract As Global.System.Nullable(Of Integer), ByVal Original_tm_consumptive As Global.System.Nullable(Of Integer), ByVal Original_tm_budg As String, ByVal Original_tm_ctptype As String, ByVal Original_tm_regdatem1 As Global.System.Nullable(Of Date), ByVal Original_tm_regdatem2 As Global.System.Nullable(Of Date), ByVal Original_tm_regdatem3 As Global.System.Nullable(Of Date), ByVal Original_tm_regdatem4 As Global.System.Nullable(Of Date), ByVal Original_tm_days1 As Global.System.Nullable(Of Integer), ByVal Original_tm_days2 As Global.System.Nullable(Of Integer), ByVal Original_tm_memo3 As String, ByVal Original_tm_sTank As String, ByVal Original_tm_sGauge As String, ByVal Original_tm_sPaint As String, ByVal Original_tm_sFittings As String, ByVal Original_tm_sLeak As String, ByVal Original_tm_sPigtails As String, ByVal Original_tm_sRelief As String, ByVal Original_tm_sAnode As String, ByVal Original_tm_termCode As Global.System.Nullable(Of Integer), ByVal Original_tm_item As String) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(tm_account,Integer)
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(tm_tank,Integer)
            If (tm_modified.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(tm_modified.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (tm_updated.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(tm_updated.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = Global.System.DBNull.Value
            End If
            If (tm_serial Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(tm_serial,String)
            End If
            If (tm_desc Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(tm_desc,String)
            End If
            If (tm_taxcode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(tm_taxcode,String)
            End If
            If (tm_lat.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(tm_lat.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = Global.System.DBNull.Value
            End If
            If (tm_long.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(tm_long.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = Global.System.DBNull.Value
            End If
            If (tm_size.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(tm_size.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = Global.System.DBNull.Value
            End If
            If (tm_kfactor.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(tm_kfactor.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = Global.System.DBNull.Value
            End If
            If (tm_lastdd.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(tm_lastdd.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = Global.System.DBNull.Value
            End If
            If (tm_nextdd.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(tm_nextdd.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = Global.System.DBNull.Value
            End If
            If (tm_lastfill.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(tm_lastfill.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            If (tm_nextfill.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(tm_nextfill.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = Global.System.DBNull.Value
            End If
            If (tm_driver.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(tm_driver.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(15).Value = Global.System.DBNull.Value
            End If
            If (tm_route Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(16).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(tm_route,String)
            End If
            If (tm_comment1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(tm_comment1,String)
            End If
            If (tm_comment2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(18).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(tm_comment2,String)
            End If
            If (tm_comment3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(19).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(19).Value = CType(tm_comment3,String)
            End If
            If (tm_comment4 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(20).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(tm_comment4,String)
            End If
            If (tm_ins1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(21).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(21).Value = CType(tm_ins1,String)
            End If
            If (tm_ins2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(22).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(22).Value = CType(tm_ins2,String)
            End If
            If (tm_ins3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(23).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(23).Value = CType(tm_ins3,String)
            End If
            If (tm_ins4 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(24).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(tm_ins4,String)
            End If
            If (tm_ins5 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(25).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(25).Value = CType(tm_ins5,String)
            End If
            If (tm_address1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(26).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(26).Value = CType(tm_address1,String)
            End If
            If (tm_address2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(27).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(27).Value = CType(tm_address2,String)
            End If
            If (tm_city Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(28).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(28).Value = CType(tm_city,String)
            End If
            If (tm_state Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(29).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(29).Value = CType(tm_state,String)
            End If
            If (tm_zip.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(30).Value = CType(tm_zip.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(30).Value = Global.System.DBNull.Value
            End If
            If (tm_fuel Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(31).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(31).Value = CType(tm_fuel,String)
            End If
            If (tm_fuse Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(32).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(32).Value = CType(tm_fuse,String)
            End If
            If (tm_dtyp Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(33).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(33).Value = CType(tm_dtyp,String)
            End If
            If (tm_full.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(34).Value = CType(tm_full.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(34).Value = Global.System.DBNull.Value
            End If
            If (tm_pricecode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(35).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(35).Value = CType(tm_pricecode,String)
            End If
            If (tm_billthru.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(36).Value = CType(tm_billthru.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(36).Value = Global.System.DBNull.Value
            End If
            If (tm_lookup Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(37).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(37).Value = CType(tm_lookup,String)
            End If
            If (tm_owned Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(38).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(38).Value = CType(tm_owned,String)
            End If
            If (tm_pricetype Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(39).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(39).Value = CType(tm_pricetype,String)
            End If
            If (tm_lastgal.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(40).Value = CType(tm_lastgal.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(40).Value = Global.System.DBNull.Value
            End If
            If (tm_name Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(41).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(41).Value = CType(tm_name,String)
            End If
            If (tm_gascheck.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(42).Value = CType(tm_gascheck.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(42).Value = Global.System.DBNull.Value
            End If
            If (tm_meter Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(43).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(43).Value = CType(tm_meter,String)
            End If
            If (tm_metercode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(44).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(44).Value = CType(tm_metercode,String)
            End If
            If (tm_montior Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(45).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(45).Value = CType(tm_montior,String)
            End If
            If (tm_control Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(46).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(46).Value = CType(tm_control,String)
            End If
            If (tm_regserial1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(47).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(47).Value = CType(tm_regserial1,String)
            End If
            If (tm_regserial2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(48).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(48).Value = CType(tm_regserial2,String)
            End If
            If (tm_regserial3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(49).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(49).Value = CType(tm_regserial3,String)
            End If
            If (tm_regserial4 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(50).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(50).Value = CType(tm_regserial4,String)
            End If
            If (tm_regdate1.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(51).Value = CType(tm_regdate1.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(51).Value = Global.System.DBNull.Value
            End If
            If (tm_regdate2.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(52).Value = CType(tm_regdate2.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(52).Value = Global.System.DBNull.Value
            End If
            If (tm_regdate3.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(53).Value = CType(tm_regdate3.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(53).Value = Global.System.DBNull.Value
            End If
            If (tm_regdate4.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(54).Value = CType(tm_regdate4.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(54).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(55).Value = CType(tm_oktank,Boolean)
            If (tm_datetank.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(56).Value = CType(tm_datetank.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(56).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(57).Value = CType(tm_okpaint,Boolean)
            If (tm_datepaint.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(58).Value = CType(tm_datepaint.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(58).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(59).Value = CType(tm_okgauge,Boolean)
            If (tm_dategauge.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(60).Value = CType(tm_dategauge.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(60).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(61).Value = CType(tm_okfittings,Boolean)
            If (tm_datefittings.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(62).Value = CType(tm_datefittings.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(62).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(63).Value = CType(tm_okpigtails,Boolean)
            If (tm_datepigtails.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(64).Value = CType(tm_datepigtails.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(64).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(65).Value = CType(tm_okrelief,Boolean)
            If (tm_daterelief.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(66).Value = CType(tm_daterelief.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(66).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(67).Value = CType(tm_okleaktest,Boolean)
            If (tm_dateleaktest.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(68).Value = CType(tm_dateleaktest.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(68).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(69).Value = CType(tm_okanode,Boolean)
            If (tm_dateanode.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(70).Value = CType(tm_dateanode.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(70).Value = Global.System.DBNull.Value
            End If
            If (tm_bname Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(71).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(71).Value = CType(tm_bname,String)
            End If
            If (tm_dname Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(72).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(72).Value = CType(tm_dname,String)
            End If
            If (tm_hpread Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(73).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(73).Value = CType(tm_hpread,String)
            End If
            If (tm_hpdate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(74).Value = CType(tm_hpdate.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(74).Value = Global.System.DBNull.Value
            End If
            If (tm_lpread Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(75).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(75).Value = CType(tm_lpread,String)
            End If
            If (tm_lpdate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(76).Value = CType(tm_lpdate.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(76).Value = Global.System.DBNull.Value
            End If
            If (tm_contract.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(77).Value = CType(tm_contract.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(77).Value = Global.System.DBNull.Value
            End If
            If (tm_consumptive.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(78).Value = CType(tm_consumptive.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(78).Value = Global.System.DBNull.Value
            End If
            If (tm_budg Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(79).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(79).Value = CType(tm_budg,String)
            End If
            If (tm_ctptype Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(80).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(80).Value = CType(tm_ctptype,String)
            End If
            If (tm_regdatem1.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(81).Value = CType(tm_regdatem1.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(81).Value = Global.System.DBNull.Value
            End If
            If (tm_regdatem2.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(82).Value = CType(tm_regdatem2.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(82).Value = Global.System.DBNull.Value
            End If
            If (tm_regdatem3.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(83).Value = CType(tm_regdatem3.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(83).Value = Global.System.DBNull.Value
            End If
            If (tm_regdatem4.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(84).Value = CType(tm_regdatem4.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(84).Value = Global.System.DBNull.Value
            End If
            If (tm_days1.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(85).Value = CType(tm_days1.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(85).Value = Global.System.DBNull.Value
            End If
            If (tm_days2.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(86).Value = CType(tm_days2.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(86).Value = Global.System.DBNull.Value
            End If
            If (tm_memo3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(87).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(87).Value = CType(tm_memo3,String)
            End If
            If (tm_sTank Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(88).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(88).Value = CType(tm_sTank,String)
            End If
            If (tm_sGauge Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(89).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(89).Value = CType(tm_sGauge,String)
            End If
            If (tm_sPaint Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(90).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(90).Value = CType(tm_sPaint,String)
            End If
            If (tm_sFittings Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(91).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(91).Value = CType(tm_sFittings,String)
            End If
            If (tm_sLeak Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(92).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(92).Value = CType(tm_sLeak,String)
            End If
            If (tm_sPigtails Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(93).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(93).Value = CType(tm_sPigtails,String)
            End If
            If (tm_sRelief Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(94).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(94).Value = CType(tm_sRelief,String)
            End If
            If (tm_sAnode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(95).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(95).Value = CType(tm_sAnode,String)
            End If
            If (tm_termCode.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(96).Value = CType(tm_termCode.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(96).Value = Global.System.DBNull.Value
            End If
            If (tm_item Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(97).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(97).Value = CType(tm_item,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(98).Value = CType(Original_tm_account,Integer)
            Me.Adapter.UpdateCommand.Parameters(99).Value = CType(Original_tm_tank,Integer)
            If (Original_tm_modified.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(100).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(101).Value = CType(Original_tm_modified.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(100).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(101).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_updated.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(102).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(103).Value = CType(Original_tm_updated.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(102).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(103).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_serial Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(104).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(105).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(104).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(105).Value = CType(Original_tm_serial,String)
            End If
            If (Original_tm_desc Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(106).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(107).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(106).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(107).Value = CType(Original_tm_desc,String)
            End If
            If (Original_tm_taxcode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(108).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(109).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(108).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(109).Value = CType(Original_tm_taxcode,String)
            End If
            If (Original_tm_lat.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(110).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(111).Value = CType(Original_tm_lat.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(110).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(111).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_long.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(112).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(113).Value = CType(Original_tm_long.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(112).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(113).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_size.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(114).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(115).Value = CType(Original_tm_size.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(114).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(115).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_kfactor.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(116).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(117).Value = CType(Original_tm_kfactor.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(116).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(117).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_lastdd.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(118).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(119).Value = CType(Original_tm_lastdd.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(118).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(119).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_nextdd.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(120).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(121).Value = CType(Original_tm_nextdd.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(120).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(121).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_lastfill.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(122).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(123).Value = CType(Original_tm_lastfill.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(122).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(123).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_nextfill.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(124).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(125).Value = CType(Original_tm_nextfill.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(124).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(125).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_driver.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(126).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(127).Value = CType(Original_tm_driver.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(126).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(127).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_route Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(128).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(129).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(128).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(129).Value = CType(Original_tm_route,String)
            End If
            If (Original_tm_comment1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(130).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(131).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(130).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(131).Value = CType(Original_tm_comment1,String)
            End If
            If (Original_tm_comment2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(132).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(133).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(132).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(133).Value = CType(Original_tm_comment2,String)
            End If
            If (Original_tm_comment3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(134).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(135).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(134).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(135).Value = CType(Original_tm_comment3,String)
            End If
            If (Original_tm_comment4 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(136).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(137).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(136).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(137).Value = CType(Original_tm_comment4,String)
            End If
            If (Original_tm_ins1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(138).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(139).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(138).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(139).Value = CType(Original_tm_ins1,String)
            End If
            If (Original_tm_ins2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(140).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(141).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(140).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(141).Value = CType(Original_tm_ins2,String)
            End If
            If (Original_tm_ins3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(142).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(143).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(142).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(143).Value = CType(Original_tm_ins3,String)
            End If
            If (Original_tm_ins4 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(144).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(145).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(144).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(145).Value = CType(Original_tm_ins4,String)
            End If
            If (Original_tm_ins5 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(146).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(147).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(146).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(147).Value = CType(Original_tm_ins5,String)
            End If
            If (Original_tm_address1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(148).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(149).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(148).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(149).Value = CType(Original_tm_address1,String)
            End If
            If (Original_tm_address2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(150).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(151).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(150).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(151).Value = CType(Original_tm_address2,String)
            End If
            If (Original_tm_city Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(152).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(153).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(152).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(153).Value = CType(Original_tm_city,String)
            End If
            If (Original_tm_state Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(154).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(155).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(154).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(155).Value = CType(Original_tm_state,String)
            End If
            If (Original_tm_zip.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(156).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(157).Value = CType(Original_tm_zip.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(156).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(157).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_fuel Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(158).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(159).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(158).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(159).Value = CType(Original_tm_fuel,String)
            End If
            If (Original_tm_fuse Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(160).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(161).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(160).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(161).Value = CType(Original_tm_fuse,String)
            End If
            If (Original_tm_dtyp Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(162).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(163).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(162).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(163).Value = CType(Original_tm_dtyp,String)
            End If
            If (Original_tm_full.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(164).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(165).Value = CType(Original_tm_full.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(164).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(165).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_pricecode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(166).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(167).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(166).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(167).Value = CType(Original_tm_pricecode,String)
            End If
            If (Original_tm_billthru.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(168).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(169).Value = CType(Original_tm_billthru.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(168).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(169).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_lookup Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(170).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(171).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(170).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(171).Value = CType(Original_tm_lookup,String)
            End If
            If (Original_tm_owned Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(172).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(173).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(172).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(173).Value = CType(Original_tm_owned,String)
            End If
            If (Original_tm_pricetype Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(174).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(175).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(174).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(175).Value = CType(Original_tm_pricetype,String)
            End If
            If (Original_tm_lastgal.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(176).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(177).Value = CType(Original_tm_lastgal.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(176).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(177).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_name Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(178).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(179).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(178).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(179).Value = CType(Original_tm_name,String)
            End If
            If (Original_tm_gascheck.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(180).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(181).Value = CType(Original_tm_gascheck.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(180).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(181).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_meter Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(182).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(183).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(182).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(183).Value = CType(Original_tm_meter,String)
            End If
            If (Original_tm_metercode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(184).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(185).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(184).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(185).Value = CType(Original_tm_metercode,String)
            End If
            If (Original_tm_montior Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(186).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(187).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(186).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(187).Value = CType(Original_tm_montior,String)
            End If
            If (Original_tm_control Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(188).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(189).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(188).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(189).Value = CType(Original_tm_control,String)
            End If
            If (Original_tm_regserial1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(190).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(191).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(190).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(191).Value = CType(Original_tm_regserial1,String)
            End If
            If (Original_tm_regserial2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(192).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(193).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(192).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(193).Value = CType(Original_tm_regserial2,String)
            End If
            If (Original_tm_regserial3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(194).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(195).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(194).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(195).Value = CType(Original_tm_regserial3,String)
            End If
            If (Original_tm_regserial4 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(196).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(197).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(196).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(197).Value = CType(Original_tm_regserial4,String)
            End If
            If (Original_tm_regdate1.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(198).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(199).Value = CType(Original_tm_regdate1.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(198).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(199).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_regdate2.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(200).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(201).Value = CType(Original_tm_regdate2.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(200).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(201).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_regdate3.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(202).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(203).Value = CType(Original_tm_regdate3.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(202).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(203).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_regdate4.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(204).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(205).Value = CType(Original_tm_regdate4.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(204).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(205).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(206).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(207).Value = CType(Original_tm_oktank,Boolean)
            If (Original_tm_datetank.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(208).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(209).Value = CType(Original_tm_datetank.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(208).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(209).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(210).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(211).Value = CType(Original_tm_okpaint,Boolean)
            If (Original_tm_datepaint.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(212).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(213).Value = CType(Original_tm_datepaint.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(212).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(213).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(214).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(215).Value = CType(Original_tm_okgauge,Boolean)
            If (Original_tm_dategauge.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(216).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(217).Value = CType(Original_tm_dategauge.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(216).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(217).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(218).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(219).Value = CType(Original_tm_okfittings,Boolean)
            If (Original_tm_datefittings.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(220).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(221).Value = CType(Original_tm_datefittings.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(220).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(221).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(222).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(223).Value = CType(Original_tm_okpigtails,Boolean)
            If (Original_tm_datepigtails.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(224).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(225).Value = CType(Original_tm_datepigtails.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(224).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(225).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(226).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(227).Value = CType(Original_tm_okrelief,Boolean)
            If (Original_tm_daterelief.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(228).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(229).Value = CType(Original_tm_daterelief.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(228).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(229).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(230).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(231).Value = CType(Original_tm_okleaktest,Boolean)
            If (Original_tm_dateleaktest.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(232).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(233).Value = CType(Original_tm_dateleaktest.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(232).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(233).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(234).Value = CType(0,Object)
            Me.Adapter.UpdateCommand.Parameters(235).Value = CType(Original_tm_okanode,Boolean)
            If (Original_tm_dateanode.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(236).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(237).Value = CType(Original_tm_dateanode.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(236).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(237).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_bname Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(238).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(239).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(238).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(239).Value = CType(Original_tm_bname,String)
            End If
            If (Original_tm_dname Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(240).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(241).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(240).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(241).Value = CType(Original_tm_dname,String)
            End If
            If (Original_tm_hpread Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(242).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(243).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(242).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(243).Value = CType(Original_tm_hpread,String)
            End If
            If (Original_tm_hpdate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(244).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(245).Value = CType(Original_tm_hpdate.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(244).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(245).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_lpread Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(246).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(247).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(246).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(247).Value = CType(Original_tm_lpread,String)
            End If
            If (Original_tm_lpdate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(248).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(249).Value = CType(Original_tm_lpdate.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(248).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(249).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_contract.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(250).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(251).Value = CType(Original_tm_contract.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(250).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(251).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_consumptive.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(252).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(253).Value = CType(Original_tm_consumptive.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(252).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(253).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_budg Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(254).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(255).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(254).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(255).Value = CType(Original_tm_budg,String)
            End If
            If (Original_tm_ctptype Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(256).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(257).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(256).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(257).Value = CType(Original_tm_ctptype,String)
            End If
            If (Original_tm_regdatem1.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(258).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(259).Value = CType(Original_tm_regdatem1.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(258).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(259).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_regdatem2.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(260).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(261).Value = CType(Original_tm_regdatem2.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(260).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(261).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_regdatem3.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(262).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(263).Value = CType(Original_tm_regdatem3.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(262).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(263).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_regdatem4.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(264).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(265).Value = CType(Original_tm_regdatem4.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(264).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(265).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_days1.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(266).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(267).Value = CType(Original_tm_days1.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(266).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(267).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_days2.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(268).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(269).Value = CType(Original_tm_days2.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(268).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(269).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_memo3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(270).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(271).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(270).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(271).Value = CType(Original_tm_memo3,String)
            End If
            If (Original_tm_sTank Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(272).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(273).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(272).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(273).Value = CType(Original_tm_sTank,String)
            End If
            If (Original_tm_sGauge Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(274).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(275).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(274).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(275).Value = CType(Original_tm_sGauge,String)
            End If
            If (Original_tm_sPaint Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(276).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(277).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(276).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(277).Value = CType(Original_tm_sPaint,String)
            End If
            If (Original_tm_sFittings Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(278).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(279).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(278).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(279).Value = CType(Original_tm_sFittings,String)
            End If
            If (Original_tm_sLeak Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(280).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(281).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(280).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(281).Value = CType(Original_tm_sLeak,String)
            End If
            If (Original_tm_sPigtails Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(282).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(283).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(282).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(283).Value = CType(Original_tm_sPigtails,String)
            End If
            If (Original_tm_sRelief Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(284).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(285).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(284).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(285).Value = CType(Original_tm_sRelief,String)
            End If
            If (Original_tm_sAnode Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(286).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(287).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(286).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(287).Value = CType(Original_tm_sAnode,String)
            End If
            If (Original_tm_termCode.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(288).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(289).Value = CType(Original_tm_termCode.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(288).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(289).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_item Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(290).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(291).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(290).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(291).Value = CType(Original_tm_item,String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close
                End If
            End Try
        End Function
    End Class
    
End Namespace
