' Saves one vehicle inspection record through the adapter's insert command and returns the
' affected-row count the provider reports. Each argument is copied into the command's parameter
' collection by position, so the argument order must match the parameter order the command was
' built with. Absent strings and empty nullable values become database NULLs. Non-nullable values
' are passed as given. The connection is opened only when needed and closed again only if it
' started out closed, so a caller that holds an open connection, for example around a transaction,
' keeps it open after the call.
Namespace dataTableAdapters
    Partial Public Class VehicleInspectionAnswersTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        ''' <summary>
        ''' These attributes make the debugger step over this method and mark it as the default
        ''' insert method for design-time data binding tools such as an ObjectDataSource.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal vi_Date As Date, ByVal vi_Truck As Integer, ByVal vi_Driver As String, ByVal vi_Odometer As Global.System.Nullable(Of Integer), ByVal vi_Remarks As String, ByVal vi_Question_1 As Boolean, ByVal vi_Question_2 As Boolean, ByVal vi_Question_3 As Boolean, ByVal vi_Question_4 As Boolean, ByVal vi_Question_5 As Boolean, ByVal vi_Question_6 As Boolean, ByVal vi_Question_7 As Boolean, ByVal vi_Question_8 As Boolean, ByVal vi_Question_9 As Boolean, ByVal vi_Question_10 As Boolean, ByVal vi_Question_11 As Boolean, ByVal vi_Question_12 As Boolean, ByVal vi_Question_13 As Boolean, ByVal vi_Question_14 As Boolean, ByVal vi_Question_15 As Boolean, ByVal vi_Question_16 As Boolean, ByVal vi_Question_17 As Boolean, ByVal vi_Question_18 As Boolean, ByVal vi_Question_19 As Boolean, ByVal vi_Question_20 As Boolean, ByVal vi_Question_21 As Boolean, ByVal vi_Question_22 As Boolean, ByVal vi_Question_23 As Boolean, ByVal vi_Question_24 As Boolean, ByVal vi_Question_25 As Boolean, ByVal vi_Question_26 As Boolean, ByVal vi_Question_27 As Boolean, ByVal vi_Question_28 As Boolean, ByVal vi_Question_29 As Boolean, ByVal vi_Question_30 As Boolean, ByVal vi_Question_31 As Boolean, ByVal vi_Question_32 As Boolean, ByVal vi_Question_33 As Boolean, ByVal vi_Question_34 As Boolean, ByVal vi_Question_35 As Boolean, ByVal vi_Question_36 As Boolean, ByVal vi_Question_37 As Boolean, ByVal vi_Question_38 As Boolean, ByVal vi_Question_39 As Boolean, ByVal vi_Question_40 As Boolean, ByVal vi_Question_41 As Boolean, ByVal vi_Question_42 As Boolean, ByVal vi_Question_43 As Boolean, ByVal vi_Question_44 As Boolean, ByVal vi_Question_45 As Boolean, ByVal vi_Question_46 As Boolean, ByVal vi_Question_47 As Boolean, ByVal vi_Question_48 As Boolean, ByVal vi_Question_49 As Boolean, ByVal vi_Question_50 As Boolean, ByVal vi_Question_51 As Boolean, ByVal vi_Question_52 As Boolean, ByVal vi_Question_53 As String, ByVal vi_Question_54 As String, ByVal vi_Question_55 As String, ByVal vi_Question_56 As String, ByVal vi_Question_57 As String, ByVal vi_Question_58 As String, ByVal vi_Question_59 As String, ByVal vi_Question_60 As String, ByVal vi_Question_61 As String, ByVal vi_Question_62 As String, ByVal vi_time As Global.System.Nullable(Of Date)) As Integer
            ' Positions are fixed. Indexes 0 to 4 hold date, truck, driver, odometer and remarks.
            ' Question n goes to index n + 4, so question 1 is at 5, question 52 at 56 and
            ' question 62 at 66, and vi_time is at 67, giving 68 parameters in all. Inserting a
            ' new argument shifts every later index.
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(vi_Date,Date)
            Me.Adapter.InsertCommand.Parameters(1).Value = CType(vi_Truck,Integer)
            ' ADO.NET providers treat a parameter Value of Nothing as "not supplied" rather than
            ' NULL, so DBNull.Value is assigned to store a real database NULL. An empty string is
            ' not Nothing and is stored as an empty string.
            If (vi_Driver Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(2).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(vi_Driver,String)
            End If
            ' An odometer reading of 0 still has a value and is stored as 0. Only an empty
            ' Nullable becomes NULL.
            If (vi_Odometer.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(vi_Odometer.Value,Integer)
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = Global.System.DBNull.Value
            End If
            ' Remarks follow the same rule as the driver: Nothing becomes NULL and any string,
            ' even "", is stored as given.
            If (vi_Remarks Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(vi_Remarks,String)
            End If
            ' The yes/no answers are plain Booleans, so they can never be NULL. An unanswered
            ' question has to be passed as False by the caller, and it is then indistinguishable
            ' from an explicit "no".
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(vi_Question_1,Boolean)
            Me.Adapter.InsertCommand.Parameters(6).Value = CType(vi_Question_2,Boolean)
            Me.Adapter.InsertCommand.Parameters(7).Value = CType(vi_Question_3,Boolean)
            Me.Adapter.InsertCommand.Parameters(8).Value = CType(vi_Question_4,Boolean)
            Me.Adapter.InsertCommand.Parameters(9).Value = CType(vi_Question_5,Boolean)
            Me.Adapter.InsertCommand.Parameters(10).Value = CType(vi_Question_6,Boolean)
            Me.Adapter.InsertCommand.Parameters(11).Value = CType(vi_Question_7,Boolean)
            Me.Adapter.InsertCommand.Parameters(12).Value = CType(vi_Question_8,Boolean)
            Me.Adapter.InsertCommand.Parameters(13).Value = CType(vi_Question_9,Boolean)
            Me.Adapter.InsertCommand.Parameters(14).Value = CType(vi_Question_10,Boolean)
            Me.Adapter.InsertCommand.Parameters(15).Value = CType(vi_Question_11,Boolean)
            Me.Adapter.InsertCommand.Parameters(16).Value = CType(vi_Question_12,Boolean)
            Me.Adapter.InsertCommand.Parameters(17).Value = CType(vi_Question_13,Boolean)
            Me.Adapter.InsertCommand.Parameters(18).Value = CType(vi_Question_14,Boolean)
            Me.Adapter.InsertCommand.Parameters(19).Value = CType(vi_Question_15,Boolean)
            Me.Adapter.InsertCommand.Parameters(20).Value = CType(vi_Question_16,Boolean)
            Me.Adapter.InsertCommand.Parameters(21).Value = CType(vi_Question_17,Boolean)
            Me.Adapter.InsertCommand.Parameters(22).Value = CType(vi_Question_18,Boolean)
            Me.Adapter.InsertCommand.Parameters(23).Value = CType(vi_Question_19,Boolean)
            Me.Adapter.InsertCommand.Parameters(24).Value = CType(vi_Question_20,Boolean)
            Me.Adapter.InsertCommand.Parameters(25).Value = CType(vi_Question_21,Boolean)
            Me.Adapter.InsertCommand.Parameters(26).Value = CType(vi_Question_22,Boolean)
            Me.Adapter.InsertCommand.Parameters(27).Value = CType(vi_Question_23,Boolean)
            Me.Adapter.InsertCommand.Parameters(28).Value = CType(vi_Question_24,Boolean)
            Me.Adapter.InsertCommand.Parameters(29).Value = CType(vi_Question_25,Boolean)
            Me.Adapter.InsertCommand.Parameters(30).Value = CType(vi_Question_26,Boolean)
            Me.Adapter.InsertCommand.Parameters(31).Value = CType(vi_Question_27,Boolean)
            Me.Adapter.InsertCommand.Parameters(32).Value = CType(vi_Question_28,Boolean)
            ' Question 52 is the last Boolean, at index 56. From index 57 onward the parameters
            ' carry text.
            Me.Adapter.InsertCommand.Parameters(33).Value = CType(vi_Question_29,Boolean)
            Me.Adapter.InsertCommand.Parameters(34).Value = CType(vi_Question_30,Boolean)
            Me.Adapter.InsertCommand.Parameters(35).Value = CType(vi_Question_31,Boolean)
            Me.Adapter.InsertCommand.Parameters(36).Value = CType(vi_Question_32,Boolean)
            Me.Adapter.InsertCommand.Parameters(37).Value = CType(vi_Question_33,Boolean)
            Me.Adapter.InsertCommand.Parameters(38).Value = CType(vi_Question_34,Boolean)
            Me.Adapter.InsertCommand.Parameters(39).Value = CType(vi_Question_35,Boolean)
            Me.Adapter.InsertCommand.Parameters(40).Value = CType(vi_Question_36,Boolean)
            Me.Adapter.InsertCommand.Parameters(41).Value = CType(vi_Question_37,Boolean)
            Me.Adapter.InsertCommand.Parameters(42).Value = CType(vi_Question_38,Boolean)
            Me.Adapter.InsertCommand.Parameters(43).Value = CType(vi_Question_39,Boolean)
            Me.Adapter.InsertCommand.Parameters(44).Value = CType(vi_Question_40,Boolean)
            Me.Adapter.InsertCommand.Parameters(45).Value = CType(vi_Question_41,Boolean)
            Me.Adapter.InsertCommand.Parameters(46).Value = CType(vi_Question_42,Boolean)
            Me.Adapter.InsertCommand.Parameters(47).Value = CType(vi_Question_43,Boolean)
            Me.Adapter.InsertCommand.Parameters(48).Value = CType(vi_Question_44,Boolean)
            Me.Adapter.InsertCommand.Parameters(49).Value = CType(vi_Question_45,Boolean)
            Me.Adapter.InsertCommand.Parameters(50).Value = CType(vi_Question_46,Boolean)
            Me.Adapter.InsertCommand.Parameters(51).Value = CType(vi_Question_47,Boolean)
            Me.Adapter.InsertCommand.Parameters(52).Value = CType(vi_Question_48,Boolean)
            Me.Adapter.InsertCommand.Parameters(53).Value = CType(vi_Question_49,Boolean)
            Me.Adapter.InsertCommand.Parameters(54).Value = CType(vi_Question_50,Boolean)
            Me.Adapter.InsertCommand.Parameters(55).Value = CType(vi_Question_51,Boolean)
            Me.Adapter.InsertCommand.Parameters(56).Value = CType(vi_Question_52,Boolean)
            ' Text answers 53 to 62 each get their own Nothing check. Any of them left as Nothing
            ' is written as NULL independently of the others.
            If (vi_Question_53 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(57).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(57).Value = CType(vi_Question_53,String)
            End If
            If (vi_Question_54 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(58).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(58).Value = CType(vi_Question_54,String)
            End If
            If (vi_Question_55 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(59).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(59).Value = CType(vi_Question_55,String)
            End If
            If (vi_Question_56 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(60).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(60).Value = CType(vi_Question_56,String)
            End If
            If (vi_Question_57 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(61).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(61).Value = CType(vi_Question_57,String)
            End If
            If (vi_Question_58 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(62).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(62).Value = CType(vi_Question_58,String)
            End If
            If (vi_Question_59 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(63).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(63).Value = CType(vi_Question_59,String)
            End If
            If (vi_Question_60 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(64).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(64).Value = CType(vi_Question_60,String)
            End If
            If (vi_Question_61 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(65).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(65).Value = CType(vi_Question_61,String)
            End If
            ' Question 62 maps to index 66, the last text answer, directly before the time
            ' parameter.
            If (vi_Question_62 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(66).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(66).Value = CType(vi_Question_62,String)
            End If
            ' vi_time is optional, unlike vi_Date. Without a value it is stored as NULL, while
            ' vi_Date is always written.
            If (vi_time.HasValue = true) Then
                Me.Adapter.InsertCommand.Parameters(67).Value = CType(vi_time.Value,Date)
            Else
                Me.Adapter.InsertCommand.Parameters(67).Value = Global.System.DBNull.Value
            End If
            ' The state is recorded before any Open call, so the Finally block can restore it. If
            ' it were read after opening, the method could not tell whether it had opened the
            ' connection itself.
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            ' ConnectionState is a flags enumeration, so only the Open bit is tested. A combined
            ' state such as Open plus Executing still counts as open. For Closed (0), 0 And Open
            ' (1) gives 0, which differs from Open, so the connection is opened.
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                ' If Open throws, the Try block is never entered and the exception reaches the
                ' caller with no cleanup needed here.
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                ' ExecuteNonQuery runs the insert once and returns the number of rows the provider
                ' reports as affected. That number is returned unchanged.
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                ' The Finally block runs on success and on exceptions alike. The connection is
                ' closed only when it was Closed before the call. A connection the caller had
                ' already opened is left open, and a connection that was in any other starting
                ' state is not closed here either.
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
        
    End Class
    
End Namespace
