Namespace dataTableAdapters
    
    Partial Public Class fuel_callsTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update( _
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
            Return Me.Update(Original_fc_account, Original_fc_tank, Original_fc_date, Original_fc_time, fc_modified, fc_updated, fc_cdate, fc_nxdd, fc_name, fc_fuel, fc_use, fc_delivery, fc_driver, fc_route, fc_lat, fc_long, fc_address1, fc_address2, fc_address3, fc_city, fc_state, fc_rdate, fc_pfull, fc_fill, fc_quantity, fc_ouser, fc_ocomment1, fc_ocomment2, fc_cuser, fc_ccomment1, fc_ccomment2, fc_dnot, fc_scheduled, fc_sdate, fc_sseq, fc_struck, fc_item1, fc_item2, fc_item3, fc_status, fc_inv, fc_type, fc_balance, fc_comment1, fc_comment2, fc_comment3, fc_comment4, fc_homephone, fc_cellphone, fc_tankdesc, fc_cod, fc_truck, fc_date2, fc_armemo, fc_prtp, fc_ptyp, fc_contract, fc_township, fc_leak, fc_runout, fc_lastfill, fc_contact, fc_closingInfo, fc_bigComment, fc_percentfull, fc_overrideCOD, fc_billTo, fc_routeSeq, fc_newCall, fc_upr, fc_pulled, fc_lastDeliberyDate, fc_commentBack, fc_paytype, fc_poNumber, fc_callID, fc_invoiceNumber, fc_tankSize, fc_fixedDays, fc_kfact, fc_tankGroup, fc_closingDate, fc_discount, fc_billToOnFly, Original_fc_account, Original_fc_tank, Original_fc_date, Original_fc_time, Original_fc_modified, Original_fc_updated, Original_fc_cdate, Original_fc_nxdd, Original_fc_name, Original_fc_fuel, Original_fc_use, Original_fc_delivery, Original_fc_driver, Original_fc_route, Original_fc_lat, Original_fc_long, Original_fc_address1, Original_fc_address2, Original_fc_address3, Original_fc_city, Original_fc_state, Original_fc_rdate, Original_fc_pfull, Original_fc_fill, Original_fc_quantity, Original_fc_ouser, Original_fc_ocomment1, Original_fc_ocomment2, Original_fc_cuser, Original_fc_ccomment1, Original_fc_ccomment2, Original_fc_dnot, Original_fc_scheduled, Original_fc_sdate, Original_fc_sseq, Original_fc_struck, Original_fc_item1, Original_fc_item2, Original_fc_item3, Original_fc_status, Original_fc_inv, Original_fc_type, Original_fc_balance, Original_fc_comment1, Original_fc_comment2, Original_fc_comment3, Original_fc_comment4, Original_fc_homephone, Original_fc_cellphone, Original_fc_tankdesc, Original_fc_cod, Original_fc_truck, Original_fc_date2, Original_fc_armemo, Original_fc_prtp, Original_fc_ptyp, Original_fc_contract, Original_fc_township, Original_fc_leak, Original_fc_runout, Original_fc_lastfill, Original_fc_contact, Original_fc_closingInfo, Original_fc_percentfull, Original_fc_overrideCOD, Original_fc_billTo, Original_fc_routeSeq, Original_fc_newCall, Original_fc_upr, Original_fc_pulled, Original_fc_lastDeliberyDate, Original_fc_paytype, Original_fc_poNumber, Original_fc_callID, Original_fc_invoiceNumber, Original_fc_tankSize, Original_fc_fixedDays, Original_fc_kfact, Original_fc_tankGroup, Original_fc_closingDate, Original_fc_discount, Original_fc_billToOnFly)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function CallDate(ByVal fc_account As Integer, ByVal fc_tank As Integer) As Global.System.Nullable(Of Integer)
            Dim command As Global.System.Data.OleDb.OleDbCommand = Me.CommandCollection(1)
            command.Parameters(0).Value = CType(fc_account,Integer)
            command.Parameters(1).Value = CType(fc_tank,Integer)
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open
            End If
            Dim returnValue As Object
            Try 
                returnValue = command.ExecuteScalar
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close
                End If
            End Try
            If ((returnValue Is Nothing)  _
                        OrElse (returnValue.GetType Is GetType(Global.System.DBNull))) Then
                Return New Global.System.Nullable(Of Integer)()
            Else
                Return New Global.System.Nullable(Of Integer)(CType(returnValue,Integer))
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, false)>  _
        Public Overloads Overridable Function DeleteAll() As Integer
            Dim command As Global.System.Data.OleDb.OleDbCommand = Me.CommandCollection(3)
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open
            End If
            Dim returnValue As Integer
            Try 
                returnValue = command.ExecuteNonQuery
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close
                End If
            End Try
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, false)>  _
        Public Overloads Overridable Function DeleteOneCall(ByVal fc_account As Integer, ByVal fc_tank As Integer, ByVal fc_date As Integer, ByVal fc_time As Integer) As Integer
            Dim command As Global.System.Data.OleDb.OleDbCommand = Me.CommandCollection(4)
            command.Parameters(0).Value = CType(fc_account,Integer)
            command.Parameters(1).Value = CType(fc_tank,Integer)
            command.Parameters(2).Value = CType(fc_date,Integer)
            command.Parameters(3).Value = CType(fc_time,Integer)
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open
            End If
            Dim returnValue As Integer
            Try 
                returnValue = command.ExecuteNonQuery
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close
                End If
            End Try
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, false)>  _
        Public Overloads Overridable Function DriverPulled_Cust_Tank_Date_Time(ByVal Original_fc_account As Integer, ByVal Original_fc_tank As Integer, ByVal Original_fc_date As Integer, ByVal Original_fc_time As Integer) As Integer
            Dim command As Global.System.Data.OleDb.OleDbCommand = Me.CommandCollection(5)
            command.Parameters(0).Value = CType(Original_fc_account,Integer)
            command.Parameters(1).Value = CType(Original_fc_tank,Integer)
            command.Parameters(2).Value = CType(Original_fc_date,Integer)
            command.Parameters(3).Value = CType(Original_fc_time,Integer)
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open
            End If
            Dim returnValue As Integer
            Try 
                returnValue = command.ExecuteNonQuery
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close
                End If
            End Try
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, false)>  _
        Public Overloads Overridable Function MarkCallClosedTankCheck(ByVal fc_closingInfo As String, ByVal fc_closingDate As Global.System.Nullable(Of Integer), ByVal fc_cuser As String, ByVal Original_fc_account As Integer, ByVal Original_fc_tank As Integer, ByVal Original_fc_date As Integer, ByVal Original_fc_time As Integer) As Integer
            Dim command As Global.System.Data.OleDb.OleDbCommand = Me.CommandCollection(19)
            If (fc_closingInfo Is Nothing) Then
                command.Parameters(0).Value = Global.System.DBNull.Value
            Else
                command.Parameters(0).Value = CType(fc_closingInfo,String)
            End If
            If (fc_closingDate.HasValue = true) Then
                command.Parameters(1).Value = CType(fc_closingDate.Value,Integer)
            Else
                command.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (fc_cuser Is Nothing) Then
                command.Parameters(2).Value = Global.System.DBNull.Value
            Else
                command.Parameters(2).Value = CType(fc_cuser,String)
            End If
            command.Parameters(3).Value = CType(Original_fc_account,Integer)
            command.Parameters(4).Value = CType(Original_fc_tank,Integer)
            command.Parameters(5).Value = CType(Original_fc_date,Integer)
            command.Parameters(6).Value = CType(Original_fc_time,Integer)
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open
            End If
            Dim returnValue As Integer
            Try 
                returnValue = command.ExecuteNonQuery
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close
                End If
            End Try
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, false)>  _
        Public Overloads Overridable Function MarkCallClosedTankCheckCallID(ByVal fc_closingInfo As String, ByVal fc_closingDate As Global.System.Nullable(Of Integer), ByVal fc_cuser As String, ByVal Original_fc_account As Integer, ByVal Original_fc_tank As Integer, ByVal Original_fc_callID As String) As Integer
            Dim command As Global.System.Data.OleDb.OleDbCommand = Me.CommandCollection(20)
            If (fc_closingInfo Is Nothing) Then
                command.Parameters(0).Value = Global.System.DBNull.Value
            Else
                command.Parameters(0).Value = CType(fc_closingInfo,String)
            End If
            If (fc_closingDate.HasValue = true) Then
                command.Parameters(1).Value = CType(fc_closingDate.Value,Integer)
            Else
                command.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (fc_cuser Is Nothing) Then
                command.Parameters(2).Value = Global.System.DBNull.Value
            Else
                command.Parameters(2).Value = CType(fc_cuser,String)
            End If
            command.Parameters(3).Value = CType(Original_fc_account,Integer)
            command.Parameters(4).Value = CType(Original_fc_tank,Integer)
            If (Original_fc_callID Is Nothing) Then
                command.Parameters(5).Value = Global.System.DBNull.Value
            Else
                command.Parameters(5).Value = CType(Original_fc_callID,String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open
            End If
            Dim returnValue As Integer
            Try 
                returnValue = command.ExecuteNonQuery
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close
                End If
            End Try
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, false)>  _
        Public Overloads Overridable Function MarkCallDelivered(ByVal Original_fc_account As Integer, ByVal Original_fc_tank As Integer) As Integer
            Dim command As Global.System.Data.OleDb.OleDbCommand = Me.CommandCollection(21)
            command.Parameters(0).Value = CType(Original_fc_account,Integer)
            command.Parameters(1).Value = CType(Original_fc_tank,Integer)
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open
            End If
            Dim returnValue As Integer
            Try 
                returnValue = command.ExecuteNonQuery
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close
                End If
            End Try
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, false)>  _
        Public Overloads Overridable Function MarkCallDeliveredWithClosingInfoAndStatus(ByVal fc_closingInfo As String, ByVal fc_closingDate As Global.System.Nullable(Of Integer), ByVal fc_invoiceNumber As Global.System.Nullable(Of Integer), ByVal fc_cuser As String, ByVal Original_fc_account As Integer, ByVal Original_fc_tank As Integer, ByVal Original_fc_date As Integer, ByVal Original_fc_time As Integer) As Integer
            Dim command As Global.System.Data.OleDb.OleDbCommand = Me.CommandCollection(22)
            If (fc_closingInfo Is Nothing) Then
                command.Parameters(0).Value = Global.System.DBNull.Value
            Else
                command.Parameters(0).Value = CType(fc_closingInfo,String)
            End If
            If (fc_closingDate.HasValue = true) Then
                command.Parameters(1).Value = CType(fc_closingDate.Value,Integer)
            Else
                command.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (fc_invoiceNumber.HasValue = true) Then
                command.Parameters(2).Value = CType(fc_invoiceNumber.Value,Integer)
            Else
                command.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (fc_cuser Is Nothing) Then
                command.Parameters(3).Value = Global.System.DBNull.Value
            Else
                command.Parameters(3).Value = CType(fc_cuser,String)
            End If
            command.Parameters(4).Value = CType(Original_fc_account,Integer)
            command.Parameters(5).Value = CType(Original_fc_tank,Integer)
            command.Parameters(6).Value = CType(Original_fc_date,Integer)
            command.Parameters(7).Value = CType(Original_fc_time,Integer)
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open
            End If
            Dim returnValue As Integer
            Try 
                returnValue = command.ExecuteNonQuery
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close
                End If
            End Try
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, false)>  _
        Public Overloads Overridable Function MarkCallDeliveredWithClosingInfoAndStatusCallID(ByVal fc_closingInfo As String, ByVal fc_closingDate As Global.System.Nullable(Of Integer), ByVal fc_invoiceNumber As Global.System.Nullable(Of Integer), ByVal fc_cuser As String, ByVal Original_fc_account As Integer, ByVal Original_fc_tank As Integer, ByVal Original_fc_callID As String) As Integer
            Dim command As Global.System.Data.OleDb.OleDbCommand = Me.CommandCollection(23)
            If (fc_closingInfo Is Nothing) Then
                command.Parameters(0).Value = Global.System.DBNull.Value
            Else
                command.Parameters(0).Value = CType(fc_closingInfo,String)
            End If
            If (fc_closingDate.HasValue = true) Then
                command.Parameters(1).Value = CType(fc_closingDate.Value,Integer)
            Else
                command.Parameters(1).Value = Global.System.DBNull.Value
            End If
            If (fc_invoiceNumber.HasValue = true) Then
                command.Parameters(2).Value = CType(fc_invoiceNumber.Value,Integer)
            Else
                command.Parameters(2).Value = Global.System.DBNull.Value
            End If
            If (fc_cuser Is Nothing) Then
                command.Parameters(3).Value = Global.System.DBNull.Value
            Else
                command.Parameters(3).Value = CType(fc_cuser,String)
            End If
            command.Parameters(4).Value = CType(Original_fc_account,Integer)
            command.Parameters(5).Value = CType(Original_fc_tank,Integer)
            If (Original_fc_callID Is Nothing) Then
                command.Parameters(6).Value = Global.System.DBNull.Value
            Else
                command.Parameters(6).Value = CType(Original_fc_callID,String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open
            End If
            Dim returnValue As Integer
            Try 
                returnValue = command.ExecuteNonQuery
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close
                End If
            End Try
            Return returnValue
        End Function
        
    End Class
    
End Namespace
