Option Strict Off
Option Explicit On

Partial Public Class data

    Partial Public Class tran_codesDataTable
        Inherits Global.System.Data.TypedTableBase(Of tran_codesRow)

        Public Sub New()
            Me.TableName = "tran_codes"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tran_codesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tran_codesRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("tc_code", GetType(Integer))
            Me.Columns.Add("tc_desc", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("tc_code")}
        End Sub
    End Class

    Partial Public Class tran_codesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property tc_code() As Integer
            Get
                Return CType(GetValue(Me, "tc_code"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tc_code") = value
            End Set
        End Property

        Public Property tc_desc() As String
            Get
                Return CType(GetValue(Me, "tc_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("tc_desc") = value
            End Set
        End Property
    End Class

    Partial Public Class tran_typesDataTable
        Inherits Global.System.Data.TypedTableBase(Of tran_typesRow)

        Public Sub New()
            Me.TableName = "tran_types"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tran_typesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tran_typesRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("tt_type", GetType(String))
            Me.Columns.Add("tt_desc", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("tt_type")}
        End Sub
    End Class

    Partial Public Class tran_typesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class truck_inspectionDataTable
        Inherits Global.System.Data.TypedTableBase(Of truck_inspectionRow)

        Public Sub New()
            Me.TableName = "truck_inspection"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New truck_inspectionRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(truck_inspectionRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ti_date", GetType(Date))
            Me.Columns.Add("ti_truck", GetType(Integer))
            Me.Columns.Add("ti_driver", GetType(Integer))
            Me.Columns.Add("ti_odometer", GetType(Integer))
            Me.Columns.Add("ti_time", GetType(Date))
            Me.Columns.Add("ti_defects", GetType(Boolean))
            Me.Columns.Add("ti_repairs", GetType(Boolean))
            Me.Columns.Add("ti_remarks", GetType(String))
            Me.Columns.Add("ti_item01", GetType(Boolean))
            Me.Columns.Add("ti_item02", GetType(Boolean))
            Me.Columns.Add("ti_item03", GetType(Boolean))
            Me.Columns.Add("ti_item04", GetType(Boolean))
            Me.Columns.Add("ti_item05", GetType(Boolean))
            Me.Columns.Add("ti_item06", GetType(Boolean))
            Me.Columns.Add("ti_item07", GetType(Boolean))
            Me.Columns.Add("ti_item08", GetType(Boolean))
            Me.Columns.Add("ti_item09", GetType(Boolean))
            Me.Columns.Add("ti_item10", GetType(Boolean))
            Me.Columns.Add("ti_item11", GetType(Boolean))
            Me.Columns.Add("ti_item12", GetType(Boolean))
            Me.Columns.Add("ti_item13", GetType(Boolean))
            Me.Columns.Add("ti_item14", GetType(Boolean))
            Me.Columns.Add("ti_item15", GetType(Boolean))
            Me.Columns.Add("ti_item16", GetType(Boolean))
            Me.Columns.Add("ti_item17", GetType(Boolean))
            Me.Columns.Add("ti_item18", GetType(Boolean))
            Me.Columns.Add("ti_item19", GetType(Boolean))
            Me.Columns.Add("ti_item20", GetType(Boolean))
            Me.Columns.Add("ti_item21", GetType(Boolean))
            Me.Columns.Add("ti_item22", GetType(Boolean))
            Me.Columns.Add("ti_item23", GetType(Boolean))
            Me.Columns.Add("ti_item24", GetType(Boolean))
            Me.Columns.Add("ti_item25", GetType(Boolean))
            Me.Columns.Add("ti_item26", GetType(Boolean))
            Me.Columns.Add("ti_item27", GetType(Boolean))
            Me.Columns.Add("ti_item28", GetType(Boolean))
            Me.Columns.Add("ti_item29", GetType(Boolean))
            Me.Columns.Add("ti_item30", GetType(Boolean))
            Me.Columns.Add("ti_item31", GetType(Boolean))
            Me.Columns.Add("ti_item32", GetType(Boolean))
            Me.Columns.Add("ti_item33", GetType(Boolean))
            Me.Columns.Add("ti_item34", GetType(Boolean))
            Me.Columns.Add("ti_item35", GetType(Boolean))
            Me.Columns.Add("ti_item36", GetType(Boolean))
            Me.Columns.Add("ti_item37", GetType(Boolean))
            Me.Columns.Add("ti_item38", GetType(Boolean))
            Me.Columns.Add("ti_item39", GetType(Boolean))
            Me.Columns.Add("ti_item40", GetType(Boolean))
            Me.Columns.Add("ti_item41", GetType(Boolean))
            Me.Columns.Add("ti_item42", GetType(Boolean))
            Me.Columns.Add("ti_item43", GetType(Boolean))
            Me.Columns.Add("ti_item44", GetType(Boolean))
            Me.Columns.Add("ti_item45", GetType(Boolean))
            Me.Columns.Add("ti_item46", GetType(Boolean))
            Me.Columns.Add("ti_item47", GetType(Boolean))
            Me.Columns.Add("ti_item48", GetType(Boolean))
            Me.Columns.Add("ti_item49", GetType(Boolean))
            Me.Columns.Add("ti_item50", GetType(Boolean))
            Me.Columns.Add("ti_modified", GetType(Boolean))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("ti_date"), Me.Columns("ti_truck")}
        End Sub
    End Class

    Partial Public Class truck_inspectionRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ti_date() As Date
            Get
                Return CType(GetValue(Me, "ti_date"), Date)
            End Get
            Set(ByVal value As Date)
                Me("ti_date") = value
            End Set
        End Property

        Public Property ti_truck() As Integer
            Get
                Return CType(GetValue(Me, "ti_truck"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ti_truck") = value
            End Set
        End Property

        Public Property ti_driver() As Integer
            Get
                Return CType(GetValue(Me, "ti_driver"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ti_driver") = value
            End Set
        End Property

        Public Property ti_odometer() As Integer
            Get
                Return CType(GetValue(Me, "ti_odometer"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ti_odometer") = value
            End Set
        End Property

        Public Property ti_time() As Date
            Get
                Return CType(GetValue(Me, "ti_time"), Date)
            End Get
            Set(ByVal value As Date)
                Me("ti_time") = value
            End Set
        End Property

        Public Property ti_defects() As Boolean
            Get
                Return CType(GetValue(Me, "ti_defects"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_defects") = value
            End Set
        End Property

        Public Property ti_repairs() As Boolean
            Get
                Return CType(GetValue(Me, "ti_repairs"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_repairs") = value
            End Set
        End Property

        Public Property ti_remarks() As String
            Get
                Return CType(GetValue(Me, "ti_remarks"), String)
            End Get
            Set(ByVal value As String)
                Me("ti_remarks") = value
            End Set
        End Property

        Public Property ti_item01() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item01"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item01") = value
            End Set
        End Property

        Public Property ti_item02() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item02"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item02") = value
            End Set
        End Property

        Public Property ti_item03() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item03"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item03") = value
            End Set
        End Property

        Public Property ti_item04() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item04"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item04") = value
            End Set
        End Property

        Public Property ti_item05() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item05"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item05") = value
            End Set
        End Property

        Public Property ti_item06() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item06"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item06") = value
            End Set
        End Property

        Public Property ti_item07() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item07"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item07") = value
            End Set
        End Property

        Public Property ti_item08() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item08"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item08") = value
            End Set
        End Property

        Public Property ti_item09() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item09"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item09") = value
            End Set
        End Property

        Public Property ti_item10() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item10"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item10") = value
            End Set
        End Property

        Public Property ti_item11() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item11"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item11") = value
            End Set
        End Property

        Public Property ti_item12() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item12"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item12") = value
            End Set
        End Property

        Public Property ti_item13() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item13"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item13") = value
            End Set
        End Property

        Public Property ti_item14() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item14"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item14") = value
            End Set
        End Property

        Public Property ti_item15() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item15"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item15") = value
            End Set
        End Property

        Public Property ti_item16() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item16"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item16") = value
            End Set
        End Property

        Public Property ti_item17() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item17"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item17") = value
            End Set
        End Property

        Public Property ti_item18() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item18"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item18") = value
            End Set
        End Property

        Public Property ti_item19() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item19"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item19") = value
            End Set
        End Property

        Public Property ti_item20() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item20"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item20") = value
            End Set
        End Property

        Public Property ti_item21() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item21"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item21") = value
            End Set
        End Property

        Public Property ti_item22() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item22"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item22") = value
            End Set
        End Property

        Public Property ti_item23() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item23"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item23") = value
            End Set
        End Property

        Public Property ti_item24() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item24"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item24") = value
            End Set
        End Property

        Public Property ti_item25() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item25"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item25") = value
            End Set
        End Property

        Public Property ti_item26() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item26"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item26") = value
            End Set
        End Property

        Public Property ti_item27() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item27"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item27") = value
            End Set
        End Property

        Public Property ti_item28() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item28"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item28") = value
            End Set
        End Property

        Public Property ti_item29() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item29"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item29") = value
            End Set
        End Property

        Public Property ti_item30() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item30"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item30") = value
            End Set
        End Property

        Public Property ti_item31() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item31"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item31") = value
            End Set
        End Property

        Public Property ti_item32() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item32"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item32") = value
            End Set
        End Property

        Public Property ti_item33() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item33"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item33") = value
            End Set
        End Property

        Public Property ti_item34() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item34"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item34") = value
            End Set
        End Property

        Public Property ti_item35() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item35"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item35") = value
            End Set
        End Property

        Public Property ti_item36() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item36"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item36") = value
            End Set
        End Property

        Public Property ti_item37() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item37"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item37") = value
            End Set
        End Property

        Public Property ti_item38() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item38"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item38") = value
            End Set
        End Property

        Public Property ti_item39() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item39"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item39") = value
            End Set
        End Property

        Public Property ti_item40() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item40"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item40") = value
            End Set
        End Property

        Public Property ti_item41() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item41"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item41") = value
            End Set
        End Property

        Public Property ti_item42() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item42"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item42") = value
            End Set
        End Property

        Public Property ti_item43() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item43"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item43") = value
            End Set
        End Property

        Public Property ti_item44() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item44"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item44") = value
            End Set
        End Property

        Public Property ti_item45() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item45"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item45") = value
            End Set
        End Property

        Public Property ti_item46() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item46"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item46") = value
            End Set
        End Property

        Public Property ti_item47() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item47"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item47") = value
            End Set
        End Property

        Public Property ti_item48() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item48"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item48") = value
            End Set
        End Property

        Public Property ti_item49() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item49"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item49") = value
            End Set
        End Property

        Public Property ti_item50() As Boolean
            Get
                Return CType(GetValue(Me, "ti_item50"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_item50") = value
            End Set
        End Property

        Public Property ti_modified() As Boolean
            Get
                Return CType(GetValue(Me, "ti_modified"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ti_modified") = value
            End Set
        End Property
    End Class

    Partial Public Class unit_conversionDataTable
        Inherits Global.System.Data.TypedTableBase(Of unit_conversionRow)

        Public Sub New()
            Me.TableName = "unit_conversion"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New unit_conversionRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(unit_conversionRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("uc_from", GetType(String))
            Me.Columns.Add("uc_to", GetType(String))
            Me.Columns.Add("uc_factor", GetType(Double))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("uc_from"), Me.Columns("uc_to")}
        End Sub
    End Class

    Partial Public Class unit_conversionRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property uc_factor() As Double
            Get
                Return CType(GetValue(Me, "uc_factor"), Double)
            End Get
            Set(ByVal value As Double)
                Me("uc_factor") = value
            End Set
        End Property
    End Class

    Partial Public Class unit_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of unit_masterRow)

        Public Sub New()
            Me.TableName = "unit_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New unit_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(unit_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("um_unit", GetType(String))
            Me.Columns.Add("um_desc", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("um_unit")}
        End Sub
    End Class

    Partial Public Class unit_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class VehicleInspectionAnswersDataTable
        Inherits Global.System.Data.TypedTableBase(Of VehicleInspectionAnswersRow)

        Public Sub New()
            Me.TableName = "VehicleInspectionAnswers"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New VehicleInspectionAnswersRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(VehicleInspectionAnswersRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("vi_Date", GetType(Date))
            Me.Columns.Add("vi_Truck", GetType(Integer))
            Me.Columns.Add("vi_Driver", GetType(String))
            Me.Columns.Add("vi_Odometer", GetType(Integer))
            Me.Columns.Add("vi_Remarks", GetType(String))
            Me.Columns.Add("vi_Question_1", GetType(Boolean))
            Me.Columns.Add("vi_Question_2", GetType(Boolean))
            Me.Columns.Add("vi_Question_3", GetType(Boolean))
            Me.Columns.Add("vi_Question_4", GetType(Boolean))
            Me.Columns.Add("vi_Question_5", GetType(Boolean))
            Me.Columns.Add("vi_Question_6", GetType(Boolean))
            Me.Columns.Add("vi_Question_7", GetType(Boolean))
            Me.Columns.Add("vi_Question_8", GetType(Boolean))
            Me.Columns.Add("vi_Question_9", GetType(Boolean))
            Me.Columns.Add("vi_Question_10", GetType(Boolean))
            Me.Columns.Add("vi_Question_11", GetType(Boolean))
            Me.Columns.Add("vi_Question_12", GetType(Boolean))
            Me.Columns.Add("vi_Question_13", GetType(Boolean))
            Me.Columns.Add("vi_Question_14", GetType(Boolean))
            Me.Columns.Add("vi_Question_15", GetType(Boolean))
            Me.Columns.Add("vi_Question_16", GetType(Boolean))
            Me.Columns.Add("vi_Question_17", GetType(Boolean))
            Me.Columns.Add("vi_Question_18", GetType(Boolean))
            Me.Columns.Add("vi_Question_19", GetType(Boolean))
            Me.Columns.Add("vi_Question_20", GetType(Boolean))
            Me.Columns.Add("vi_Question_21", GetType(Boolean))
            Me.Columns.Add("vi_Question_22", GetType(Boolean))
            Me.Columns.Add("vi_Question_23", GetType(Boolean))
            Me.Columns.Add("vi_Question_24", GetType(Boolean))
            Me.Columns.Add("vi_Question_25", GetType(Boolean))
            Me.Columns.Add("vi_Question_26", GetType(Boolean))
            Me.Columns.Add("vi_Question_27", GetType(Boolean))
            Me.Columns.Add("vi_Question_28", GetType(Boolean))
            Me.Columns.Add("vi_Question_29", GetType(Boolean))
            Me.Columns.Add("vi_Question_30", GetType(Boolean))
            Me.Columns.Add("vi_Question_31", GetType(Boolean))
            Me.Columns.Add("vi_Question_32", GetType(Boolean))
            Me.Columns.Add("vi_Question_33", GetType(Boolean))
            Me.Columns.Add("vi_Question_34", GetType(Boolean))
            Me.Columns.Add("vi_Question_35", GetType(Boolean))
            Me.Columns.Add("vi_Question_36", GetType(Boolean))
            Me.Columns.Add("vi_Question_37", GetType(Boolean))
            Me.Columns.Add("vi_Question_38", GetType(Boolean))
            Me.Columns.Add("vi_Question_39", GetType(Boolean))
            Me.Columns.Add("vi_Question_40", GetType(Boolean))
            Me.Columns.Add("vi_Question_41", GetType(Boolean))
            Me.Columns.Add("vi_Question_42", GetType(Boolean))
            Me.Columns.Add("vi_Question_43", GetType(Boolean))
            Me.Columns.Add("vi_Question_44", GetType(Boolean))
            Me.Columns.Add("vi_Question_45", GetType(Boolean))
            Me.Columns.Add("vi_Question_46", GetType(Boolean))
            Me.Columns.Add("vi_Question_47", GetType(Boolean))
            Me.Columns.Add("vi_Question_48", GetType(Boolean))
            Me.Columns.Add("vi_Question_49", GetType(Boolean))
            Me.Columns.Add("vi_Question_50", GetType(Boolean))
            Me.Columns.Add("vi_Question_51", GetType(Boolean))
            Me.Columns.Add("vi_Question_52", GetType(Boolean))
            Me.Columns.Add("vi_Question_53", GetType(String))
            Me.Columns.Add("vi_Question_54", GetType(String))
            Me.Columns.Add("vi_Question_55", GetType(String))
            Me.Columns.Add("vi_Question_56", GetType(String))
            Me.Columns.Add("vi_Question_57", GetType(String))
            Me.Columns.Add("vi_Question_58", GetType(String))
            Me.Columns.Add("vi_Question_59", GetType(String))
            Me.Columns.Add("vi_Question_60", GetType(String))
            Me.Columns.Add("vi_Question_61", GetType(String))
            Me.Columns.Add("vi_Question_62", GetType(String))
            Me.Columns.Add("vi_time", GetType(Date))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("vi_Date"), Me.Columns("vi_Truck")}
        End Sub
    End Class

    Partial Public Class VehicleInspectionAnswersRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property vi_Driver() As String
            Get
                Return CType(GetValue(Me, "vi_Driver"), String)
            End Get
            Set(ByVal value As String)
                Me("vi_Driver") = value
            End Set
        End Property

        Public Property vi_Odometer() As Integer
            Get
                Return CType(GetValue(Me, "vi_Odometer"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("vi_Odometer") = value
            End Set
        End Property

        Public Property vi_Remarks() As String
            Get
                Return CType(GetValue(Me, "vi_Remarks"), String)
            End Get
            Set(ByVal value As String)
                Me("vi_Remarks") = value
            End Set
        End Property

        Public Property vi_Question_1() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_1"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_1") = value
            End Set
        End Property

        Public Property vi_Question_2() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_2"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_2") = value
            End Set
        End Property

        Public Property vi_Question_3() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_3"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_3") = value
            End Set
        End Property

        Public Property vi_Question_4() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_4"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_4") = value
            End Set
        End Property

        Public Property vi_Question_5() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_5"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_5") = value
            End Set
        End Property

        Public Property vi_Question_6() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_6"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_6") = value
            End Set
        End Property

        Public Property vi_Question_7() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_7"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_7") = value
            End Set
        End Property

        Public Property vi_Question_8() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_8"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_8") = value
            End Set
        End Property

        Public Property vi_Question_9() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_9"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_9") = value
            End Set
        End Property

        Public Property vi_Question_10() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_10"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_10") = value
            End Set
        End Property

        Public Property vi_Question_11() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_11"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_11") = value
            End Set
        End Property

        Public Property vi_Question_12() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_12"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_12") = value
            End Set
        End Property

        Public Property vi_Question_13() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_13"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_13") = value
            End Set
        End Property

        Public Property vi_Question_14() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_14"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_14") = value
            End Set
        End Property

        Public Property vi_Question_15() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_15"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_15") = value
            End Set
        End Property

        Public Property vi_Question_16() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_16"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_16") = value
            End Set
        End Property

        Public Property vi_Question_17() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_17"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_17") = value
            End Set
        End Property

        Public Property vi_Question_18() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_18"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_18") = value
            End Set
        End Property

        Public Property vi_Question_19() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_19"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_19") = value
            End Set
        End Property

        Public Property vi_Question_20() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_20"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_20") = value
            End Set
        End Property

        Public Property vi_Question_21() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_21"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_21") = value
            End Set
        End Property

        Public Property vi_Question_22() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_22"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_22") = value
            End Set
        End Property

        Public Property vi_Question_23() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_23"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_23") = value
            End Set
        End Property

        Public Property vi_Question_24() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_24"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_24") = value
            End Set
        End Property

        Public Property vi_Question_25() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_25"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_25") = value
            End Set
        End Property

        Public Property vi_Question_26() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_26"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_26") = value
            End Set
        End Property

        Public Property vi_Question_27() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_27"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_27") = value
            End Set
        End Property

        Public Property vi_Question_28() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_28"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_28") = value
            End Set
        End Property

        Public Property vi_Question_29() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_29"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_29") = value
            End Set
        End Property

        Public Property vi_Question_30() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_30"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_30") = value
            End Set
        End Property

        Public Property vi_Question_31() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_31"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_31") = value
            End Set
        End Property

        Public Property vi_Question_32() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_32"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_32") = value
            End Set
        End Property

        Public Property vi_Question_33() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_33"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_33") = value
            End Set
        End Property

        Public Property vi_Question_34() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_34"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_34") = value
            End Set
        End Property

        Public Property vi_Question_35() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_35"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_35") = value
            End Set
        End Property

        Public Property vi_Question_36() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_36"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_36") = value
            End Set
        End Property

        Public Property vi_Question_37() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_37"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_37") = value
            End Set
        End Property

        Public Property vi_Question_38() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_38"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_38") = value
            End Set
        End Property

        Public Property vi_Question_39() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_39"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_39") = value
            End Set
        End Property

        Public Property vi_Question_40() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_40"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_40") = value
            End Set
        End Property

        Public Property vi_Question_41() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_41"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_41") = value
            End Set
        End Property

        Public Property vi_Question_42() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_42"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_42") = value
            End Set
        End Property

        Public Property vi_Question_43() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_43"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_43") = value
            End Set
        End Property

        Public Property vi_Question_44() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_44"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_44") = value
            End Set
        End Property

        Public Property vi_Question_45() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_45"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_45") = value
            End Set
        End Property

        Public Property vi_Question_46() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_46"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_46") = value
            End Set
        End Property

        Public Property vi_Question_47() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_47"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_47") = value
            End Set
        End Property

        Public Property vi_Question_48() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_48"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_48") = value
            End Set
        End Property

        Public Property vi_Question_49() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_49"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_49") = value
            End Set
        End Property

        Public Property vi_Question_50() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_50"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_50") = value
            End Set
        End Property

        Public Property vi_Question_51() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_51"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_51") = value
            End Set
        End Property

        Public Property vi_Question_52() As Boolean
            Get
                Return CType(GetValue(Me, "vi_Question_52"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("vi_Question_52") = value
            End Set
        End Property

        Public Property vi_Question_53() As String
            Get
                Return CType(GetValue(Me, "vi_Question_53"), String)
            End Get
            Set(ByVal value As String)
                Me("vi_Question_53") = value
            End Set
        End Property

        Public Property vi_Question_54() As String
            Get
                Return CType(GetValue(Me, "vi_Question_54"), String)
            End Get
            Set(ByVal value As String)
                Me("vi_Question_54") = value
            End Set
        End Property

        Public Property vi_Question_55() As String
            Get
                Return CType(GetValue(Me, "vi_Question_55"), String)
            End Get
            Set(ByVal value As String)
                Me("vi_Question_55") = value
            End Set
        End Property

        Public Property vi_Question_56() As String
            Get
                Return CType(GetValue(Me, "vi_Question_56"), String)
            End Get
            Set(ByVal value As String)
                Me("vi_Question_56") = value
            End Set
        End Property

        Public Property vi_Question_57() As String
            Get
                Return CType(GetValue(Me, "vi_Question_57"), String)
            End Get
            Set(ByVal value As String)
                Me("vi_Question_57") = value
            End Set
        End Property

        Public Property vi_Question_58() As String
            Get
                Return CType(GetValue(Me, "vi_Question_58"), String)
            End Get
            Set(ByVal value As String)
                Me("vi_Question_58") = value
            End Set
        End Property

        Public Property vi_Question_59() As String
            Get
                Return CType(GetValue(Me, "vi_Question_59"), String)
            End Get
            Set(ByVal value As String)
                Me("vi_Question_59") = value
            End Set
        End Property

        Public Property vi_Question_60() As String
            Get
                Return CType(GetValue(Me, "vi_Question_60"), String)
            End Get
            Set(ByVal value As String)
                Me("vi_Question_60") = value
            End Set
        End Property

        Public Property vi_Question_61() As String
            Get
                Return CType(GetValue(Me, "vi_Question_61"), String)
            End Get
            Set(ByVal value As String)
                Me("vi_Question_61") = value
            End Set
        End Property

        Public Property vi_Question_62() As String
            Get
                Return CType(GetValue(Me, "vi_Question_62"), String)
            End Get
            Set(ByVal value As String)
                Me("vi_Question_62") = value
            End Set
        End Property

        Public Property vi_time() As Date
            Get
                Return CType(GetValue(Me, "vi_time"), Date)
            End Get
            Set(ByVal value As Date)
                Me("vi_time") = value
            End Set
        End Property
    End Class

    Partial Public Class VehicleInspectionQuestionsDataTable
        Inherits Global.System.Data.TypedTableBase(Of VehicleInspectionQuestionsRow)

        Public Sub New()
            Me.TableName = "VehicleInspectionQuestions"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New VehicleInspectionQuestionsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(VehicleInspectionQuestionsRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ID", GetType(Integer))
            Me.Columns.Add("Questions", GetType(String))
            Me.Columns.Add("1st_Check", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("ID")}
        End Sub
    End Class

    Partial Public Class VehicleInspectionQuestionsRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property Questions() As String
            Get
                Return CType(GetValue(Me, "Questions"), String)
            End Get
            Set(ByVal value As String)
                Me("Questions") = value
            End Set
        End Property

        Public Property _1st_Check() As String
            Get
                Return CType(GetValue(Me, "1st_Check"), String)
            End Get
            Set(ByVal value As String)
                Me("1st_Check") = value
            End Set
        End Property
    End Class

End Class
