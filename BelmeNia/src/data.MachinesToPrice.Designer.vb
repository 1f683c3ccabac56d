Option Strict Off
Option Explicit On

Partial Public Class data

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
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("md_account"), Me.Columns("md_farm"), Me.Columns("md_field"), Me.Columns("md_year"), Me.Columns("md_manure")}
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
            ' A plan saved without a farm, field, crop, soil test or need holds an empty text or 0 there,
            ' which the screens that reopen it read as not given.
            For Each name As String In New String() {"pm_crop", "pm_farm", "pm_field"}
                Me.Columns(name).DefaultValue = ""
            Next
            For Each name As String In New String() {"pm_reqN", "pm_reqP", "pm_reqK", "pm_ssN", "pm_ssP", "pm_ssK"}
                Me.Columns(name).DefaultValue = 0.0R
            Next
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

End Class
