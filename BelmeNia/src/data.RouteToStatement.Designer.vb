Option Strict Off
Option Explicit On

Partial Public Class data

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
