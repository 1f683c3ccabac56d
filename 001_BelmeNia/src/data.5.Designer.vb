Option Strict Off
Option Explicit On

Partial Public Class data

    Partial Public Class item_sourceDataTable
        Inherits Global.System.Data.TypedTableBase(Of item_sourceRow)

        Public Sub New()
            Me.TableName = "item_source"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newitem_sourceRow() As item_sourceRow
            Return CType(Me.NewRow(), item_sourceRow)
        End Function

        Public Function FindByis_item(ByVal is_item As String) As item_sourceRow
            Return CType(Me.Rows.Find(New Object() {is_item}), item_sourceRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New item_sourceRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(item_sourceRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("is_item", GetType(String))
            Me.Columns.Add("is_weight", GetType(Double))
            Me.Columns.Add("is_N", GetType(Double))
            Me.Columns.Add("is_P", GetType(Double))
            Me.Columns.Add("is_K", GetType(Double))
            Me.Columns.Add("is_water", GetType(Double))
            Me.Columns.Add("is_clay", GetType(Double))
            Me.Columns.Add("is_ttype1", GetType(String))
            Me.Columns.Add("is_ttype2", GetType(String))
            Me.Columns.Add("is_ttype3", GetType(String))
            Me.Columns.Add("is_ttype4", GetType(String))
            Me.Columns.Add("is_ttype5", GetType(String))
            Me.Columns.Add("is_ttype6", GetType(String))
            Me.Columns.Add("is_ttype7", GetType(String))
            Me.Columns.Add("is_ttype8", GetType(String))
            Me.Columns.Add("is_tperc1", GetType(Double))
            Me.Columns.Add("is_tperc2", GetType(Double))
            Me.Columns.Add("is_tperc3", GetType(Double))
            Me.Columns.Add("is_tperc4", GetType(Double))
            Me.Columns.Add("is_tperc5", GetType(Double))
            Me.Columns.Add("is_tperc6", GetType(Double))
            Me.Columns.Add("is_tperc7", GetType(Double))
            Me.Columns.Add("is_tperc8", GetType(Double))
            Me.Columns.Add("is_modified", GetType(Integer))
            Me.Columns.Add("is_updated", GetType(Date))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("is_item")}
        End Sub
    End Class

    Partial Public Class item_sourceRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property is_item() As String
            Get
                Return CType(GetValue(Me, "is_item"), String)
            End Get
            Set(ByVal value As String)
                Me("is_item") = value
            End Set
        End Property

        Public Property is_weight() As Double
            Get
                Return CType(GetValue(Me, "is_weight"), Double)
            End Get
            Set(ByVal value As Double)
                Me("is_weight") = value
            End Set
        End Property

        Public Property is_N() As Double
            Get
                Return CType(GetValue(Me, "is_N"), Double)
            End Get
            Set(ByVal value As Double)
                Me("is_N") = value
            End Set
        End Property

        Public Property is_P() As Double
            Get
                Return CType(GetValue(Me, "is_P"), Double)
            End Get
            Set(ByVal value As Double)
                Me("is_P") = value
            End Set
        End Property

        Public Property is_K() As Double
            Get
                Return CType(GetValue(Me, "is_K"), Double)
            End Get
            Set(ByVal value As Double)
                Me("is_K") = value
            End Set
        End Property

        Public Property is_water() As Double
            Get
                Return CType(GetValue(Me, "is_water"), Double)
            End Get
            Set(ByVal value As Double)
                Me("is_water") = value
            End Set
        End Property

        Public Property is_clay() As Double
            Get
                Return CType(GetValue(Me, "is_clay"), Double)
            End Get
            Set(ByVal value As Double)
                Me("is_clay") = value
            End Set
        End Property

        Public Property is_ttype1() As String
            Get
                Return CType(GetValue(Me, "is_ttype1"), String)
            End Get
            Set(ByVal value As String)
                Me("is_ttype1") = value
            End Set
        End Property

        Public Property is_ttype2() As String
            Get
                Return CType(GetValue(Me, "is_ttype2"), String)
            End Get
            Set(ByVal value As String)
                Me("is_ttype2") = value
            End Set
        End Property

        Public Property is_ttype3() As String
            Get
                Return CType(GetValue(Me, "is_ttype3"), String)
            End Get
            Set(ByVal value As String)
                Me("is_ttype3") = value
            End Set
        End Property

        Public Property is_ttype4() As String
            Get
                Return CType(GetValue(Me, "is_ttype4"), String)
            End Get
            Set(ByVal value As String)
                Me("is_ttype4") = value
            End Set
        End Property

        Public Property is_ttype5() As String
            Get
                Return CType(GetValue(Me, "is_ttype5"), String)
            End Get
            Set(ByVal value As String)
                Me("is_ttype5") = value
            End Set
        End Property

        Public Property is_ttype6() As String
            Get
                Return CType(GetValue(Me, "is_ttype6"), String)
            End Get
            Set(ByVal value As String)
                Me("is_ttype6") = value
            End Set
        End Property

        Public Property is_ttype7() As String
            Get
                Return CType(GetValue(Me, "is_ttype7"), String)
            End Get
            Set(ByVal value As String)
                Me("is_ttype7") = value
            End Set
        End Property

        Public Property is_ttype8() As String
            Get
                Return CType(GetValue(Me, "is_ttype8"), String)
            End Get
            Set(ByVal value As String)
                Me("is_ttype8") = value
            End Set
        End Property

        Public Property is_tperc1() As Double
            Get
                Return CType(GetValue(Me, "is_tperc1"), Double)
            End Get
            Set(ByVal value As Double)
                Me("is_tperc1") = value
            End Set
        End Property

        Public Property is_tperc2() As Double
            Get
                Return CType(GetValue(Me, "is_tperc2"), Double)
            End Get
            Set(ByVal value As Double)
                Me("is_tperc2") = value
            End Set
        End Property

        Public Property is_tperc3() As Double
            Get
                Return CType(GetValue(Me, "is_tperc3"), Double)
            End Get
            Set(ByVal value As Double)
                Me("is_tperc3") = value
            End Set
        End Property

        Public Property is_tperc4() As Double
            Get
                Return CType(GetValue(Me, "is_tperc4"), Double)
            End Get
            Set(ByVal value As Double)
                Me("is_tperc4") = value
            End Set
        End Property

        Public Property is_tperc5() As Double
            Get
                Return CType(GetValue(Me, "is_tperc5"), Double)
            End Get
            Set(ByVal value As Double)
                Me("is_tperc5") = value
            End Set
        End Property

        Public Property is_tperc6() As Double
            Get
                Return CType(GetValue(Me, "is_tperc6"), Double)
            End Get
            Set(ByVal value As Double)
                Me("is_tperc6") = value
            End Set
        End Property

        Public Property is_tperc7() As Double
            Get
                Return CType(GetValue(Me, "is_tperc7"), Double)
            End Get
            Set(ByVal value As Double)
                Me("is_tperc7") = value
            End Set
        End Property

        Public Property is_tperc8() As Double
            Get
                Return CType(GetValue(Me, "is_tperc8"), Double)
            End Get
            Set(ByVal value As Double)
                Me("is_tperc8") = value
            End Set
        End Property

        Public Property is_modified() As Integer
            Get
                Return CType(GetValue(Me, "is_modified"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("is_modified") = value
            End Set
        End Property

        Public Property is_updated() As Date
            Get
                Return CType(GetValue(Me, "is_updated"), Date)
            End Get
            Set(ByVal value As Date)
                Me("is_updated") = value
            End Set
        End Property
    End Class

    Partial Public Class machinesDataTable
        Inherits Global.System.Data.TypedTableBase(Of machinesRow)

        Public Sub New()
            Me.TableName = "machines"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function NewmachinesRow() As machinesRow
            Return CType(Me.NewRow(), machinesRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New machinesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(machinesRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ma_machine", GetType(String))
            Me.Columns.Add("ma_loc", GetType(Integer))
            Me.Columns.Add("ma_desc", GetType(String))
            Me.Columns.Add("ma_capacity", GetType(Double))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("ma_machine")}
        End Sub
    End Class

    Partial Public Class machinesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ma_machine() As String
            Get
                Return CType(GetValue(Me, "ma_machine"), String)
            End Get
            Set(ByVal value As String)
                Me("ma_machine") = value
            End Set
        End Property

        Public Property ma_loc() As Integer
            Get
                Return CType(GetValue(Me, "ma_loc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ma_loc") = value
            End Set
        End Property

        Public Property ma_desc() As String
            Get
                Return CType(GetValue(Me, "ma_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("ma_desc") = value
            End Set
        End Property

        Public Property ma_capacity() As Double
            Get
                Return CType(GetValue(Me, "ma_capacity"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ma_capacity") = value
            End Set
        End Property
    End Class

    Partial Public Class manure_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of manure_detailRow)

        Public Sub New()
            Me.TableName = "manure_detail"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New manure_detailRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(manure_detailRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("md_account", GetType(Integer))
            Me.Columns.Add("md_farm", GetType(String))
            Me.Columns.Add("md_field", GetType(String))
            Me.Columns.Add("md_year", GetType(Integer))
            Me.Columns.Add("md_manure", GetType(String))
            Me.Columns.Add("md_rate", GetType(Double))
            Me.Columns.Add("md_N", GetType(Double))
            Me.Columns.Add("md_P", GetType(Double))
            Me.Columns.Add("md_K", GetType(Double))
        End Sub
    End Class

    Partial Public Class manure_detailRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property md_year() As Integer
            Get
                Return CType(GetValue(Me, "md_year"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("md_year") = value
            End Set
        End Property

        Public Property md_rate() As Double
            Get
                Return CType(GetValue(Me, "md_rate"), Double)
            End Get
            Set(ByVal value As Double)
                Me("md_rate") = value
            End Set
        End Property

        Public Property md_N() As Double
            Get
                Return CType(GetValue(Me, "md_N"), Double)
            End Get
            Set(ByVal value As Double)
                Me("md_N") = value
            End Set
        End Property

        Public Property md_P() As Double
            Get
                Return CType(GetValue(Me, "md_P"), Double)
            End Get
            Set(ByVal value As Double)
                Me("md_P") = value
            End Set
        End Property

        Public Property md_K() As Double
            Get
                Return CType(GetValue(Me, "md_K"), Double)
            End Get
            Set(ByVal value As Double)
                Me("md_K") = value
            End Set
        End Property
    End Class

    Partial Public Class manure_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of manure_masterRow)

        Public Sub New()
            Me.TableName = "manure_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New manure_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(manure_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("mm_manure", GetType(String))
            Me.Columns.Add("mm_desc", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("mm_manure")}
        End Sub
    End Class

    Partial Public Class manure_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class multiple_customerDataTable
        Inherits Global.System.Data.TypedTableBase(Of multiple_customerRow)

        Public Sub New()
            Me.TableName = "multiple_customer"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newmultiple_customerRow() As multiple_customerRow
            Return CType(Me.NewRow(), multiple_customerRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New multiple_customerRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(multiple_customerRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("mc_invCust", GetType(Integer))
            Me.Columns.Add("mc_contractCust", GetType(Integer))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("mc_invCust"), Me.Columns("mc_contractCust")}
        End Sub
    End Class

    Partial Public Class multiple_customerRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property mc_invCust() As Integer
            Get
                Return CType(GetValue(Me, "mc_invCust"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("mc_invCust") = value
            End Set
        End Property

        Public Property mc_contractCust() As Integer
            Get
                Return CType(GetValue(Me, "mc_contractCust"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("mc_contractCust") = value
            End Set
        End Property
    End Class

    Partial Public Class operatorsDataTable
        Inherits Global.System.Data.TypedTableBase(Of operatorsRow)

        Public Sub New()
            Me.TableName = "operators"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function NewoperatorsRow() As operatorsRow
            Return CType(Me.NewRow(), operatorsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New operatorsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(operatorsRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("op_operator", GetType(Integer))
            Me.Columns.Add("op_name", GetType(String))
            Me.Columns.Add("op_epa", GetType(String))
            Me.Columns.Add("op_expdate", GetType(Date))
            Me.Columns.Add("op_machine", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("op_operator")}
        End Sub
    End Class

    Partial Public Class operatorsRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property op_operator() As Integer
            Get
                Return CType(GetValue(Me, "op_operator"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("op_operator") = value
            End Set
        End Property

        Public Property op_name() As String
            Get
                Return CType(GetValue(Me, "op_name"), String)
            End Get
            Set(ByVal value As String)
                Me("op_name") = value
            End Set
        End Property

        Public Property op_epa() As String
            Get
                Return CType(GetValue(Me, "op_epa"), String)
            End Get
            Set(ByVal value As String)
                Me("op_epa") = value
            End Set
        End Property

        Public Property op_expdate() As Date
            Get
                Return CType(GetValue(Me, "op_expdate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("op_expdate") = value
            End Set
        End Property

        Public Property op_machine() As String
            Get
                Return CType(GetValue(Me, "op_machine"), String)
            End Get
            Set(ByVal value As String)
                Me("op_machine") = value
            End Set
        End Property
    End Class

    Partial Public Class pay_typesDataTable
        Inherits Global.System.Data.TypedTableBase(Of pay_typesRow)

        Public Sub New()
            Me.TableName = "pay_types"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pay_typesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pay_typesRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("pt_type", GetType(String))
            Me.Columns.Add("pt_desc", GetType(String))
            Me.Columns.Add("pt_feeItem", GetType(String))
            Me.Columns.Add("pt_feeType", GetType(String))
            Me.Columns.Add("pt_feeAmount", GetType(Double))
            Me.Columns.Add("pt_feePercent", GetType(Double))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("pt_type")}
        End Sub
    End Class

    Partial Public Class pay_typesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property pt_feeItem() As String
            Get
                Return CType(GetValue(Me, "pt_feeItem"), String)
            End Get
            Set(ByVal value As String)
                Me("pt_feeItem") = value
            End Set
        End Property

        Public Property pt_feeType() As String
            Get
                Return CType(GetValue(Me, "pt_feeType"), String)
            End Get
            Set(ByVal value As String)
                Me("pt_feeType") = value
            End Set
        End Property

        Public Property pt_feeAmount() As Double
            Get
                Return CType(GetValue(Me, "pt_feeAmount"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pt_feeAmount") = value
            End Set
        End Property

        Public Property pt_feePercent() As Double
            Get
                Return CType(GetValue(Me, "pt_feePercent"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pt_feePercent") = value
            End Set
        End Property
    End Class

    Partial Public Class plan_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of plan_detailRow)

        Public Sub New()
            Me.TableName = "plan_detail"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newplan_detailRow() As plan_detailRow
            Return CType(Me.NewRow(), plan_detailRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New plan_detailRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(plan_detailRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("pd_account", GetType(Integer))
            Me.Columns.Add("pd_pid", GetType(Integer))
            Me.Columns.Add("pd_seq", GetType(Integer))
            Me.Columns.Add("pd_item", GetType(String))
            Me.Columns.Add("pd_desc", GetType(String))
            Me.Columns.Add("pd_stage", GetType(String))
            Me.Columns.Add("pd_starter", GetType(String))
            Me.Columns.Add("pd_uom", GetType(String))
            Me.Columns.Add("pd_qty", GetType(Double))
            Me.Columns.Add("pd_upr", GetType(Double))
            Me.Columns.Add("pd_amt", GetType(Double))
            Me.Columns.Add("pd_pricetype", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("pd_account"), Me.Columns("pd_pid"), Me.Columns("pd_seq")}
        End Sub
    End Class

    Partial Public Class plan_detailRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property pd_account() As Integer
            Get
                Return CType(GetValue(Me, "pd_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("pd_account") = value
            End Set
        End Property

        Public Property pd_pid() As Integer
            Get
                Return CType(GetValue(Me, "pd_pid"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("pd_pid") = value
            End Set
        End Property

        Public Property pd_seq() As Integer
            Get
                Return CType(GetValue(Me, "pd_seq"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("pd_seq") = value
            End Set
        End Property

        Public Property pd_item() As String
            Get
                Return CType(GetValue(Me, "pd_item"), String)
            End Get
            Set(ByVal value As String)
                Me("pd_item") = value
            End Set
        End Property

        Public Property pd_desc() As String
            Get
                Return CType(GetValue(Me, "pd_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("pd_desc") = value
            End Set
        End Property

        Public Property pd_stage() As String
            Get
                Return CType(GetValue(Me, "pd_stage"), String)
            End Get
            Set(ByVal value As String)
                Me("pd_stage") = value
            End Set
        End Property

        Public Property pd_starter() As String
            Get
                Return CType(GetValue(Me, "pd_starter"), String)
            End Get
            Set(ByVal value As String)
                Me("pd_starter") = value
            End Set
        End Property

        Public Property pd_uom() As String
            Get
                Return CType(GetValue(Me, "pd_uom"), String)
            End Get
            Set(ByVal value As String)
                Me("pd_uom") = value
            End Set
        End Property

        Public Property pd_qty() As Double
            Get
                Return CType(GetValue(Me, "pd_qty"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pd_qty") = value
            End Set
        End Property

        Public Property pd_upr() As Double
            Get
                Return CType(GetValue(Me, "pd_upr"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pd_upr") = value
            End Set
        End Property

        Public Property pd_amt() As Double
            Get
                Return CType(GetValue(Me, "pd_amt"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pd_amt") = value
            End Set
        End Property

        Public Property pd_pricetype() As String
            Get
                Return CType(GetValue(Me, "pd_pricetype"), String)
            End Get
            Set(ByVal value As String)
                Me("pd_pricetype") = value
            End Set
        End Property
    End Class

    Partial Public Class plan_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of plan_masterRow)

        Public Sub New()
            Me.TableName = "plan_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newplan_masterRow() As plan_masterRow
            Return CType(Me.NewRow(), plan_masterRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New plan_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(plan_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("pm_account", GetType(Integer))
            Me.Columns.Add("pm_pid", GetType(Integer))
            Me.Columns.Add("pm_desc", GetType(String))
            Me.Columns.Add("pm_year", GetType(Integer))
            Me.Columns.Add("pm_crop", GetType(String))
            Me.Columns.Add("pm_farm", GetType(String))
            Me.Columns.Add("pm_field", GetType(String))
            Me.Columns.Add("pm_acres", GetType(Double))
            Me.Columns.Add("pm_yield", GetType(Double))
            Me.Columns.Add("pm_amt", GetType(Double))
            Me.Columns.Add("pm_reqN", GetType(Double))
            Me.Columns.Add("pm_reqP", GetType(Double))
            Me.Columns.Add("pm_reqK", GetType(Double))
            Me.Columns.Add("pm_ssN", GetType(Double))
            Me.Columns.Add("pm_ssP", GetType(Double))
            Me.Columns.Add("pm_ssK", GetType(Double))
            Me.Columns.Add("pm_modified", GetType(Integer))
            Me.Columns.Add("pm_updated", GetType(Date))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("pm_account"), Me.Columns("pm_pid")}
        End Sub
    End Class

    Partial Public Class plan_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property pm_account() As Integer
            Get
                Return CType(GetValue(Me, "pm_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("pm_account") = value
            End Set
        End Property

        Public Property pm_pid() As Integer
            Get
                Return CType(GetValue(Me, "pm_pid"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("pm_pid") = value
            End Set
        End Property

        Public Property pm_desc() As String
            Get
                Return CType(GetValue(Me, "pm_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("pm_desc") = value
            End Set
        End Property

        Public Property pm_year() As Integer
            Get
                Return CType(GetValue(Me, "pm_year"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("pm_year") = value
            End Set
        End Property

        Public Property pm_crop() As String
            Get
                Return CType(GetValue(Me, "pm_crop"), String)
            End Get
            Set(ByVal value As String)
                Me("pm_crop") = value
            End Set
        End Property

        Public Property pm_farm() As String
            Get
                Return CType(GetValue(Me, "pm_farm"), String)
            End Get
            Set(ByVal value As String)
                Me("pm_farm") = value
            End Set
        End Property

        Public Property pm_field() As String
            Get
                Return CType(GetValue(Me, "pm_field"), String)
            End Get
            Set(ByVal value As String)
                Me("pm_field") = value
            End Set
        End Property

        Public Property pm_acres() As Double
            Get
                Return CType(GetValue(Me, "pm_acres"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pm_acres") = value
            End Set
        End Property

        Public Property pm_yield() As Double
            Get
                Return CType(GetValue(Me, "pm_yield"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pm_yield") = value
            End Set
        End Property

        Public Property pm_amt() As Double
            Get
                Return CType(GetValue(Me, "pm_amt"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pm_amt") = value
            End Set
        End Property

        Public Property pm_reqN() As Double
            Get
                Return CType(GetValue(Me, "pm_reqN"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pm_reqN") = value
            End Set
        End Property

        Public Property pm_reqP() As Double
            Get
                Return CType(GetValue(Me, "pm_reqP"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pm_reqP") = value
            End Set
        End Property

        Public Property pm_reqK() As Double
            Get
                Return CType(GetValue(Me, "pm_reqK"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pm_reqK") = value
            End Set
        End Property

        Public Property pm_ssN() As Double
            Get
                Return CType(GetValue(Me, "pm_ssN"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pm_ssN") = value
            End Set
        End Property

        Public Property pm_ssP() As Double
            Get
                Return CType(GetValue(Me, "pm_ssP"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pm_ssP") = value
            End Set
        End Property

        Public Property pm_ssK() As Double
            Get
                Return CType(GetValue(Me, "pm_ssK"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pm_ssK") = value
            End Set
        End Property

        Public Property pm_modified() As Integer
            Get
                Return CType(GetValue(Me, "pm_modified"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("pm_modified") = value
            End Set
        End Property

        Public Property pm_updated() As Date
            Get
                Return CType(GetValue(Me, "pm_updated"), Date)
            End Get
            Set(ByVal value As Date)
                Me("pm_updated") = value
            End Set
        End Property
    End Class

    Partial Public Class plevel_itemDataTable
        Inherits Global.System.Data.TypedTableBase(Of plevel_itemRow)

        Public Sub New()
            Me.TableName = "plevel_item"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newplevel_itemRow() As plevel_itemRow
            Return CType(Me.NewRow(), plevel_itemRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New plevel_itemRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(plevel_itemRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("pi_pricetype", GetType(String))
            Me.Columns.Add("pi_loc", GetType(Integer))
            Me.Columns.Add("pi_item", GetType(String))
            Me.Columns.Add("pi_desc", GetType(String))
            Me.Columns.Add("pi_display", GetType(String))
            Me.Columns.Add("pi_basis", GetType(String))
            Me.Columns.Add("pi_upr", GetType(Double))
            Me.Columns.Add("pi_percent", GetType(Double))
            Me.Columns.Add("pi_margin_percent", GetType(Double))
            Me.Columns.Add("pi_margin_dollar", GetType(Double))
            Me.Columns.Add("pi_modified", GetType(Integer))
            Me.Columns.Add("pi_updated", GetType(Date))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("pi_pricetype"), Me.Columns("pi_loc"), Me.Columns("pi_item")}
        End Sub
    End Class

    Partial Public Class plevel_itemRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property pi_pricetype() As String
            Get
                Return CType(GetValue(Me, "pi_pricetype"), String)
            End Get
            Set(ByVal value As String)
                Me("pi_pricetype") = value
            End Set
        End Property

        Public Property pi_loc() As Integer
            Get
                Return CType(GetValue(Me, "pi_loc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("pi_loc") = value
            End Set
        End Property

        Public Property pi_item() As String
            Get
                Return CType(GetValue(Me, "pi_item"), String)
            End Get
            Set(ByVal value As String)
                Me("pi_item") = value
            End Set
        End Property

        Public Property pi_desc() As String
            Get
                Return CType(GetValue(Me, "pi_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("pi_desc") = value
            End Set
        End Property

        Public Property pi_display() As String
            Get
                Return CType(GetValue(Me, "pi_display"), String)
            End Get
            Set(ByVal value As String)
                Me("pi_display") = value
            End Set
        End Property

        Public Property pi_basis() As String
            Get
                Return CType(GetValue(Me, "pi_basis"), String)
            End Get
            Set(ByVal value As String)
                Me("pi_basis") = value
            End Set
        End Property

        Public Property pi_upr() As Double
            Get
                Return CType(GetValue(Me, "pi_upr"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pi_upr") = value
            End Set
        End Property

        Public Property pi_percent() As Double
            Get
                Return CType(GetValue(Me, "pi_percent"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pi_percent") = value
            End Set
        End Property

        Public Property pi_margin_percent() As Double
            Get
                Return CType(GetValue(Me, "pi_margin_percent"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pi_margin_percent") = value
            End Set
        End Property

        Public Property pi_margin_dollar() As Double
            Get
                Return CType(GetValue(Me, "pi_margin_dollar"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pi_margin_dollar") = value
            End Set
        End Property

        Public Property pi_modified() As Integer
            Get
                Return CType(GetValue(Me, "pi_modified"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("pi_modified") = value
            End Set
        End Property

        Public Property pi_updated() As Date
            Get
                Return CType(GetValue(Me, "pi_updated"), Date)
            End Get
            Set(ByVal value As Date)
                Me("pi_updated") = value
            End Set
        End Property
    End Class

    Partial Public Class plevel_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of plevel_masterRow)

        Public Sub New()
            Me.TableName = "plevel_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newplevel_masterRow() As plevel_masterRow
            Return CType(Me.NewRow(), plevel_masterRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New plevel_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(plevel_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("pm_pricetype", GetType(String))
            Me.Columns.Add("pm_description", GetType(String))
            Me.Columns.Add("pm_basis", GetType(String))
            Me.Columns.Add("pm_percent", GetType(Double))
            Me.Columns.Add("pm_amount", GetType(Double))
            Me.Columns.Add("pm_modified", GetType(Integer))
            Me.Columns.Add("pm_updated", GetType(Date))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("pm_pricetype")}
        End Sub
    End Class

    Partial Public Class plevel_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property pm_pricetype() As String
            Get
                Return CType(GetValue(Me, "pm_pricetype"), String)
            End Get
            Set(ByVal value As String)
                Me("pm_pricetype") = value
            End Set
        End Property

        Public Property pm_description() As String
            Get
                Return CType(GetValue(Me, "pm_description"), String)
            End Get
            Set(ByVal value As String)
                Me("pm_description") = value
            End Set
        End Property

        Public Property pm_basis() As String
            Get
                Return CType(GetValue(Me, "pm_basis"), String)
            End Get
            Set(ByVal value As String)
                Me("pm_basis") = value
            End Set
        End Property

        Public Property pm_percent() As Double
            Get
                Return CType(GetValue(Me, "pm_percent"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pm_percent") = value
            End Set
        End Property

        Public Property pm_amount() As Double
            Get
                Return CType(GetValue(Me, "pm_amount"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pm_amount") = value
            End Set
        End Property

        Public Property pm_modified() As Integer
            Get
                Return CType(GetValue(Me, "pm_modified"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("pm_modified") = value
            End Set
        End Property

        Public Property pm_updated() As Date
            Get
                Return CType(GetValue(Me, "pm_updated"), Date)
            End Get
            Set(ByVal value As Date)
                Me("pm_updated") = value
            End Set
        End Property
    End Class

    Partial Public Class ppe_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of ppe_masterRow)

        Public Sub New()
            Me.TableName = "ppe_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newppe_masterRow() As ppe_masterRow
            Return CType(Me.NewRow(), ppe_masterRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ppe_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ppe_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("pm_ppeid", GetType(String))
            Me.Columns.Add("pm_desc", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("pm_ppeid")}
        End Sub
    End Class

    Partial Public Class ppe_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property pm_ppeid() As String
            Get
                Return CType(GetValue(Me, "pm_ppeid"), String)
            End Get
            Set(ByVal value As String)
                Me("pm_ppeid") = value
            End Set
        End Property

        Public Property pm_desc() As String
            Get
                Return CType(GetValue(Me, "pm_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("pm_desc") = value
            End Set
        End Property
    End Class

    Partial Public Class price_codesDataTable
        Inherits Global.System.Data.TypedTableBase(Of price_codesRow)

        Public Sub New()
            Me.TableName = "price_codes"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newprice_codesRow() As price_codesRow
            Return CType(Me.NewRow(), price_codesRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New price_codesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(price_codesRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("pc_pricecode", GetType(String))
            Me.Columns.Add("pc_price", GetType(Double))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("pc_pricecode")}
        End Sub
    End Class

    Partial Public Class price_codesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property pc_pricecode() As String
            Get
                Return CType(GetValue(Me, "pc_pricecode"), String)
            End Get
            Set(ByVal value As String)
                Me("pc_pricecode") = value
            End Set
        End Property

        Public Property pc_price() As Double
            Get
                Return CType(GetValue(Me, "pc_price"), Double)
            End Get
            Set(ByVal value As Double)
                Me("pc_price") = value
            End Set
        End Property
    End Class

    Partial Public Class route_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of route_masterRow)

        Public Sub New()
            Me.TableName = "route_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newroute_masterRow() As route_masterRow
            Return CType(Me.NewRow(), route_masterRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New route_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(route_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("rm_route", GetType(String))
            Me.Columns.Add("rm_desc", GetType(String))
            Me.Columns.Add("rm_active", GetType(String))
            Me.Columns.Add("rm_Blank", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("rm_route")}
        End Sub
    End Class

    Partial Public Class route_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property rm_route() As String
            Get
                Return CType(GetValue(Me, "rm_route"), String)
            End Get
            Set(ByVal value As String)
                Me("rm_route") = value
            End Set
        End Property

        Public Property rm_desc() As String
            Get
                Return CType(GetValue(Me, "rm_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("rm_desc") = value
            End Set
        End Property

        Public Property rm_active() As String
            Get
                Return CType(GetValue(Me, "rm_active"), String)
            End Get
            Set(ByVal value As String)
                Me("rm_active") = value
            End Set
        End Property

        Public Property rm_Blank() As String
            Get
                Return CType(GetValue(Me, "rm_Blank"), String)
            End Get
            Set(ByVal value As String)
                Me("rm_Blank") = value
            End Set
        End Property
    End Class

    Partial Public Class soil_testsDataTable
        Inherits Global.System.Data.TypedTableBase(Of soil_testsRow)

        Public Sub New()
            Me.TableName = "soil_tests"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New soil_testsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(soil_testsRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("st_field", GetType(String))
            Me.Columns.Add("st_farm", GetType(String))
            Me.Columns.Add("st_account", GetType(Integer))
            Me.Columns.Add("st_year", GetType(Integer))
            Me.Columns.Add("st_Nppm", GetType(Double))
            Me.Columns.Add("st_Pppm", GetType(Double))
            Me.Columns.Add("st_Kppm", GetType(Double))
            Me.Columns.Add("st_Sppm", GetType(Double))
            Me.Columns.Add("st_organic", GetType(Double))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("st_field"), Me.Columns("st_farm"), Me.Columns("st_account"), Me.Columns("st_year")}
        End Sub
    End Class

    Partial Public Class soil_testsRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property st_Nppm() As Double
            Get
                Return CType(GetValue(Me, "st_Nppm"), Double)
            End Get
            Set(ByVal value As Double)
                Me("st_Nppm") = value
            End Set
        End Property

        Public Property st_Pppm() As Double
            Get
                Return CType(GetValue(Me, "st_Pppm"), Double)
            End Get
            Set(ByVal value As Double)
                Me("st_Pppm") = value
            End Set
        End Property

        Public Property st_Kppm() As Double
            Get
                Return CType(GetValue(Me, "st_Kppm"), Double)
            End Get
            Set(ByVal value As Double)
                Me("st_Kppm") = value
            End Set
        End Property

        Public Property st_Sppm() As Double
            Get
                Return CType(GetValue(Me, "st_Sppm"), Double)
            End Get
            Set(ByVal value As Double)
                Me("st_Sppm") = value
            End Set
        End Property

        Public Property st_organic() As Double
            Get
                Return CType(GetValue(Me, "st_organic"), Double)
            End Get
            Set(ByVal value As Double)
                Me("st_organic") = value
            End Set
        End Property
    End Class

    Partial Public Class splits_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of splits_detailRow)

        Public Sub New()
            Me.TableName = "splits_detail"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New splits_detailRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(splits_detailRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("sd_group", GetType(Integer))
            Me.Columns.Add("sd_account", GetType(Integer))
            Me.Columns.Add("sd_name", GetType(String))
            Me.Columns.Add("sd_percent", GetType(Double))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("sd_group"), Me.Columns("sd_account")}
        End Sub
    End Class

    Partial Public Class splits_detailRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property sd_account() As Integer
            Get
                Return CType(GetValue(Me, "sd_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("sd_account") = value
            End Set
        End Property

        Public Property sd_name() As String
            Get
                Return CType(GetValue(Me, "sd_name"), String)
            End Get
            Set(ByVal value As String)
                Me("sd_name") = value
            End Set
        End Property

        Public Property sd_percent() As Double
            Get
                Return CType(GetValue(Me, "sd_percent"), Double)
            End Get
            Set(ByVal value As Double)
                Me("sd_percent") = value
            End Set
        End Property
    End Class

    Partial Public Class splits_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of splits_masterRow)

        Public Sub New()
            Me.TableName = "splits_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New splits_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(splits_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("sm_account", GetType(Integer))
            Me.Columns.Add("sm_group", GetType(Integer))
            Me.Columns.Add("sm_desc", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("sm_group")}
        End Sub
    End Class

    Partial Public Class splits_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property sm_group() As Integer
            Get
                Return CType(GetValue(Me, "sm_group"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("sm_group") = value
            End Set
        End Property

        Public Property sm_desc() As String
            Get
                Return CType(GetValue(Me, "sm_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("sm_desc") = value
            End Set
        End Property
    End Class

    Partial Public Class starter_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of starter_masterRow)

        Public Sub New()
            Me.TableName = "starter_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New starter_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(starter_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("sm_item", GetType(String))
            Me.Columns.Add("sm_N", GetType(Double))
            Me.Columns.Add("sm_P", GetType(Double))
            Me.Columns.Add("sm_K", GetType(Double))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("sm_item")}
        End Sub
    End Class

    Partial Public Class starter_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property sm_N() As Double
            Get
                Return CType(GetValue(Me, "sm_N"), Double)
            End Get
            Set(ByVal value As Double)
                Me("sm_N") = value
            End Set
        End Property

        Public Property sm_P() As Double
            Get
                Return CType(GetValue(Me, "sm_P"), Double)
            End Get
            Set(ByVal value As Double)
                Me("sm_P") = value
            End Set
        End Property

        Public Property sm_K() As Double
            Get
                Return CType(GetValue(Me, "sm_K"), Double)
            End Get
            Set(ByVal value As Double)
                Me("sm_K") = value
            End Set
        End Property
    End Class

    Partial Public Class state_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of state_masterRow)

        Public Sub New()
            Me.TableName = "state_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New state_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(state_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("sm_state", GetType(String))
            Me.Columns.Add("sm_desc", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("sm_state")}
        End Sub
    End Class

    Partial Public Class state_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property sm_desc() As String
            Get
                Return CType(GetValue(Me, "sm_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("sm_desc") = value
            End Set
        End Property
    End Class

    Partial Public Class statement_cyclesDataTable
        Inherits Global.System.Data.TypedTableBase(Of statement_cyclesRow)

        Public Sub New()
            Me.TableName = "statement_cycles"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New statement_cyclesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(statement_cyclesRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("sc_cycle", GetType(Integer))
            Me.Columns.Add("sc_day", GetType(Integer))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("sc_cycle")}
        End Sub
    End Class

    Partial Public Class statement_cyclesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property sc_day() As Integer
            Get
                Return CType(GetValue(Me, "sc_day"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("sc_day") = value
            End Set
        End Property
    End Class

End Class
