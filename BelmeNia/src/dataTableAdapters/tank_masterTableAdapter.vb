Option Strict Off
Option Explicit On

Namespace dataTableAdapters
    
    Partial Public Class tank_masterTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        ''' <summary>
        ''' Deletes one tank_master row only if every value it had when read still matches, so a row
        ''' changed by another user in the meantime is left alone. The result is the number of rows
        ''' removed. Zero is returned as a plain count and raises no exception here, so the caller
        ''' has to treat 0 as a conflict itself. DataObjectMethod marks this overload as the default
        ''' Delete for design-time data sources. GeneratedCode ties the member to the typed DataSet
        ''' designer, so a hand edit is replaced when the dataset is regenerated; column changes
        ''' belong in the dataset definition.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "16.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overloads Overridable Function Delete(ByVal Original_tm_account As Integer, ByVal Original_tm_tank As Integer, ByVal Original_tm_modified As Global.System.Nullable(Of Integer), ByVal Original_tm_updated As Global.System.Nullable(Of Date), ByVal Original_tm_serial As String, ByVal Original_tm_desc As String, ByVal Original_tm_taxcode As String, ByVal Original_tm_lat As Global.System.Nullable(Of Double), ByVal Original_tm_long As Global.System.Nullable(Of Double), ByVal Original_tm_size As Global.System.Nullable(Of Integer), ByVal Original_tm_kfactor As Global.System.Nullable(Of Integer), ByVal Original_tm_lastdd As Global.System.Nullable(Of Integer), ByVal Original_tm_nextdd As Global.System.Nullable(Of Integer), ByVal Original_tm_lastfill As Global.System.Nullable(Of Date), ByVal Original_tm_nextfill As Global.System.Nullable(Of Date), ByVal Original_tm_driver As Global.System.Nullable(Of Integer), ByVal Original_tm_route As String, ByVal Original_tm_comment1 As String, ByVal Original_tm_comment2 As String, ByVal Original_tm_comment3 As String, ByVal Original_tm_comment4 As String, ByVal Original_tm_ins1 As String, ByVal Original_tm_ins2 As String, ByVal Original_tm_ins3 As String, ByVal Original_tm_ins4 As String, ByVal Original_tm_ins5 As String, ByVal Original_tm_address1 As String, ByVal Original_tm_address2 As String, ByVal Original_tm_city As String, ByVal Original_tm_state As String, ByVal Original_tm_zip As Global.System.Nullable(Of Integer), ByVal Original_tm_fuel As String, ByVal Original_tm_fuse As String, ByVal Original_tm_dtyp As String, ByVal Original_tm_full As Global.System.Nullable(Of Double), ByVal Original_tm_pricecode As String, ByVal Original_tm_billthru As Global.System.Nullable(Of Integer), ByVal Original_tm_lookup As String, ByVal Original_tm_owned As String, ByVal Original_tm_pricetype As String, ByVal Original_tm_lastgal As Global.System.Nullable(Of Double), ByVal Original_tm_name As String, ByVal Original_tm_gascheck As Global.System.Nullable(Of Date), ByVal Original_tm_meter As String, ByVal Original_tm_metercode As String, ByVal Original_tm_montior As String, ByVal Original_tm_control As String, ByVal Original_tm_regserial1 As String, ByVal Original_tm_regserial2 As String, ByVal Original_tm_regserial3 As String, ByVal Original_tm_regserial4 As String, ByVal Original_tm_regdate1 As Global.System.Nullable(Of Date), ByVal Original_tm_regdate2 As Global.System.Nullable(Of Date), ByVal Original_tm_regdate3 As Global.System.Nullable(Of Date), ByVal Original_tm_regdate4 As Global.System.Nullable(Of Date), ByVal Original_tm_oktank As Boolean, ByVal Original_tm_datetank As Global.System.Nullable(Of Date), ByVal Original_tm_okpaint As Boolean, ByVal Original_tm_datepaint As Global.System.Nullable(Of Date), ByVal Original_tm_okgauge As Boolean, ByVal Original_tm_dategauge As Global.System.Nullable(Of Date), ByVal Original_tm_okfittings As Boolean, ByVal Original_tm_datefittings As Global.System.Nullable(Of Date), ByVal Original_tm_okpigtails As Boolean, ByVal Original_tm_datepigtails As Global.System.Nullable(Of Date), ByVal Original_tm_okrelief As Boolean, ByVal Original_tm_daterelief As Global.System.Nullable(Of Date), ByVal Original_tm_okleaktest As Boolean, ByVal Original_tm_dateleaktest As Global.System.Nullable(Of Date), ByVal Original_tm_okanode As Boolean, ByVal Original_tm_dateanode As Global.System.Nullable(Of Date), ByVal Original_tm_bname As String, ByVal Original_tm_dname As String, ByVal Original_tm_hpread As String, ByVal Original_tm_hpdate As Global.System.Nullable(Of Date), ByVal Original_tm_lpread As String, ByVal Original_tm_lpdate As Global.System.Nullable(Of Date), ByVal Original_tm_contract As Global.System.Nullable(Of Integer), ByVal Original_tm_consumptive As Global.System.Nullable(Of Integer), ByVal Original_tm_budg As String, ByVal Original_tm_ctptype As String, ByVal Original_tm_regdatem1 As Global.System.Nullable(Of Date), ByVal Original_tm_regdatem2 As Global.System.Nullable(Of Date), ByVal Original_tm_regdatem3 As Global.System.Nullable(Of Date), ByVal Original_tm_regdatem4 As Global.System.Nullable(Of Date), ByVal Original_tm_days1 As Global.System.Nullable(Of Integer), ByVal Original_tm_days2 As Global.System.Nullable(Of Integer), ByVal Original_tm_memo3 As String, ByVal Original_tm_sTank As String, ByVal Original_tm_sGauge As String, ByVal Original_tm_sPaint As String, ByVal Original_tm_sFittings As String, ByVal Original_tm_sLeak As String, ByVal Original_tm_sPigtails As String, ByVal Original_tm_sRelief As String, ByVal Original_tm_sAnode As String, ByVal Original_tm_termCode As Global.System.Nullable(Of Integer), ByVal Original_tm_item As String) As Integer
            ' Parameters are addressed only by position, so this code depends on the
            ' DeleteCommand's parameter collection keeping exactly this order. The two key columns
            ' take slots 0 and 1 and have no null indicator, because both are plain Integer and
            ' always carry a value. Every other column takes a pair: the column k places after the
            ' keys, counting from 0, uses slot 2+2k for its indicator and 3+2k for its value. For
            ' example, tm_modified is k=0 and uses 2 and 3. Adding or dropping a column in the
            ' command shifts every later pair, and all the indices below must move with it.
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_tm_account, Integer)
            ' tm_tank goes into slot 1 with the same direct assignment as tm_account: no branch
            ' and no indicator. A tm_tank of 0 is sent as the number 0 and compared as a key like
            ' any other. CType to Integer is a same-type conversion here, and assigning to Value
            ' boxes the Integer as Object.
            Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_tm_tank, Integer)
            ' Each nullable column is written as an indicator and a value that are always set
            ' together. With a value, the indicator is 0 and the value goes in the second slot.
            ' Without one, the indicator is 1 and the value slot gets DBNull. An equality test
            ' against NULL never succeeds in SQL, so the indicator is what lets a column that was
            ' NULL when read still count as unchanged. Mixing the two, such as 0 with DBNull or 1
            ' with a value, stops that column from matching, and the delete then removes nothing.
            If (Original_tm_modified.HasValue = true) Then
                ' In this branch the indicator is the constant 0, boxed by CType(0,Object). The
                ' indicator and value assignments do not depend on each other, so only what both
                ' slots hold when ExecuteNonQuery runs decides whether this column matches.
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(0,Object)
                ' Original_tm_modified.Value is read only inside the HasValue branch, because
                ' reading Value from an empty Nullable throws InvalidOperationException. The CType
                ' to Integer leaves the number as it is. The same guard protects every numeric and
                ' date pair that follows.
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_tm_modified.Value,Integer)
            Else
                ' Nothing for tm_modified lands in this branch. A caller whose row held a number
                ' in tm_modified but passes Nothing sends 1 and DBNull, which describes the row as
                ' having had no tm_modified rather than the number it held.
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(1,Object)
                ' DBNull.Value is the ADO.NET marker for a database NULL. Nothing would leave the
                ' parameter without a value rather than set it to NULL, so every NULL case in this
                ' method assigns DBNull.Value explicitly.
                Me.Adapter.DeleteCommand.Parameters(3).Value = Global.System.DBNull.Value
            End If
            ' Dates are passed through unchanged, time of day included. The original must be the
            ' value exactly as it was read from the row, not one re-entered or trimmed to the
            ' date, or the row will not be found.
            If (Original_tm_updated.HasValue = true) Then
                ' tm_updated is the second nullable pair, k=1, so its indicator is 2+2*1=4 and its
                ' value is 5.
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_tm_updated.Value,Date)
            Else
                ' A row whose tm_updated was NULL when read is described by passing Nothing, which
                ' puts 1 in slot 4 and DBNull in slot 5. A placeholder date such as the current
                ' time would describe a different row.
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(5).Value = Global.System.DBNull.Value
            End If
            ' String columns test Is Nothing, not emptiness. Nothing becomes NULL with indicator
            ' 1, while an empty string is a real value with indicator 0 and is compared as one.
            ' The original must keep whichever of the two the row held when read.
            If (Original_tm_serial Is Nothing) Then
                ' tm_serial is the first string pair, k=2, slots 6 and 7. The branch order is the
                ' reverse of the numeric pairs: the absent case is tested first, so here 1 is
                ' written under the If and 0 under the Else.
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(0,Object)
                ' CType to String is a same-type conversion, and no trimming or case change is
                ' applied. The text goes to slot 7 exactly as passed, trailing spaces and letter
                ' case included.
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_tm_serial,String)
            End If
            ' tm_desc is k=3, slots 8 and 9. Like every string pair, it decides on Is Nothing
            ' before either slot is written.
            If (Original_tm_desc Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_tm_desc,String)
            End If
            ' tm_taxcode is k=4, slots 10 and 11, the last string before the two Double pairs for
            ' tm_lat and tm_long.
            If (Original_tm_taxcode Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(11).Value = CType(Original_tm_taxcode,String)
            End If
            ' tm_lat and tm_long are Doubles matched for equality, so they must come back exactly
            ' as read. A value parsed again from display text or recomputed can differ in its last
            ' digits and keep the row from matching.
            If (Original_tm_lat.HasValue = true) Then
                ' tm_lat is k=5, so 2+2*5=12 for the indicator and 13 for the Double.
                Me.Adapter.DeleteCommand.Parameters(12).Value = CType(0,Object)
                ' The Double is boxed unchanged and this method applies no rounding or range
                ' check, so the value in slot 13 is bit for bit what the caller passed.
                Me.Adapter.DeleteCommand.Parameters(13).Value = CType(Original_tm_lat.Value,Double)
            Else
                ' A NULL tm_lat writes 1 and DBNull to slots 12 and 13 independently of tm_long,
                ' so one coordinate can be described as NULL while the other carries a number.
                Me.Adapter.DeleteCommand.Parameters(12).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(13).Value = Global.System.DBNull.Value
            End If
            ' tm_long is k=6, slots 14 and 15. Both coordinates are Nullable(Of Double), so
            ' passing them in swapped order still compiles and only shows up as a row that is not
            ' found.
            If (Original_tm_long.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(14).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(15).Value = CType(Original_tm_long.Value,Double)
            Else
                Me.Adapter.DeleteCommand.Parameters(14).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(15).Value = Global.System.DBNull.Value
            End If
            ' tm_size, tm_kfactor, tm_lastdd and tm_nextdd are four nullable Integer pairs in a
            ' row, at k=7 to 10 and slots 16 to 23.
            If (Original_tm_size.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(16).Value = CType(0,Object)
                ' A tm_size of 0 still has HasValue True, so it goes out as indicator 0 with value
                ' 0 and is never folded into the NULL case. Only Nothing reaches the Else branch.
                Me.Adapter.DeleteCommand.Parameters(17).Value = CType(Original_tm_size.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(16).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(17).Value = Global.System.DBNull.Value
            End If
            ' tm_kfactor is k=8, so 2+16=18 and 19.
            If (Original_tm_kfactor.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(18).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(19).Value = CType(Original_tm_kfactor.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(18).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(19).Value = Global.System.DBNull.Value
            End If
            ' tm_lastdd is k=9, slots 20 and 21, and tm_nextdd follows at 22 and 23. Both are
            ' Nullable(Of Integer), so the compiler cannot catch them being passed in each other's
            ' place.
            If (Original_tm_lastdd.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(20).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(21).Value = CType(Original_tm_lastdd.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(20).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(21).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_nextdd.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(22).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(23).Value = CType(Original_tm_nextdd.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(22).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(23).Value = Global.System.DBNull.Value
            End If
            ' tm_lastfill and tm_nextfill are nullable Dates at k=11 and 12, slots 24 to 27, and
            ' each carries its time of day through to the parameter.
            If (Original_tm_lastfill.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(24).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(25).Value = CType(Original_tm_lastfill.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(24).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(25).Value = Global.System.DBNull.Value
            End If
            ' tm_nextfill is k=12, so 2+24=26 for its indicator and 27 for the Date.
            If (Original_tm_nextfill.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(26).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(27).Value = CType(Original_tm_nextfill.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(26).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(27).Value = Global.System.DBNull.Value
            End If
            ' tm_driver is a nullable Integer at k=13, slots 28 and 29. It is the last numeric
            ' pair before the run of string columns that begins with tm_route.
            If (Original_tm_driver.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(28).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(29).Value = CType(Original_tm_driver.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(28).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(29).Value = Global.System.DBNull.Value
            End If
            ' From tm_route at k=14 through tm_state at k=27 come fourteen string pairs in a row,
            ' slots 30 to 57, all using the Nothing-first branch.
            If (Original_tm_route Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(30).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(31).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(30).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(31).Value = CType(Original_tm_route,String)
            End If
            ' tm_comment1 to tm_comment4 take k=15 to 18. Comment n uses 30+2n and 31+2n, so
            ' tm_comment1 is 32 and 33 and tm_comment4 is 38 and 39.
            If (Original_tm_comment1 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(32).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(33).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(32).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(33).Value = CType(Original_tm_comment1,String)
            End If
            If (Original_tm_comment2 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(34).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(35).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(34).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(35).Value = CType(Original_tm_comment2,String)
            End If
            If (Original_tm_comment3 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(36).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(37).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(36).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(37).Value = CType(Original_tm_comment3,String)
            End If
            If (Original_tm_comment4 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(38).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(39).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(38).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(39).Value = CType(Original_tm_comment4,String)
            End If
            ' tm_ins1 to tm_ins5 take k=19 to 23. Ins n uses 38+2n and 39+2n, so tm_ins1 is 40 and
            ' 41 and tm_ins5 is 48 and 49.
            If (Original_tm_ins1 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(40).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(41).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(40).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(41).Value = CType(Original_tm_ins1,String)
            End If
            If (Original_tm_ins2 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(42).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(43).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(42).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(43).Value = CType(Original_tm_ins2,String)
            End If
            If (Original_tm_ins3 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(44).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(45).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(44).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(45).Value = CType(Original_tm_ins3,String)
            End If
            If (Original_tm_ins4 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(46).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(47).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(46).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(47).Value = CType(Original_tm_ins4,String)
            End If
            If (Original_tm_ins5 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(48).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(49).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(48).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(49).Value = CType(Original_tm_ins5,String)
            End If
            ' tm_address1 is k=24, so 2+48=50 and 51. tm_address2, tm_city and tm_state follow
            ' with indicators at 52, 54 and 56.
            If (Original_tm_address1 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(50).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(51).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(50).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(51).Value = CType(Original_tm_address1,String)
            End If
            If (Original_tm_address2 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(52).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(53).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(52).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(53).Value = CType(Original_tm_address2,String)
            End If
            ' tm_city is k=26, so 2+52=54 and 55.
            If (Original_tm_city Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(54).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(55).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(54).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(55).Value = CType(Original_tm_city,String)
            End If
            ' tm_state at k=27, slots 56 and 57, closes the string run. The next pair, tm_zip,
            ' switches back to the HasValue test.
            If (Original_tm_state Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(56).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(57).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(56).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(57).Value = CType(Original_tm_state,String)
            End If
            ' tm_zip is a nullable Integer and uses the numeric pattern; it sits at k=28, so
            ' 2+2*28=58 for the indicator and 59 for the value.
            If (Original_tm_zip.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(58).Value = CType(0,Object)
                ' An Integer holds no leading zeros, so the original passed here is the number
                ' itself and not padded text. The CType to Integer does not change it.
                Me.Adapter.DeleteCommand.Parameters(59).Value = CType(Original_tm_zip.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(58).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(59).Value = Global.System.DBNull.Value
            End If
            ' tm_fuel, tm_fuse and tm_dtyp are strings at k=29 to 31, slots 60 to 65, directly
            ' before the Double tm_full.
            If (Original_tm_fuel Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(60).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(61).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(60).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(61).Value = CType(Original_tm_fuel,String)
            End If
            If (Original_tm_fuse Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(62).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(63).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(62).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(63).Value = CType(Original_tm_fuse,String)
            End If
            If (Original_tm_dtyp Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(64).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(65).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(64).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(65).Value = CType(Original_tm_dtyp,String)
            End If
            ' tm_full, and tm_lastgal further on, are Doubles under the same exact-match rule as
            ' tm_lat and tm_long.
            If (Original_tm_full.HasValue = true) Then
                ' tm_full is k=32, so 2+64=66 for the indicator and 67 for the Double.
                Me.Adapter.DeleteCommand.Parameters(66).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(67).Value = CType(Original_tm_full.Value,Double)
            Else
                Me.Adapter.DeleteCommand.Parameters(66).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(67).Value = Global.System.DBNull.Value
            End If
            ' tm_pricecode is a string at k=33, slots 68 and 69, between the Double tm_full and
            ' the Integer tm_billthru.
            If (Original_tm_pricecode Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(68).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(69).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(68).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(69).Value = CType(Original_tm_pricecode,String)
            End If
            ' tm_billthru is a nullable Integer at k=34, so 2+68=70 and 71.
            If (Original_tm_billthru.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(70).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(71).Value = CType(Original_tm_billthru.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(70).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(71).Value = Global.System.DBNull.Value
            End If
            ' tm_lookup, tm_owned and tm_pricetype are strings at k=35 to 37, slots 72 to 77.
            If (Original_tm_lookup Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(72).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(73).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(72).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(73).Value = CType(Original_tm_lookup,String)
            End If
            If (Original_tm_owned Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(74).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(75).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(74).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(75).Value = CType(Original_tm_owned,String)
            End If
            If (Original_tm_pricetype Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(76).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(77).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(76).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(77).Value = CType(Original_tm_pricetype,String)
            End If
            ' tm_lastgal is k=38, so 2+76=78 and 79. A value of 0.0 has HasValue True and is sent
            ' as a number, not as NULL.
            If (Original_tm_lastgal.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(78).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(79).Value = CType(Original_tm_lastgal.Value,Double)
            Else
                Me.Adapter.DeleteCommand.Parameters(78).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(79).Value = Global.System.DBNull.Value
            End If
            ' tm_name is a string at k=39, slots 80 and 81.
            If (Original_tm_name Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(80).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(81).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(80).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(81).Value = CType(Original_tm_name,String)
            End If
            ' tm_gascheck, at k=40 with slots 82 and 83, is the only nullable Date between
            ' tm_nextfill and the tm_regdate group.
            If (Original_tm_gascheck.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(82).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(83).Value = CType(Original_tm_gascheck.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(82).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(83).Value = Global.System.DBNull.Value
            End If
            ' tm_meter, tm_metercode, tm_montior and tm_control are strings at k=41 to 44, slots
            ' 84 to 91.
            If (Original_tm_meter Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(84).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(85).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(84).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(85).Value = CType(Original_tm_meter,String)
            End If
            If (Original_tm_metercode Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(86).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(87).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(86).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(87).Value = CType(Original_tm_metercode,String)
            End If
            If (Original_tm_montior Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(88).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(89).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(88).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(89).Value = CType(Original_tm_montior,String)
            End If
            If (Original_tm_control Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(90).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(91).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(90).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(91).Value = CType(Original_tm_control,String)
            End If
            ' tm_regserial1 to tm_regserial4 take k=45 to 48. Regserial n uses 90+2n and 91+2n, so
            ' tm_regserial4 ends at 99, right before tm_regdate1 at 100.
            If (Original_tm_regserial1 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(92).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(93).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(92).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(93).Value = CType(Original_tm_regserial1,String)
            End If
            If (Original_tm_regserial2 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(94).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(95).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(94).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(95).Value = CType(Original_tm_regserial2,String)
            End If
            If (Original_tm_regserial3 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(96).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(97).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(96).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(97).Value = CType(Original_tm_regserial3,String)
            End If
            If (Original_tm_regserial4 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(98).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(99).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(98).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(99).Value = CType(Original_tm_regserial4,String)
            End If
            ' The four tm_regdate columns sit at k=49 through 52. tm_regdate1 uses 2+2*49=100 and
            ' 101, and tm_regdate4 ends at 107, just before the inspection block that starts at
            ' 108.
            If (Original_tm_regdate1.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(100).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(101).Value = CType(Original_tm_regdate1.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(100).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(101).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_regdate2.HasValue = true) Then
                ' tm_regdate n uses 98+2n and 99+2n, so tm_regdate2 is 102 and 103 and tm_regdate3
                ' is 104 and 105.
                Me.Adapter.DeleteCommand.Parameters(102).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(103).Value = CType(Original_tm_regdate2.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(102).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(103).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_regdate3.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(104).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(105).Value = CType(Original_tm_regdate3.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(104).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(105).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_regdate4.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(106).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(107).Value = CType(Original_tm_regdate4.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(106).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(107).Value = Global.System.DBNull.Value
            End If
            ' The ok* columns are plain Boolean and cannot be Nothing, so there is no branch: the
            ' indicator is always 0 and the value is always compared. The indicator slot is still
            ' filled so that every later pair keeps its position. A False original is a real value
            ' here, not an absent one.
            Me.Adapter.DeleteCommand.Parameters(108).Value = CType(0,Object)
            ' Because the argument is a non-nullable Boolean, this signature offers no way to
            ' describe a tm_oktank that was NULL when read. Whichever of True or False the caller
            ' passes goes to slot 109 and is compared as that value.
            Me.Adapter.DeleteCommand.Parameters(109).Value = CType(Original_tm_oktank,Boolean)
            ' From 108 to 139 the inspection items repeat the same four-slot shape: a Boolean
            ' pair, then a nullable date pair. Eight items times 4 slots is 32 slots, running
            ' tank, paint, gauge, fittings, pigtails, relief, leaktest, anode. Slot k of item n,
            ' counting from 0, is 108+4n+k. For example, tm_dateanode is n=7 and uses 136+2=138
            ' and 139.
            If (Original_tm_datetank.HasValue = true) Then
                ' tm_datetank is item n=0, slot k=2, so 108+0+2=110 and 111.
                Me.Adapter.DeleteCommand.Parameters(110).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(111).Value = CType(Original_tm_datetank.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(110).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(111).Value = Global.System.DBNull.Value
            End If
            ' tm_okpaint opens item n=1 at 108+4=112, again with a constant indicator of 0 and no
            ' branch.
            Me.Adapter.DeleteCommand.Parameters(112).Value = CType(0,Object)
            Me.Adapter.DeleteCommand.Parameters(113).Value = CType(Original_tm_okpaint,Boolean)
            ' tm_datepaint is item n=1, slot k=2, so 108+4+2=114 and 115.
            If (Original_tm_datepaint.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(114).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(115).Value = CType(Original_tm_datepaint.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(114).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(115).Value = Global.System.DBNull.Value
            End If
            ' tm_okgauge is item n=2 at 116 and 117, coming after paint here. Among the string
            ' columns further down, tm_sGauge comes before tm_sPaint instead.
            Me.Adapter.DeleteCommand.Parameters(116).Value = CType(0,Object)
            Me.Adapter.DeleteCommand.Parameters(117).Value = CType(Original_tm_okgauge,Boolean)
            ' tm_dategauge is 108+8+2=118 and 119.
            If (Original_tm_dategauge.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(118).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(119).Value = CType(Original_tm_dategauge.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(118).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(119).Value = Global.System.DBNull.Value
            End If
            ' tm_okfittings opens item n=3 at 108+12=120, and its date pair is 122 and 123.
            Me.Adapter.DeleteCommand.Parameters(120).Value = CType(0,Object)
            Me.Adapter.DeleteCommand.Parameters(121).Value = CType(Original_tm_okfittings,Boolean)
            If (Original_tm_datefittings.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(122).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(123).Value = CType(Original_tm_datefittings.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(122).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(123).Value = Global.System.DBNull.Value
            End If
            ' tm_okpigtails opens item n=4 at 124, and tm_datepigtails follows at 108+16+2=126 and
            ' 127.
            Me.Adapter.DeleteCommand.Parameters(124).Value = CType(0,Object)
            Me.Adapter.DeleteCommand.Parameters(125).Value = CType(Original_tm_okpigtails,Boolean)
            If (Original_tm_datepigtails.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(126).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(127).Value = CType(Original_tm_datepigtails.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(126).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(127).Value = Global.System.DBNull.Value
            End If
            ' tm_okrelief opens item n=5 at 128, with tm_daterelief at 130 and 131.
            Me.Adapter.DeleteCommand.Parameters(128).Value = CType(0,Object)
            Me.Adapter.DeleteCommand.Parameters(129).Value = CType(Original_tm_okrelief,Boolean)
            If (Original_tm_daterelief.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(130).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(131).Value = CType(Original_tm_daterelief.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(130).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(131).Value = Global.System.DBNull.Value
            End If
            ' tm_okleaktest opens item n=6 at 132, after tm_okrelief. Among the strings further
            ' down, the matching tm_sLeak comes before tm_sPigtails instead.
            Me.Adapter.DeleteCommand.Parameters(132).Value = CType(0,Object)
            Me.Adapter.DeleteCommand.Parameters(133).Value = CType(Original_tm_okleaktest,Boolean)
            If (Original_tm_dateleaktest.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(134).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(135).Value = CType(Original_tm_dateleaktest.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(134).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(135).Value = Global.System.DBNull.Value
            End If
            ' tm_okanode opens item n=7 at 108+28=136, the last of the eight.
            Me.Adapter.DeleteCommand.Parameters(136).Value = CType(0,Object)
            Me.Adapter.DeleteCommand.Parameters(137).Value = CType(Original_tm_okanode,Boolean)
            If (Original_tm_dateanode.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(138).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(139).Value = CType(Original_tm_dateanode.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(138).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(139).Value = Global.System.DBNull.Value
            End If
            ' After the inspection block the mixed pattern resumes. Strings branch on Is Nothing
            ' and the numeric and date columns branch on HasValue, but both kinds fill the same
            ' indicator/value pair.
            If (Original_tm_bname Is Nothing) Then
                ' tm_bname is k=69, so 2+138=140 and 141, the first slots after the inspection
                ' block.
                Me.Adapter.DeleteCommand.Parameters(140).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(141).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(140).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(141).Value = CType(Original_tm_bname,String)
            End If
            ' tm_dname is k=70, slots 142 and 143.
            If (Original_tm_dname Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(142).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(143).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(142).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(143).Value = CType(Original_tm_dname,String)
            End If
            ' tm_hpread and tm_lpread are strings, while tm_hpdate and tm_lpdate are nullable
            ' Dates. Slots 144 to 151 therefore alternate string, date, string, date, and each
            ' pair keeps its own kind of branch.
            If (Original_tm_hpread Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(144).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(145).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(144).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(145).Value = CType(Original_tm_hpread,String)
            End If
            ' tm_hpdate is k=72, so 2+144=146 and 147.
            If (Original_tm_hpdate.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(146).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(147).Value = CType(Original_tm_hpdate.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(146).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(147).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_lpread Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(148).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(149).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(148).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(149).Value = CType(Original_tm_lpread,String)
            End If
            ' tm_lpdate is k=74, so 2+148=150 and 151.
            If (Original_tm_lpdate.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(150).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(151).Value = CType(Original_tm_lpdate.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(150).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(151).Value = Global.System.DBNull.Value
            End If
            ' tm_contract and tm_consumptive are nullable Integers at k=75 and 76, slots 152 to
            ' 155.
            If (Original_tm_contract.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(152).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(153).Value = CType(Original_tm_contract.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(152).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(153).Value = Global.System.DBNull.Value
            End If
            ' tm_consumptive is k=76, so 2+152=154 and 155.
            If (Original_tm_consumptive.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(154).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(155).Value = CType(Original_tm_consumptive.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(154).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(155).Value = Global.System.DBNull.Value
            End If
            ' tm_budg and tm_ctptype are strings at k=77 and 78, slots 156 to 159.
            If (Original_tm_budg Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(156).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(157).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(156).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(157).Value = CType(Original_tm_budg,String)
            End If
            If (Original_tm_ctptype Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(158).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(159).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(158).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(159).Value = CType(Original_tm_ctptype,String)
            End If
            ' The tm_regdatem columns are a separate group from tm_regdate above, at k=79 through
            ' 82. tm_regdatem1 uses 2+2*79=160 and 161. Swapping the two groups in a call still
            ' compiles, because every one of them is a nullable Date, but the row would not match.
            If (Original_tm_regdatem1.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(160).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(161).Value = CType(Original_tm_regdatem1.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(160).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(161).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_regdatem2.HasValue = true) Then
                ' tm_regdatem n uses 158+2n and 159+2n. tm_regdatem2 is therefore 162 and 163, and
                ' tm_regdatem4 ends at 167, just before tm_days1.
                Me.Adapter.DeleteCommand.Parameters(162).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(163).Value = CType(Original_tm_regdatem2.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(162).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(163).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_regdatem3.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(164).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(165).Value = CType(Original_tm_regdatem3.Value,Date)
            Else
                Me.Adapter.DeleteCommand.Parameters(164).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(165).Value = Global.System.DBNull.Value
            End If
            If (Original_tm_regdatem4.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(166).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(167).Value = CType(Original_tm_regdatem4.Value,Date)
            Else
                ' For a NULL tm_regdatem4 this branch leaves 1 in 166 and DBNull in 167 without
                ' touching the other three regdatem pairs.
                Me.Adapter.DeleteCommand.Parameters(166).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(167).Value = Global.System.DBNull.Value
            End If
            ' tm_days1 and tm_days2 are nullable Integers at 168 to 171 and follow the numeric
            ' pattern.
            If (Original_tm_days1.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(168).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(169).Value = CType(Original_tm_days1.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(168).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(169).Value = Global.System.DBNull.Value
            End If
            ' tm_days2 is k=84, so 2+168=170 and 171.
            If (Original_tm_days2.HasValue = true) Then
                Me.Adapter.DeleteCommand.Parameters(170).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(171).Value = CType(Original_tm_days2.Value,Integer)
            Else
                Me.Adapter.DeleteCommand.Parameters(170).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(171).Value = Global.System.DBNull.Value
            End If
            ' tm_memo3 is a string at k=85, slots 172 and 173.
            If (Original_tm_memo3 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(172).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(173).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(172).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(173).Value = CType(Original_tm_memo3,String)
            End If
            ' The eight tm_s strings take k=86 to 93, slots 174 to 189, in the order Tank, Gauge,
            ' Paint, Fittings, Leak, Pigtails, Relief, Anode. That differs from the ok and date
            ' block, so mapping one group onto the other by position would put values in the wrong
            ' slots.
            If (Original_tm_sTank Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(174).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(175).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(174).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(175).Value = CType(Original_tm_sTank,String)
            End If
            If (Original_tm_sGauge Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(176).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(177).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(176).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(177).Value = CType(Original_tm_sGauge,String)
            End If
            ' tm_sPaint is k=88, so 2+176=178 and 179.
            If (Original_tm_sPaint Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(178).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(179).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(178).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(179).Value = CType(Original_tm_sPaint,String)
            End If
            If (Original_tm_sFittings Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(180).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(181).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(180).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(181).Value = CType(Original_tm_sFittings,String)
            End If
            ' tm_sLeak is k=90, slots 182 and 183.
            If (Original_tm_sLeak Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(182).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(183).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(182).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(183).Value = CType(Original_tm_sLeak,String)
            End If
            If (Original_tm_sPigtails Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(184).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(185).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(184).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(185).Value = CType(Original_tm_sPigtails,String)
            End If
            If (Original_tm_sRelief Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(186).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(187).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(186).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(187).Value = CType(Original_tm_sRelief,String)
            End If
            ' tm_sAnode is k=93, slots 188 and 189. Both inspection groups end with anode.
            If (Original_tm_sAnode Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(188).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(189).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(188).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(189).Value = CType(Original_tm_sAnode,String)
            End If
            ' tm_termCode is a nullable Integer at k=94, so 2+2*94=190 and 191.
            If (Original_tm_termCode.HasValue = true) Then
                ' A tm_termCode of 0 has HasValue True and goes out as indicator 0 with value 0 in
                ' slots 190 and 191. Only Nothing produces 1 and DBNull.
                Me.Adapter.DeleteCommand.Parameters(190).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(191).Value = CType(Original_tm_termCode.Value,Integer)
            Else
                ' With no tm_termCode, 1 goes to 190 and DBNull to 191, leaving the tm_item pair
                ' that follows unaffected.
                Me.Adapter.DeleteCommand.Parameters(190).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(191).Value = Global.System.DBNull.Value
            End If
            ' tm_item is the last pair, k=95, at 192 and 193. The command therefore holds
            ' 2+96*2=194 parameters, and a collection of any other size means the indices above no
            ' longer line up.
            If (Original_tm_item Is Nothing) Then
                ' Arguments and pairs line up one for one. Argument m, counting from 1 with the
                ' keys as 1 and 2, uses slots 2m-4 and 2m-3 for every m from 3. tm_item is
                ' argument 98, so 2*98-4=192 and 193.
                Me.Adapter.DeleteCommand.Parameters(192).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(193).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(192).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(193).Value = CType(Original_tm_item,String)
            End If
            ' The state is recorded before anything is opened so that the Finally block can put it
            ' back. A connection the caller already had open stays open, and one opened here is
            ' closed again.
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            ' ConnectionState is a flags enum, so the test masks with Open instead of comparing
            ' for equality. A state that includes the Open bit alongside others counts as already
            ' open and is not opened again.
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                ' Opening here lets callers hand over a closed connection. If Open throws, control
                ' never reaches the Try block, so nothing is left open that needs closing.
                Me.Adapter.DeleteCommand.Connection.Open
            End If
            ' The Try has no Catch, so an exception thrown by ExecuteNonQuery reaches the caller
            ' unchanged once the Finally block has run.
            Try 
                ' The affected-row count is returned without any checks. When tm_account and
                ' tm_tank identify one row, 1 means it was deleted and 0 means the stored values
                ' no longer match those passed in. Every parameter value set above remains on the
                ' shared DeleteCommand after the call, and the next call overwrites it, so two
                ' calls on the same adapter must not run at the same time.
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                ' Return inside Try still runs Finally before control reaches the caller, so a
                ' connection this call opened is already closed by the time the count is seen.
                Return returnValue
            Finally
                ' This runs whether or not ExecuteNonQuery throws. It closes the connection only
                ' if it was Closed on entry, so a connection the caller opened, for example to run
                ' several commands together, is still open afterwards.
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    ' The test compares for equality with Closed rather than masking as the open
                    ' check does. Only an entry state of exactly Closed leads to Close here.
                    Me.Adapter.DeleteCommand.Connection.Close
                End If
            End Try
        End Function
        
    End Class
    
End Namespace
