Option Strict Off
Option Explicit On

Namespace dataTableAdapters
    
    Partial Public Class tank_masterTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal tm_account As Integer, ByVal tm_tank As Integer, ByVal tm_modified As Global.System.Nullable(Of Integer), ByVal tm_updated As Global.System.Nullable(Of Date), ByVal tm_serial As String, ByVal tm_desc As String, ByVal tm_taxcode As String, ByVal tm_lat As Global.System.Nullable(Of Double), ByVal tm_long As Global.System.Nullable(Of Double), ByVal tm_size As Global.System.Nullable(Of Integer), ByVal tm_kfactor As Global.System.Nullable(Of Integer), ByVal tm_lastdd As Global.System.Nullable(Of Integer), ByVal tm_nextdd As Global.System.Nullable(Of Integer), ByVal tm_lastfill As Global.System.Nullable(Of Date), ByVal tm_nextfill As Global.System.Nullable(Of Date), ByVal tm_driver As Global.System.Nullable(Of Integer), ByVal tm_route As String, ByVal tm_comment1 As String, ByVal tm_comment2 As String, ByVal tm_comment3 As String, ByVal tm_comment4 As String, ByVal tm_ins1 As String, ByVal tm_ins2 As String, ByVal tm_ins3 As String, ByVal tm_ins4 As String, ByVal tm_ins5 As String, ByVal tm_address1 As String, ByVal tm_address2 As String, ByVal tm_city As String, ByVal tm_state As String, ByVal tm_zip As Global.System.Nullable(Of Integer), ByVal tm_fuel As String, ByVal tm_fuse As String, ByVal tm_dtyp As String, ByVal tm_full As Global.System.Nullable(Of Double), ByVal tm_pricecode As String, ByVal tm_billthru As Global.System.Nullable(Of Integer), ByVal tm_lookup As String, ByVal tm_owned As String, ByVal tm_pricetype As String, ByVal tm_lastgal As Global.System.Nullable(Of Double), ByVal tm_name As String, ByVal tm_gascheck As Global.System.Nullable(Of Date), ByVal tm_meter As String, ByVal tm_metercode As String, ByVal tm_montior As String, ByVal tm_control As String, ByVal tm_regserial1 As String, ByVal tm_regserial2 As String, ByVal tm_regserial3 As String, ByVal tm_regserial4 As String, ByVal tm_regdate1 As Global.System.Nullable(Of Date), ByVal tm_regdate2 As Global.System.Nullable(Of Date), ByVal tm_regdate3 As Global.System.Nullable(Of Date), ByVal tm_regdate4 As Global.System.Nullable(Of Date), ByVal tm_oktank As Boolean, ByVal tm_datetank As Global.System.Nullable(Of Date), ByVal tm_okpaint As Boolean, ByVal tm_datepaint As Global.System.Nullable(Of Date), ByVal tm_okgauge As Boolean, ByVal tm_dategauge As Global.System.Nullable(Of Date), ByVal tm_okfittings As Boolean, ByVal tm_datefittings As Global.System.Nullable(Of Date), ByVal tm_okpigtails As Boolean, ByVal tm_datepigtails As Global.System.Nullable(Of Date), ByVal tm_okrelief As Boolean, ByVal tm_daterelief As Global.System.Nullable(Of Date), ByVal tm_okleaktest As Boolean, ByVal tm_dateleaktest As Global.System.Nullable(Of Date), ByVal tm_okanode As Boolean, ByVal tm_dateanode As Global.System.Nullable(Of Date), ByVal tm_bname As String, ByVal tm_dname As String, ByVal tm_hpread As String, ByVal tm_hpdate As Global.System.Nullable(Of Date), ByVal tm_lpread As String, ByVal tm_lpdate As Global.System.Nullable(Of Date), ByVal tm_contract As Global.System.Nullable(Of Integer), ByVal tm_consumptive As Global.System.Nullable(Of Integer), ByVal tm_budg As String, ByVal tm_ctptype As String, ByVal tm_regdatem1 As Global.System.Nullable(Of Date), ByVal tm_regdatem2 As Global.System.Nullable(Of Date), ByVal tm_regdatem3 As Global.System.Nullable(Of Date), ByVal tm_regdatem4 As Global.System.Nullable(Of Date), ByVal tm_days1 As Global.System.Nullable(Of Integer), ByVal tm_days2 As Global.System.Nullable(Of Integer), ByVal tm_memo3 As String, ByVal tm_sTank As String, ByVal tm_sGauge As String, ByVal tm_sPaint As String, ByVal tm_sFittings As String, ByVal tm_sLeak As String, ByVal tm_sPigtails As String, ByVal tm_sRelief As String, ByVal tm_sAnode As String, ByVal tm_termCode As Global.System.Nullable(Of Integer), ByVal tm_item As String) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(tm_account,Integer)
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(tm_tank,Integer)
            If (tm_modified.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(tm_modified.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (tm_updated.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(tm_updated.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = Global.System.DBNull.Value
            End If
            If (tm_serial Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(tm_serial,String)
            End If
            If (tm_desc Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(tm_desc,String)
            End If
            If (tm_taxcode Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(tm_taxcode,String)
            End If
            If (tm_lat.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(tm_lat.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = Global.System.DBNull.Value
            End If
            If (tm_long.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(tm_long.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = Global.System.DBNull.Value
            End If
            If (tm_size.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(tm_size.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = Global.System.DBNull.Value
            End If
            If (tm_kfactor.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(10).Value = CType(tm_kfactor.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(10).Value = Global.System.DBNull.Value
            End If
            If (tm_lastdd.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(11).Value = CType(tm_lastdd.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(11).Value = Global.System.DBNull.Value
            End If
            If (tm_nextdd.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(12).Value = CType(tm_nextdd.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(12).Value = Global.System.DBNull.Value
            End If
            If (tm_lastfill.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(13).Value = CType(tm_lastfill.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            If (tm_nextfill.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(14).Value = CType(tm_nextfill.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(14).Value = Global.System.DBNull.Value
            End If
            If (tm_driver.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(15).Value = CType(tm_driver.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(15).Value = Global.System.DBNull.Value
            End If
            If (tm_route Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(16).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(16).Value = CType(tm_route,String)
            End If
            If (tm_comment1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(17).Value = CType(tm_comment1,String)
            End If
            If (tm_comment2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(18).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(18).Value = CType(tm_comment2,String)
            End If
            If (tm_comment3 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(19).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(19).Value = CType(tm_comment3,String)
            End If
            If (tm_comment4 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(20).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(20).Value = CType(tm_comment4,String)
            End If
            If (tm_ins1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(21).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(21).Value = CType(tm_ins1,String)
            End If
            If (tm_ins2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(22).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(22).Value = CType(tm_ins2,String)
            End If
            If (tm_ins3 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(23).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(23).Value = CType(tm_ins3,String)
            End If
            If (tm_ins4 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(24).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(24).Value = CType(tm_ins4,String)
            End If
            If (tm_ins5 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(25).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(25).Value = CType(tm_ins5,String)
            End If
            If (tm_address1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(26).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(26).Value = CType(tm_address1,String)
            End If
            If (tm_address2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(27).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(27).Value = CType(tm_address2,String)
            End If
            If (tm_city Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(28).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(28).Value = CType(tm_city,String)
            End If
            If (tm_state Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(29).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(29).Value = CType(tm_state,String)
            End If
            If (tm_zip.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(30).Value = CType(tm_zip.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(30).Value = Global.System.DBNull.Value
            End If
            If (tm_fuel Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(31).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(31).Value = CType(tm_fuel,String)
            End If
            If (tm_fuse Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(32).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(32).Value = CType(tm_fuse,String)
            End If
            If (tm_dtyp Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(33).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(33).Value = CType(tm_dtyp,String)
            End If
            If (tm_full.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(34).Value = CType(tm_full.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(34).Value = Global.System.DBNull.Value
            End If
            If (tm_pricecode Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(35).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(35).Value = CType(tm_pricecode,String)
            End If
            If (tm_billthru.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(36).Value = CType(tm_billthru.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(36).Value = Global.System.DBNull.Value
            End If
            If (tm_lookup Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(37).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(37).Value = CType(tm_lookup,String)
            End If
            If (tm_owned Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(38).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(38).Value = CType(tm_owned,String)
            End If
            If (tm_pricetype Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(39).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(39).Value = CType(tm_pricetype,String)
            End If
            If (tm_lastgal.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(40).Value = CType(tm_lastgal.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(40).Value = Global.System.DBNull.Value
            End If
            If (tm_name Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(41).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(41).Value = CType(tm_name,String)
            End If
            If (tm_gascheck.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(42).Value = CType(tm_gascheck.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(42).Value = Global.System.DBNull.Value
            End If
            If (tm_meter Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(43).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(43).Value = CType(tm_meter,String)
            End If
            If (tm_metercode Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(44).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(44).Value = CType(tm_metercode,String)
            End If
            If (tm_montior Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(45).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(45).Value = CType(tm_montior,String)
            End If
            If (tm_control Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(46).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(46).Value = CType(tm_control,String)
            End If
            If (tm_regserial1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(47).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(47).Value = CType(tm_regserial1,String)
            End If
            If (tm_regserial2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(48).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(48).Value = CType(tm_regserial2,String)
            End If
            If (tm_regserial3 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(49).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(49).Value = CType(tm_regserial3,String)
            End If
            If (tm_regserial4 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(50).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(50).Value = CType(tm_regserial4,String)
            End If
            If (tm_regdate1.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(51).Value = CType(tm_regdate1.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(51).Value = Global.System.DBNull.Value
            End If
            If (tm_regdate2.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(52).Value = CType(tm_regdate2.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(52).Value = Global.System.DBNull.Value
            End If
            If (tm_regdate3.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(53).Value = CType(tm_regdate3.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(53).Value = Global.System.DBNull.Value
            End If
            If (tm_regdate4.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(54).Value = CType(tm_regdate4.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(54).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(55).Value = CType(tm_oktank,Boolean)
            If (tm_datetank.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(56).Value = CType(tm_datetank.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(56).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(57).Value = CType(tm_okpaint,Boolean)
            If (tm_datepaint.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(58).Value = CType(tm_datepaint.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(58).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(59).Value = CType(tm_okgauge,Boolean)
            If (tm_dategauge.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(60).Value = CType(tm_dategauge.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(60).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(61).Value = CType(tm_okfittings,Boolean)
            If (tm_datefittings.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(62).Value = CType(tm_datefittings.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(62).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(63).Value = CType(tm_okpigtails,Boolean)
            If (tm_datepigtails.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(64).Value = CType(tm_datepigtails.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(64).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(65).Value = CType(tm_okrelief,Boolean)
            If (tm_daterelief.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(66).Value = CType(tm_daterelief.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(66).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(67).Value = CType(tm_okleaktest,Boolean)
            If (tm_dateleaktest.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(68).Value = CType(tm_dateleaktest.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(68).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.InsertCommand.Parameters(69).Value = CType(tm_okanode,Boolean)
            If (tm_dateanode.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(70).Value = CType(tm_dateanode.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(70).Value = Global.System.DBNull.Value
            End If
            If (tm_bname Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(71).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(71).Value = CType(tm_bname,String)
            End If
            If (tm_dname Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(72).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(72).Value = CType(tm_dname,String)
            End If
            If (tm_hpread Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(73).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(73).Value = CType(tm_hpread,String)
            End If
            If (tm_hpdate.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(74).Value = CType(tm_hpdate.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(74).Value = Global.System.DBNull.Value
            End If
            If (tm_lpread Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(75).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(75).Value = CType(tm_lpread,String)
            End If
            If (tm_lpdate.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(76).Value = CType(tm_lpdate.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(76).Value = Global.System.DBNull.Value
            End If
            If (tm_contract.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(77).Value = CType(tm_contract.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(77).Value = Global.System.DBNull.Value
            End If
            If (tm_consumptive.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(78).Value = CType(tm_consumptive.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(78).Value = Global.System.DBNull.Value
            End If
            If (tm_budg Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(79).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(79).Value = CType(tm_budg,String)
            End If
            If (tm_ctptype Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(80).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(80).Value = CType(tm_ctptype,String)
            End If
            If (tm_regdatem1.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(81).Value = CType(tm_regdatem1.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(81).Value = Global.System.DBNull.Value
            End If
            If (tm_regdatem2.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(82).Value = CType(tm_regdatem2.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(82).Value = Global.System.DBNull.Value
            End If
            If (tm_regdatem3.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(83).Value = CType(tm_regdatem3.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(83).Value = Global.System.DBNull.Value
            End If
            If (tm_regdatem4.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(84).Value = CType(tm_regdatem4.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(84).Value = Global.System.DBNull.Value
            End If
            If (tm_days1.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(85).Value = CType(tm_days1.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(85).Value = Global.System.DBNull.Value
            End If
            If (tm_days2.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(86).Value = CType(tm_days2.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(86).Value = Global.System.DBNull.Value
            End If
            If (tm_memo3 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(87).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(87).Value = CType(tm_memo3,String)
            End If
            If (tm_sTank Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(88).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(88).Value = CType(tm_sTank,String)
            End If
            If (tm_sGauge Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(89).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(89).Value = CType(tm_sGauge,String)
            End If
            If (tm_sPaint Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(90).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(90).Value = CType(tm_sPaint,String)
            End If
            If (tm_sFittings Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(91).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(91).Value = CType(tm_sFittings,String)
            End If
            If (tm_sLeak Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(92).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(92).Value = CType(tm_sLeak,String)
            End If
            If (tm_sPigtails Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(93).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(93).Value = CType(tm_sPigtails,String)
            End If
            If (tm_sRelief Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(94).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(94).Value = CType(tm_sRelief,String)
            End If
            If (tm_sAnode Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(95).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(95).Value = CType(tm_sAnode,String)
            End If
            If (tm_termCode.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(96).Value = CType(tm_termCode.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(96).Value = Global.System.DBNull.Value
            End If
            If (tm_item Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(97).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(97).Value = CType(tm_item,String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
    End Class
    
End Namespace
