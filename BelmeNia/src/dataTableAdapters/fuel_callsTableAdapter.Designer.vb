Option Strict Off
Option Explicit On

Namespace dataTableAdapters
    
    Partial Public Class fuel_callsTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert( _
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
                    ByVal fc_billToOnFly As Global.System.Nullable(Of Integer)) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(fc_account,Integer)
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(fc_tank,Integer)
            Me.Adapter.InsertCommand.Parameters(2).Value = CType(fc_date,Integer)
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(fc_time,Integer)
            If (fc_modified.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(fc_modified.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            End If
            If (fc_updated.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(fc_updated.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = Global.System.DBNull.Value
            End If
            If (fc_cdate.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(fc_cdate.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = Global.System.DBNull.Value
            End If
            If (fc_nxdd.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(fc_nxdd.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = Global.System.DBNull.Value
            End If
            If (fc_name Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(8).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(fc_name,String)
            End If
            If (fc_fuel Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(fc_fuel,String)
            End If
            If (fc_use Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(10).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(10).Value = CType(fc_use,String)
            End If
            If (fc_delivery Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(11).Value = CType(fc_delivery,String)
            End If
            If (fc_driver.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(12).Value = CType(fc_driver.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(12).Value = Global.System.DBNull.Value
            End If
            If (fc_route Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(13).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(13).Value = CType(fc_route,String)
            End If
            If (fc_lat.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(14).Value = CType(fc_lat.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(14).Value = Global.System.DBNull.Value
            End If
            If (fc_long.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(15).Value = CType(fc_long.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(15).Value = Global.System.DBNull.Value
            End If
            If (fc_address1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(16).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(16).Value = CType(fc_address1,String)
            End If
            If (fc_address2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(17).Value = CType(fc_address2,String)
            End If
            If (fc_address3 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(18).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(18).Value = CType(fc_address3,String)
            End If
            If (fc_city Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(19).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(19).Value = CType(fc_city,String)
            End If
            If (fc_state Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(20).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(20).Value = CType(fc_state,String)
            End If
            If (fc_rdate.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(21).Value = CType(fc_rdate.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(21).Value = Global.System.DBNull.Value
            End If
            If (fc_pfull.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(22).Value = CType(fc_pfull.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(22).Value = Global.System.DBNull.Value
            End If
            If (fc_fill Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(23).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(23).Value = CType(fc_fill,String)
            End If
            If (fc_quantity.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(24).Value = CType(fc_quantity.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(24).Value = Global.System.DBNull.Value
            End If
            If (fc_ouser Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(25).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(25).Value = CType(fc_ouser,String)
            End If
            If (fc_ocomment1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(26).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(26).Value = CType(fc_ocomment1,String)
            End If
            If (fc_ocomment2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(27).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(27).Value = CType(fc_ocomment2,String)
            End If
            If (fc_cuser Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(28).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(28).Value = CType(fc_cuser,String)
            End If
            If (fc_ccomment1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(29).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(29).Value = CType(fc_ccomment1,String)
            End If
            If (fc_ccomment2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(30).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(30).Value = CType(fc_ccomment2,String)
            End If
            If (fc_dnot Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(31).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(31).Value = CType(fc_dnot,String)
            End If
            If (fc_scheduled Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(32).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(32).Value = CType(fc_scheduled,String)
            End If
            If (fc_sdate.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(33).Value = CType(fc_sdate.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(33).Value = Global.System.DBNull.Value
            End If
            If (fc_sseq.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(34).Value = CType(fc_sseq.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(34).Value = Global.System.DBNull.Value
            End If
            If (fc_struck.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(35).Value = CType(fc_struck.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(35).Value = Global.System.DBNull.Value
            End If
            If (fc_item1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(36).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(36).Value = CType(fc_item1,String)
            End If
            If (fc_item2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(37).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(37).Value = CType(fc_item2,String)
            End If
            If (fc_item3 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(38).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(38).Value = CType(fc_item3,String)
            End If
            If (fc_status.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(39).Value = CType(fc_status.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(39).Value = Global.System.DBNull.Value
            End If
            If (fc_inv.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(40).Value = CType(fc_inv.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(40).Value = Global.System.DBNull.Value
            End If
            If (fc_type Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(41).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(41).Value = CType(fc_type,String)
            End If
            If (fc_balance.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(42).Value = CType(fc_balance.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(42).Value = Global.System.DBNull.Value
            End If
            If (fc_comment1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(43).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(43).Value = CType(fc_comment1,String)
            End If
            If (fc_comment2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(44).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(44).Value = CType(fc_comment2,String)
            End If
            If (fc_comment3 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(45).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(45).Value = CType(fc_comment3,String)
            End If
            If (fc_comment4 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(46).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(46).Value = CType(fc_comment4,String)
            End If
            If (fc_homephone Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(47).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(47).Value = CType(fc_homephone,String)
            End If
            If (fc_cellphone Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(48).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(48).Value = CType(fc_cellphone,String)
            End If
            If (fc_tankdesc Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(49).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(49).Value = CType(fc_tankdesc,String)
            End If
            If (fc_cod Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(50).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(50).Value = CType(fc_cod,String)
            End If
            If (fc_truck Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(51).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(51).Value = CType(fc_truck,String)
            End If
            If (fc_date2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(52).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(52).Value = CType(fc_date2,String)
            End If
            If (fc_armemo Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(53).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(53).Value = CType(fc_armemo,String)
            End If
            If (fc_prtp Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(54).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(54).Value = CType(fc_prtp,String)
            End If
            If (fc_ptyp Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(55).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(55).Value = CType(fc_ptyp,String)
            End If
            If (fc_contract.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(56).Value = CType(fc_contract.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(56).Value = Global.System.DBNull.Value
            End If
            If (fc_township Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(57).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(57).Value = CType(fc_township,String)
            End If
            If (fc_leak Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(58).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(58).Value = CType(fc_leak,String)
            End If
            If (fc_runout Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(59).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(59).Value = CType(fc_runout,String)
            End If
            If (fc_lastfill.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(60).Value = CType(fc_lastfill.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(60).Value = Global.System.DBNull.Value
            End If
            If (fc_contact Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(61).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(61).Value = CType(fc_contact,String)
            End If
            If (fc_closingInfo Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(62).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(62).Value = CType(fc_closingInfo,String)
            End If
            If (fc_bigComment Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(63).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(63).Value = CType(fc_bigComment,String)
            End If
            If (fc_percentfull.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(64).Value = CType(fc_percentfull.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(64).Value = Global.System.DBNull.Value
            End If
            If (fc_overrideCOD Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(65).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(65).Value = CType(fc_overrideCOD,String)
            End If
            If (fc_billTo Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(66).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(66).Value = CType(fc_billTo,String)
            End If
            If (fc_routeSeq.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(67).Value = CType(fc_routeSeq.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(67).Value = Global.System.DBNull.Value
            End If
            If (fc_newCall Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(68).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(68).Value = CType(fc_newCall,String)
            End If
            If (fc_upr.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(69).Value = CType(fc_upr.Value,Double)
            Else
                Me.Adapter.InsertCommand.Parameters(69).Value = Global.System.DBNull.Value
            End If
            If (fc_pulled.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(70).Value = CType(fc_pulled.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(70).Value = Global.System.DBNull.Value
            End If
            If (fc_lastDeliberyDate.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(71).Value = CType(fc_lastDeliberyDate.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(71).Value = Global.System.DBNull.Value
            End If
            If (fc_commentBack Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(72).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(72).Value = CType(fc_commentBack,String)
            End If
            If (fc_paytype Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(73).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(73).Value = CType(fc_paytype,String)
            End If
            If (fc_poNumber Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(74).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(74).Value = CType(fc_poNumber,String)
            End If
            If (fc_callID Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(75).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(75).Value = CType(fc_callID,String)
            End If
            If (fc_invoiceNumber.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(76).Value = CType(fc_invoiceNumber.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(76).Value = Global.System.DBNull.Value
            End If
            If (fc_tankSize.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(77).Value = CType(fc_tankSize.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(77).Value = Global.System.DBNull.Value
            End If
            If (fc_fixedDays.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(78).Value = CType(fc_fixedDays.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(78).Value = Global.System.DBNull.Value
            End If
            If (fc_kfact.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(79).Value = CType(fc_kfact.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(79).Value = Global.System.DBNull.Value
            End If
            If (fc_tankGroup.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(80).Value = CType(fc_tankGroup.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(80).Value = Global.System.DBNull.Value
            End If
            If (fc_closingDate.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(81).Value = CType(fc_closingDate.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(81).Value = Global.System.DBNull.Value
            End If
            If (fc_discount.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(82).Value = CType(fc_discount.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(82).Value = Global.System.DBNull.Value
            End If
            If (fc_billToOnFly.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(83).Value = CType(fc_billToOnFly.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(83).Value = Global.System.DBNull.Value
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = CType(Me.Adapter.InsertCommand.ExecuteNonQuery,Integer)
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
        
    End Class
    
End Namespace
