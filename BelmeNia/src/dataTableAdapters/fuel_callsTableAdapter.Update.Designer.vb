Option Strict Off
Option Explicit On

Namespace dataTableAdapters
    
    Partial Public Class fuel_callsTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update( _
                    ByVal fc_account As Integer,  _
                    ByVal fc_tank As Integer,  _
                    ByVal fc_date As Integer,  _
                    ByVal fc_time As Integer,  _
                    ByVal fc_modified As Global.System.Nullable(Of Integer),  _
                    ByVal fc_updated As Global.System.Nullable(Of Date),  _
                    ByVal fc_cdate As Global.System.Nullable(Of Date),  _
                    ByVal fc_nxdd As Global.System.Nullable(Of Integer),  _
                    ByVal fc_name As String,  _
                    ByVal fc_fuel As String,  _
                    ByVal fc_use As String,  _
                    ByVal fc_delivery As String,  _
                    ByVal fc_driver As Global.System.Nullable(Of Integer),  _
                    ByVal fc_route As String,  _
                    ByVal fc_lat As Global.System.Nullable(Of Double),  _
                    ByVal fc_long As Global.System.Nullable(Of Double),  _
                    ByVal fc_address1 As String,  _
                    ByVal fc_address2 As String,  _
                    ByVal fc_address3 As String,  _
                    ByVal fc_city As String,  _
                    ByVal fc_state As String,  _
                    ByVal fc_rdate As Global.System.Nullable(Of Date),  _
                    ByVal fc_pfull As Global.System.Nullable(Of Double),  _
                    ByVal fc_fill As String,  _
                    ByVal fc_quantity As Global.System.Nullable(Of Double),  _
                    ByVal fc_ouser As String,  _
                    ByVal fc_ocomment1 As String,  _
                    ByVal fc_ocomment2 As String,  _
                    ByVal fc_cuser As String,  _
                    ByVal fc_ccomment1 As String,  _
                    ByVal fc_ccomment2 As String,  _
                    ByVal fc_dnot As String,  _
                    ByVal fc_scheduled As String,  _
                    ByVal fc_sdate As Global.System.Nullable(Of Date),  _
                    ByVal fc_sseq As Global.System.Nullable(Of Integer),  _
                    ByVal fc_struck As Global.System.Nullable(Of Integer),  _
                    ByVal fc_item1 As String,  _
                    ByVal fc_item2 As String,  _
                    ByVal fc_item3 As String,  _
                    ByVal fc_status As Global.System.Nullable(Of Integer),  _
                    ByVal fc_inv As Global.System.Nullable(Of Integer),  _
                    ByVal fc_type As String,  _
                    ByVal fc_balance As Global.System.Nullable(Of Double),  _
                    ByVal fc_comment1 As String,  _
                    ByVal fc_comment2 As String,  _
                    ByVal fc_comment3 As String,  _
                    ByVal fc_comment4 As String,  _
                    ByVal fc_homephone As String,  _
                    ByVal fc_cellphone As String,  _
                    ByVal fc_tankdesc As String,  _
                    ByVal fc_cod As String,  _
                    ByVal fc_truck As String,  _
                    ByVal fc_date2 As String,  _
                    ByVal fc_armemo As String,  _
                    ByVal fc_prtp As String,  _
                    ByVal fc_ptyp As String,  _
                    ByVal fc_contract As Global.System.Nullable(Of Integer),  _
                    ByVal fc_township As String,  _
                    ByVal fc_leak As String,  _
                    ByVal fc_runout As String,  _
                    ByVal fc_lastfill As Global.System.Nullable(Of Date),  _
                    ByVal fc_contact As String,  _
                    ByVal fc_closingInfo As String,  _
                    ByVal fc_bigComment As String,  _
                    ByVal fc_percentfull As Global.System.Nullable(Of Integer),  _
                    ByVal fc_overrideCOD As String,  _
                    ByVal fc_billTo As String,  _
                    ByVal fc_routeSeq As Global.System.Nullable(Of Integer),  _
                    ByVal fc_newCall As String,  _
                    ByVal fc_upr As Global.System.Nullable(Of Double),  _
                    ByVal fc_pulled As Global.System.Nullable(Of Integer),  _
                    ByVal fc_lastDeliberyDate As Global.System.Nullable(Of Date),  _
                    ByVal fc_commentBack As String,  _
                    ByVal fc_paytype As String,  _
                    ByVal fc_poNumber As String,  _
                    ByVal fc_callID As String,  _
                    ByVal fc_invoiceNumber As Global.System.Nullable(Of Integer),  _
                    ByVal fc_tankSize As Global.System.Nullable(Of Integer),  _
                    ByVal fc_fixedDays As Global.System.Nullable(Of Integer),  _
                    ByVal fc_kfact As Global.System.Nullable(Of Integer),  _
                    ByVal fc_tankGroup As Global.System.Nullable(Of Integer),  _
                    ByVal fc_closingDate As Global.System.Nullable(Of Integer),  _
                    ByVal fc_discount As Global.System.Nullable(Of Integer),  _
                    ByVal fc_billToOnFly As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_account As Integer,  _
                    ByVal Original_fc_tank As Integer,  _
                    ByVal Original_fc_date As Integer,  _
                    ByVal Original_fc_time As Integer,  _
                    ByVal Original_fc_modified As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_updated As Global.System.Nullable(Of Date),  _
                    ByVal Original_fc_cdate As Global.System.Nullable(Of Date),  _
                    ByVal Original_fc_nxdd As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_name As String,  _
                    ByVal Original_fc_fuel As String,  _
                    ByVal Original_fc_use As String,  _
                    ByVal Original_fc_delivery As String,  _
                    ByVal Original_fc_driver As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_route As String,  _
                    ByVal Original_fc_lat As Global.System.Nullable(Of Double),  _
                    ByVal Original_fc_long As Global.System.Nullable(Of Double),  _
                    ByVal Original_fc_address1 As String,  _
                    ByVal Original_fc_address2 As String,  _
                    ByVal Original_fc_address3 As String,  _
                    ByVal Original_fc_city As String,  _
                    ByVal Original_fc_state As String,  _
                    ByVal Original_fc_rdate As Global.System.Nullable(Of Date),  _
                    ByVal Original_fc_pfull As Global.System.Nullable(Of Double),  _
                    ByVal Original_fc_fill As String,  _
                    ByVal Original_fc_quantity As Global.System.Nullable(Of Double),  _
                    ByVal Original_fc_ouser As String,  _
                    ByVal Original_fc_ocomment1 As String,  _
                    ByVal Original_fc_ocomment2 As String,  _
                    ByVal Original_fc_cuser As String,  _
                    ByVal Original_fc_ccomment1 As String,  _
                    ByVal Original_fc_ccomment2 As String,  _
                    ByVal Original_fc_dnot As String,  _
                    ByVal Original_fc_scheduled As String,  _
                    ByVal Original_fc_sdate As Global.System.Nullable(Of Date),  _
                    ByVal Original_fc_sseq As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_struck As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_item1 As String,  _
                    ByVal Original_fc_item2 As String,  _
                    ByVal Original_fc_item3 As String,  _
                    ByVal Original_fc_status As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_inv As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_type As String,  _
                    ByVal Original_fc_balance As Global.System.Nullable(Of Double),  _
                    ByVal Original_fc_comment1 As String,  _
                    ByVal Original_fc_comment2 As String,  _
                    ByVal Original_fc_comment3 As String,  _
                    ByVal Original_fc_comment4 As String,  _
                    ByVal Original_fc_homephone As String,  _
                    ByVal Original_fc_cellphone As String,  _
                    ByVal Original_fc_tankdesc As String,  _
                    ByVal Original_fc_cod As String,  _
                    ByVal Original_fc_truck As String,  _
                    ByVal Original_fc_date2 As String,  _
                    ByVal Original_fc_armemo As String,  _
                    ByVal Original_fc_prtp As String,  _
                    ByVal Original_fc_ptyp As String,  _
                    ByVal Original_fc_contract As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_township As String,  _
                    ByVal Original_fc_leak As String,  _
                    ByVal Original_fc_runout As String,  _
                    ByVal Original_fc_lastfill As Global.System.Nullable(Of Date),  _
                    ByVal Original_fc_contact As String,  _
                    ByVal Original_fc_closingInfo As String,  _
                    ByVal Original_fc_percentfull As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_overrideCOD As String,  _
                    ByVal Original_fc_billTo As String,  _
                    ByVal Original_fc_routeSeq As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_newCall As String,  _
                    ByVal Original_fc_upr As Global.System.Nullable(Of Double),  _
                    ByVal Original_fc_pulled As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_lastDeliberyDate As Global.System.Nullable(Of Date),  _
                    ByVal Original_fc_paytype As String,  _
                    ByVal Original_fc_poNumber As String,  _
                    ByVal Original_fc_callID As String,  _
                    ByVal Original_fc_invoiceNumber As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_tankSize As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_fixedDays As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_kfact As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_tankGroup As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_closingDate As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_discount As Global.System.Nullable(Of Integer),  _
                    ByVal Original_fc_billToOnFly As Global.System.Nullable(Of Integer)) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(fc_account,Integer)
            Me.Adapter.UpdateCommand.Parameters(1).Value = CType(fc_tank,Integer)
            Me.Adapter.UpdateCommand.Parameters(2).Value = CType(fc_date,Integer)
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(fc_time,Integer)
            If (fc_modified.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(fc_modified.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            If (fc_updated.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(fc_updated.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = Global.System.DBNull.Value
            End If
            If (fc_cdate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(fc_cdate.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = Global.System.DBNull.Value
            End If
            If (fc_nxdd.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(fc_nxdd.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = Global.System.DBNull.Value
            End If
            If (fc_name Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(fc_name,String)
            End If
            If (fc_fuel Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(fc_fuel,String)
            End If
            If (fc_use Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(fc_use,String)
            End If
            If (fc_delivery Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(fc_delivery,String)
            End If
            If (fc_driver.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(fc_driver.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = Global.System.DBNull.Value
            End If
            If (fc_route Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(13).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(fc_route,String)
            End If
            If (fc_lat.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(fc_lat.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = Global.System.DBNull.Value
            End If
            If (fc_long.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(15).Value = CType(fc_long.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(15).Value = Global.System.DBNull.Value
            End If
            If (fc_address1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(16).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(fc_address1,String)
            End If
            If (fc_address2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(fc_address2,String)
            End If
            If (fc_address3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(18).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(fc_address3,String)
            End If
            If (fc_city Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(19).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(19).Value = CType(fc_city,String)
            End If
            If (fc_state Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(20).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(20).Value = CType(fc_state,String)
            End If
            If (fc_rdate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(21).Value = CType(fc_rdate.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(21).Value = Global.System.DBNull.Value
            End If
            If (fc_pfull.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(22).Value = CType(fc_pfull.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(22).Value = Global.System.DBNull.Value
            End If
            If (fc_fill Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(23).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(23).Value = CType(fc_fill,String)
            End If
            If (fc_quantity.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(fc_quantity.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(24).Value = Global.System.DBNull.Value
            End If
            If (fc_ouser Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(25).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(25).Value = CType(fc_ouser,String)
            End If
            If (fc_ocomment1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(26).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(26).Value = CType(fc_ocomment1,String)
            End If
            If (fc_ocomment2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(27).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(27).Value = CType(fc_ocomment2,String)
            End If
            If (fc_cuser Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(28).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(28).Value = CType(fc_cuser,String)
            End If
            If (fc_ccomment1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(29).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(29).Value = CType(fc_ccomment1,String)
            End If
            If (fc_ccomment2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(30).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(30).Value = CType(fc_ccomment2,String)
            End If
            If (fc_dnot Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(31).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(31).Value = CType(fc_dnot,String)
            End If
            If (fc_scheduled Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(32).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(32).Value = CType(fc_scheduled,String)
            End If
            If (fc_sdate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(33).Value = CType(fc_sdate.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(33).Value = Global.System.DBNull.Value
            End If
            If (fc_sseq.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(34).Value = CType(fc_sseq.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(34).Value = Global.System.DBNull.Value
            End If
            If (fc_struck.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(35).Value = CType(fc_struck.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(35).Value = Global.System.DBNull.Value
            End If
            If (fc_item1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(36).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(36).Value = CType(fc_item1,String)
            End If
            If (fc_item2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(37).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(37).Value = CType(fc_item2,String)
            End If
            If (fc_item3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(38).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(38).Value = CType(fc_item3,String)
            End If
            If (fc_status.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(39).Value = CType(fc_status.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(39).Value = Global.System.DBNull.Value
            End If
            If (fc_inv.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(40).Value = CType(fc_inv.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(40).Value = Global.System.DBNull.Value
            End If
            If (fc_type Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(41).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(41).Value = CType(fc_type,String)
            End If
            If (fc_balance.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(42).Value = CType(fc_balance.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(42).Value = Global.System.DBNull.Value
            End If
            If (fc_comment1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(43).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(43).Value = CType(fc_comment1,String)
            End If
            If (fc_comment2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(44).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(44).Value = CType(fc_comment2,String)
            End If
            If (fc_comment3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(45).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(45).Value = CType(fc_comment3,String)
            End If
            If (fc_comment4 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(46).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(46).Value = CType(fc_comment4,String)
            End If
            If (fc_homephone Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(47).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(47).Value = CType(fc_homephone,String)
            End If
            If (fc_cellphone Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(48).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(48).Value = CType(fc_cellphone,String)
            End If
            If (fc_tankdesc Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(49).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(49).Value = CType(fc_tankdesc,String)
            End If
            If (fc_cod Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(50).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(50).Value = CType(fc_cod,String)
            End If
            If (fc_truck Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(51).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(51).Value = CType(fc_truck,String)
            End If
            If (fc_date2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(52).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(52).Value = CType(fc_date2,String)
            End If
            If (fc_armemo Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(53).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(53).Value = CType(fc_armemo,String)
            End If
            If (fc_prtp Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(54).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(54).Value = CType(fc_prtp,String)
            End If
            If (fc_ptyp Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(55).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(55).Value = CType(fc_ptyp,String)
            End If
            If (fc_contract.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(56).Value = CType(fc_contract.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(56).Value = Global.System.DBNull.Value
            End If
            If (fc_township Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(57).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(57).Value = CType(fc_township,String)
            End If
            If (fc_leak Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(58).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(58).Value = CType(fc_leak,String)
            End If
            If (fc_runout Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(59).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(59).Value = CType(fc_runout,String)
            End If
            If (fc_lastfill.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(60).Value = CType(fc_lastfill.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(60).Value = Global.System.DBNull.Value
            End If
            If (fc_contact Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(61).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(61).Value = CType(fc_contact,String)
            End If
            If (fc_closingInfo Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(62).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(62).Value = CType(fc_closingInfo,String)
            End If
            If (fc_bigComment Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(63).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(63).Value = CType(fc_bigComment,String)
            End If
            If (fc_percentfull.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(64).Value = CType(fc_percentfull.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(64).Value = Global.System.DBNull.Value
            End If
            If (fc_overrideCOD Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(65).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(65).Value = CType(fc_overrideCOD,String)
            End If
            If (fc_billTo Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(66).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(66).Value = CType(fc_billTo,String)
            End If
            If (fc_routeSeq.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(67).Value = CType(fc_routeSeq.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(67).Value = Global.System.DBNull.Value
            End If
            If (fc_newCall Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(68).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(68).Value = CType(fc_newCall,String)
            End If
            If (fc_upr.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(69).Value = CType(fc_upr.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(69).Value = Global.System.DBNull.Value
            End If
            If (fc_pulled.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(70).Value = CType(fc_pulled.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(70).Value = Global.System.DBNull.Value
            End If
            If (fc_lastDeliberyDate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(71).Value = CType(fc_lastDeliberyDate.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(71).Value = Global.System.DBNull.Value
            End If
            If (fc_commentBack Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(72).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(72).Value = CType(fc_commentBack,String)
            End If
            If (fc_paytype Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(73).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(73).Value = CType(fc_paytype,String)
            End If
            If (fc_poNumber Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(74).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(74).Value = CType(fc_poNumber,String)
            End If
            If (fc_callID Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(75).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(75).Value = CType(fc_callID,String)
            End If
            If (fc_invoiceNumber.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(76).Value = CType(fc_invoiceNumber.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(76).Value = Global.System.DBNull.Value
            End If
            If (fc_tankSize.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(77).Value = CType(fc_tankSize.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(77).Value = Global.System.DBNull.Value
            End If
            If (fc_fixedDays.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(78).Value = CType(fc_fixedDays.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(78).Value = Global.System.DBNull.Value
            End If
            If (fc_kfact.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(79).Value = CType(fc_kfact.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(79).Value = Global.System.DBNull.Value
            End If
            If (fc_tankGroup.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(80).Value = CType(fc_tankGroup.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(80).Value = Global.System.DBNull.Value
            End If
            If (fc_closingDate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(81).Value = CType(fc_closingDate.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(81).Value = Global.System.DBNull.Value
            End If
            If (fc_discount.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(82).Value = CType(fc_discount.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(82).Value = Global.System.DBNull.Value
            End If
            If (fc_billToOnFly.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(83).Value = CType(fc_billToOnFly.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(83).Value = Global.System.DBNull.Value
            End If
            Me.Adapter.UpdateCommand.Parameters(84).Value = CType(Original_fc_account,Integer)
            Me.Adapter.UpdateCommand.Parameters(85).Value = CType(Original_fc_tank,Integer)
            Me.Adapter.UpdateCommand.Parameters(86).Value = CType(Original_fc_date,Integer)
            Me.Adapter.UpdateCommand.Parameters(87).Value = CType(Original_fc_time,Integer)
            If (Original_fc_modified.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(88).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(89).Value = CType(Original_fc_modified.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(88).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(89).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_updated.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(90).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(91).Value = CType(Original_fc_updated.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(90).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(91).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_cdate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(92).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(93).Value = CType(Original_fc_cdate.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(92).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(93).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_nxdd.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(94).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(95).Value = CType(Original_fc_nxdd.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(94).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(95).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_name Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(96).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(97).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(96).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(97).Value = CType(Original_fc_name,String)
            End If
            If (Original_fc_fuel Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(98).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(99).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(98).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(99).Value = CType(Original_fc_fuel,String)
            End If
            If (Original_fc_use Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(100).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(101).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(100).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(101).Value = CType(Original_fc_use,String)
            End If
            If (Original_fc_delivery Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(102).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(103).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(102).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(103).Value = CType(Original_fc_delivery,String)
            End If
            If (Original_fc_driver.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(104).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(105).Value = CType(Original_fc_driver.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(104).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(105).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_route Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(106).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(107).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(106).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(107).Value = CType(Original_fc_route,String)
            End If
            If (Original_fc_lat.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(108).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(109).Value = CType(Original_fc_lat.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(108).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(109).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_long.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(110).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(111).Value = CType(Original_fc_long.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(110).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(111).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_address1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(112).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(113).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(112).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(113).Value = CType(Original_fc_address1,String)
            End If
            If (Original_fc_address2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(114).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(115).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(114).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(115).Value = CType(Original_fc_address2,String)
            End If
            If (Original_fc_address3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(116).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(117).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(116).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(117).Value = CType(Original_fc_address3,String)
            End If
            If (Original_fc_city Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(118).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(119).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(118).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(119).Value = CType(Original_fc_city,String)
            End If
            If (Original_fc_state Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(120).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(121).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(120).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(121).Value = CType(Original_fc_state,String)
            End If
            If (Original_fc_rdate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(122).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(123).Value = CType(Original_fc_rdate.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(122).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(123).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_pfull.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(124).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(125).Value = CType(Original_fc_pfull.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(124).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(125).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_fill Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(126).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(127).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(126).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(127).Value = CType(Original_fc_fill,String)
            End If
            If (Original_fc_quantity.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(128).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(129).Value = CType(Original_fc_quantity.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(128).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(129).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_ouser Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(130).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(131).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(130).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(131).Value = CType(Original_fc_ouser,String)
            End If
            If (Original_fc_ocomment1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(132).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(133).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(132).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(133).Value = CType(Original_fc_ocomment1,String)
            End If
            If (Original_fc_ocomment2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(134).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(135).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(134).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(135).Value = CType(Original_fc_ocomment2,String)
            End If
            If (Original_fc_cuser Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(136).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(137).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(136).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(137).Value = CType(Original_fc_cuser,String)
            End If
            If (Original_fc_ccomment1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(138).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(139).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(138).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(139).Value = CType(Original_fc_ccomment1,String)
            End If
            If (Original_fc_ccomment2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(140).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(141).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(140).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(141).Value = CType(Original_fc_ccomment2,String)
            End If
            If (Original_fc_dnot Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(142).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(143).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(142).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(143).Value = CType(Original_fc_dnot,String)
            End If
            If (Original_fc_scheduled Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(144).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(145).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(144).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(145).Value = CType(Original_fc_scheduled,String)
            End If
            If (Original_fc_sdate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(146).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(147).Value = CType(Original_fc_sdate.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(146).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(147).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_sseq.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(148).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(149).Value = CType(Original_fc_sseq.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(148).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(149).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_struck.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(150).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(151).Value = CType(Original_fc_struck.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(150).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(151).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_item1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(152).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(153).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(152).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(153).Value = CType(Original_fc_item1,String)
            End If
            If (Original_fc_item2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(154).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(155).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(154).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(155).Value = CType(Original_fc_item2,String)
            End If
            If (Original_fc_item3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(156).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(157).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(156).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(157).Value = CType(Original_fc_item3,String)
            End If
            If (Original_fc_status.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(158).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(159).Value = CType(Original_fc_status.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(158).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(159).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_inv.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(160).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(161).Value = CType(Original_fc_inv.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(160).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(161).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_type Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(162).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(163).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(162).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(163).Value = CType(Original_fc_type,String)
            End If
            If (Original_fc_balance.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(164).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(165).Value = CType(Original_fc_balance.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(164).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(165).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_comment1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(166).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(167).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(166).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(167).Value = CType(Original_fc_comment1,String)
            End If
            If (Original_fc_comment2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(168).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(169).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(168).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(169).Value = CType(Original_fc_comment2,String)
            End If
            If (Original_fc_comment3 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(170).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(171).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(170).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(171).Value = CType(Original_fc_comment3,String)
            End If
            If (Original_fc_comment4 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(172).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(173).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(172).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(173).Value = CType(Original_fc_comment4,String)
            End If
            If (Original_fc_homephone Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(174).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(175).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(174).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(175).Value = CType(Original_fc_homephone,String)
            End If
            If (Original_fc_cellphone Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(176).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(177).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(176).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(177).Value = CType(Original_fc_cellphone,String)
            End If
            If (Original_fc_tankdesc Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(178).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(179).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(178).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(179).Value = CType(Original_fc_tankdesc,String)
            End If
            If (Original_fc_cod Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(180).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(181).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(180).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(181).Value = CType(Original_fc_cod,String)
            End If
            If (Original_fc_truck Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(182).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(183).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(182).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(183).Value = CType(Original_fc_truck,String)
            End If
            If (Original_fc_date2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(184).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(185).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(184).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(185).Value = CType(Original_fc_date2,String)
            End If
            If (Original_fc_armemo Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(186).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(187).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(186).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(187).Value = CType(Original_fc_armemo,String)
            End If
            If (Original_fc_prtp Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(188).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(189).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(188).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(189).Value = CType(Original_fc_prtp,String)
            End If
            If (Original_fc_ptyp Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(190).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(191).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(190).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(191).Value = CType(Original_fc_ptyp,String)
            End If
            If (Original_fc_contract.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(192).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(193).Value = CType(Original_fc_contract.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(192).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(193).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_township Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(194).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(195).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(194).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(195).Value = CType(Original_fc_township,String)
            End If
            If (Original_fc_leak Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(196).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(197).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(196).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(197).Value = CType(Original_fc_leak,String)
            End If
            If (Original_fc_runout Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(198).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(199).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(198).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(199).Value = CType(Original_fc_runout,String)
            End If
            If (Original_fc_lastfill.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(200).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(201).Value = CType(Original_fc_lastfill.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(200).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(201).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_contact Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(202).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(203).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(202).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(203).Value = CType(Original_fc_contact,String)
            End If
            If (Original_fc_closingInfo Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(204).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(205).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(204).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(205).Value = CType(Original_fc_closingInfo,String)
            End If
            If (Original_fc_percentfull.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(206).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(207).Value = CType(Original_fc_percentfull.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(206).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(207).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_overrideCOD Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(208).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(209).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(208).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(209).Value = CType(Original_fc_overrideCOD,String)
            End If
            If (Original_fc_billTo Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(210).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(211).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(210).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(211).Value = CType(Original_fc_billTo,String)
            End If
            If (Original_fc_routeSeq.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(212).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(213).Value = CType(Original_fc_routeSeq.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(212).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(213).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_newCall Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(214).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(215).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(214).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(215).Value = CType(Original_fc_newCall,String)
            End If
            If (Original_fc_upr.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(216).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(217).Value = CType(Original_fc_upr.Value,Double)
            Else
                Me.Adapter.UpdateCommand.Parameters(216).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(217).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_pulled.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(218).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(219).Value = CType(Original_fc_pulled.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(218).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(219).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_lastDeliberyDate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(220).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(221).Value = CType(Original_fc_lastDeliberyDate.Value,Date)
            Else
                Me.Adapter.UpdateCommand.Parameters(220).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(221).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_paytype Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(222).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(223).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(222).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(223).Value = CType(Original_fc_paytype,String)
            End If
            If (Original_fc_poNumber Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(224).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(225).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(224).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(225).Value = CType(Original_fc_poNumber,String)
            End If
            If (Original_fc_callID Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(226).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(227).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(226).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(227).Value = CType(Original_fc_callID,String)
            End If
            If (Original_fc_invoiceNumber.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(228).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(229).Value = CType(Original_fc_invoiceNumber.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(228).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(229).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_tankSize.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(230).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(231).Value = CType(Original_fc_tankSize.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(230).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(231).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_fixedDays.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(232).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(233).Value = CType(Original_fc_fixedDays.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(232).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(233).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_kfact.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(234).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(235).Value = CType(Original_fc_kfact.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(234).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(235).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_tankGroup.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(236).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(237).Value = CType(Original_fc_tankGroup.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(236).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(237).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_closingDate.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(238).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(239).Value = CType(Original_fc_closingDate.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(238).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(239).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_discount.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(240).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(241).Value = CType(Original_fc_discount.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(240).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(241).Value = Global.System.DBNull.Value
            End If
            If (Original_fc_billToOnFly.HasValue = true) Then
                Me.Adapter.UpdateCommand.Parameters(242).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(243).Value = CType(Original_fc_billToOnFly.Value,Integer)
            Else
                Me.Adapter.UpdateCommand.Parameters(242).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(243).Value = Global.System.DBNull.Value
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
