Option Strict Off
Option Explicit On

Partial Public Class data

    Partial Public Class discount_codesDataTable
        Inherits Global.System.Data.TypedTableBase(Of discount_codesRow)

        Public Sub New()
            Me.TableName = "discount_codes"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New discount_codesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(discount_codesRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("dc_discount", GetType(Integer))
            Me.Columns.Add("dc_desc", GetType(String))
            Me.Columns.Add("dc_type", GetType(String))
            Me.Columns.Add("dc_term", GetType(Integer))
            Me.Columns.Add("dc_qora", GetType(String))
            Me.Columns.Add("dc_rate", GetType(Double))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("dc_discount")}
        End Sub
    End Class

    Partial Public Class discount_codesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property dc_type() As String
            Get
                Return CType(GetValue(Me, "dc_type"), String)
            End Get
            Set(ByVal value As String)
                Me("dc_type") = value
            End Set
        End Property

        Public Property dc_term() As Integer
            Get
                Return CType(GetValue(Me, "dc_term"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("dc_term") = value
            End Set
        End Property

        Public Property dc_qora() As String
            Get
                Return CType(GetValue(Me, "dc_qora"), String)
            End Get
            Set(ByVal value As String)
                Me("dc_qora") = value
            End Set
        End Property

        Public Property dc_rate() As Double
            Get
                Return CType(GetValue(Me, "dc_rate"), Double)
            End Get
            Set(ByVal value As Double)
                Me("dc_rate") = value
            End Set
        End Property
    End Class

    Partial Public Class discount_linesDataTable
        Inherits Global.System.Data.TypedTableBase(Of discount_linesRow)

        Public Sub New()
            Me.TableName = "discount_lines"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newdiscount_linesRow() As discount_linesRow
            Return CType(Me.NewRow(), discount_linesRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New discount_linesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(discount_linesRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("dl_item", GetType(String))
            Me.Columns.Add("dl_desc", GetType(String))
            Me.Columns.Add("dl_percent", GetType(Double)).DefaultValue = 0.0
            Me.Columns.Add("dl_rate", GetType(Double)).DefaultValue = 0.0
            Me.Columns.Add("dl_xover", GetType(Double)).DefaultValue = 0.0
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("dl_item")}
        End Sub
    End Class

    Partial Public Class discount_linesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property dl_item() As String
            Get
                Return CType(GetValue(Me, "dl_item"), String)
            End Get
            Set(ByVal value As String)
                Me("dl_item") = value
            End Set
        End Property

        Public Property dl_desc() As String
            Get
                Return CType(GetValue(Me, "dl_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("dl_desc") = value
            End Set
        End Property

        Public Property dl_percent() As Double
            Get
                Return CType(GetValue(Me, "dl_percent"), Double)
            End Get
            Set(ByVal value As Double)
                Me("dl_percent") = value
            End Set
        End Property

        Public Property dl_rate() As Double
            Get
                Return CType(GetValue(Me, "dl_rate"), Double)
            End Get
            Set(ByVal value As Double)
                Me("dl_rate") = value
            End Set
        End Property

        Public Property dl_xover() As Double
            Get
                Return CType(GetValue(Me, "dl_xover"), Double)
            End Get
            Set(ByVal value As Double)
                Me("dl_xover") = value
            End Set
        End Property
    End Class

    Partial Public Class Display_AccountsDataTable
        Inherits Global.System.Data.TypedTableBase(Of Display_AccountsRow)

        Public Sub New()
            Me.TableName = "Display_Accounts"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function NewDisplay_AccountsRow() As Display_AccountsRow
            Return CType(Me.NewRow(), Display_AccountsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Display_AccountsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Display_AccountsRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("da_account", GetType(Integer))
            Me.Columns.Add("da_lookup", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("da_account")}
        End Sub
    End Class

    Partial Public Class Display_AccountsRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property da_account() As Integer
            Get
                Return CType(GetValue(Me, "da_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("da_account") = value
            End Set
        End Property

        Public Property da_lookup() As String
            Get
                Return CType(GetValue(Me, "da_lookup"), String)
            End Get
            Set(ByVal value As String)
                Me("da_lookup") = value
            End Set
        End Property
    End Class

    Partial Public Class driver_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of driver_masterRow)

        Public Sub New()
            Me.TableName = "driver_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New driver_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(driver_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("dm_driver", GetType(Integer))
            Me.Columns.Add("dm_name", GetType(String))
        End Sub
    End Class

    Partial Public Class driver_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class driver_shiftDataTable
        Inherits Global.System.Data.TypedTableBase(Of driver_shiftRow)

        Public Sub New()
            Me.TableName = "driver_shift"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New driver_shiftRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(driver_shiftRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("dsdrvr", GetType(Integer))
            Me.Columns.Add("dsdt", GetType(Integer))
            Me.Columns.Add("dslc", GetType(Integer))
            Me.Columns.Add("dstruck", GetType(String))
            Me.Columns.Add("dsshift", GetType(Integer))
            Me.Columns.Add("dsbodom", GetType(String))
            Me.Columns.Add("dseodom", GetType(String))
            Me.Columns.Add("dsdt1", GetType(Integer))
            Me.Columns.Add("dsdt2", GetType(Integer))
            Me.Columns.Add("dsmodified", GetType(Integer))
        End Sub
    End Class

    Partial Public Class driver_shiftRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property dsdrvr() As Integer
            Get
                Return CType(GetValue(Me, "dsdrvr"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("dsdrvr") = value
            End Set
        End Property

        Public Property dsdt() As Integer
            Get
                Return CType(GetValue(Me, "dsdt"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("dsdt") = value
            End Set
        End Property

        Public Property dslc() As Integer
            Get
                Return CType(GetValue(Me, "dslc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("dslc") = value
            End Set
        End Property

        Public Property dstruck() As String
            Get
                Return CType(GetValue(Me, "dstruck"), String)
            End Get
            Set(ByVal value As String)
                Me("dstruck") = value
            End Set
        End Property

        Public Property dsshift() As Integer
            Get
                Return CType(GetValue(Me, "dsshift"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("dsshift") = value
            End Set
        End Property

        Public Property dsbodom() As String
            Get
                Return CType(GetValue(Me, "dsbodom"), String)
            End Get
            Set(ByVal value As String)
                Me("dsbodom") = value
            End Set
        End Property

        Public Property dseodom() As String
            Get
                Return CType(GetValue(Me, "dseodom"), String)
            End Get
            Set(ByVal value As String)
                Me("dseodom") = value
            End Set
        End Property

        Public Property dsdt1() As Integer
            Get
                Return CType(GetValue(Me, "dsdt1"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("dsdt1") = value
            End Set
        End Property

        Public Property dsdt2() As Integer
            Get
                Return CType(GetValue(Me, "dsdt2"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("dsdt2") = value
            End Set
        End Property
    End Class

    Partial Public Class farm_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of farm_masterRow)

        Public Sub New()
            Me.TableName = "farm_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newfarm_masterRow() As farm_masterRow
            Return CType(Me.NewRow(), farm_masterRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New farm_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(farm_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("fm_farm", GetType(String))
            Me.Columns.Add("fm_account", GetType(Integer))
            Me.Columns.Add("fm_desc", GetType(String))
            Me.Columns.Add("fm_county", GetType(String))
            Me.Columns.Add("fm_township", GetType(String))
            Me.Columns.Add("fm_range", GetType(String))
            Me.Columns.Add("fm_section", GetType(String))
            Me.Columns.Add("fm_directions", GetType(String))
            Me.Columns.Add("fm_modified", GetType(Integer))
            Me.Columns.Add("fm_updated", GetType(Date))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("fm_farm"), Me.Columns("fm_account")}
        End Sub
    End Class

    Partial Public Class farm_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property fm_farm() As String
            Get
                Return CType(GetValue(Me, "fm_farm"), String)
            End Get
            Set(ByVal value As String)
                Me("fm_farm") = value
            End Set
        End Property

        Public Property fm_account() As Integer
            Get
                Return CType(GetValue(Me, "fm_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fm_account") = value
            End Set
        End Property

        Public Property fm_desc() As String
            Get
                Return CType(GetValue(Me, "fm_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("fm_desc") = value
            End Set
        End Property

        Public Property fm_county() As String
            Get
                Return CType(GetValue(Me, "fm_county"), String)
            End Get
            Set(ByVal value As String)
                Me("fm_county") = value
            End Set
        End Property

        Public Property fm_township() As String
            Get
                Return CType(GetValue(Me, "fm_township"), String)
            End Get
            Set(ByVal value As String)
                Me("fm_township") = value
            End Set
        End Property

        Public Property fm_range() As String
            Get
                Return CType(GetValue(Me, "fm_range"), String)
            End Get
            Set(ByVal value As String)
                Me("fm_range") = value
            End Set
        End Property

        Public Property fm_section() As String
            Get
                Return CType(GetValue(Me, "fm_section"), String)
            End Get
            Set(ByVal value As String)
                Me("fm_section") = value
            End Set
        End Property

        Public Property fm_directions() As String
            Get
                Return CType(GetValue(Me, "fm_directions"), String)
            End Get
            Set(ByVal value As String)
                Me("fm_directions") = value
            End Set
        End Property

        Public Property fm_modified() As Integer
            Get
                Return CType(GetValue(Me, "fm_modified"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fm_modified") = value
            End Set
        End Property

        Public Property fm_updated() As Date
            Get
                Return CType(GetValue(Me, "fm_updated"), Date)
            End Get
            Set(ByVal value As Date)
                Me("fm_updated") = value
            End Set
        End Property
    End Class

    Partial Public Class field_cropsDataTable
        Inherits Global.System.Data.TypedTableBase(Of field_cropsRow)

        Public Sub New()
            Me.TableName = "field_crops"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New field_cropsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(field_cropsRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("fc_account", GetType(Integer))
            Me.Columns.Add("fc_farm", GetType(String))
            Me.Columns.Add("fc_field", GetType(String))
            Me.Columns.Add("fc_year", GetType(Integer))
            Me.Columns.Add("fc_crop", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("fc_account"), Me.Columns("fc_farm"), Me.Columns("fc_field"), Me.Columns("fc_year"), Me.Columns("fc_crop")}
        End Sub
    End Class

    Partial Public Class field_cropsRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property fc_account() As Integer
            Get
                Return CType(GetValue(Me, "fc_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_account") = value
            End Set
        End Property

        Public Property fc_year() As Integer
            Get
                Return CType(GetValue(Me, "fc_year"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_year") = value
            End Set
        End Property

        Public Property fc_crop() As String
            Get
                Return CType(GetValue(Me, "fc_crop"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_crop") = value
            End Set
        End Property
    End Class

    Partial Public Class field_imagesDataTable
        Inherits Global.System.Data.TypedTableBase(Of field_imagesRow)

        Public Sub New()
            Me.TableName = "field_images"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New field_imagesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(field_imagesRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("fi_account", GetType(Integer))
            Me.Columns.Add("fi_farm", GetType(String))
            Me.Columns.Add("fi_field", GetType(String))
            Me.Columns.Add("fi_type", GetType(Integer))
            Me.Columns.Add("fi_image", GetType(String))
        End Sub
    End Class

    Partial Public Class field_imagesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class field_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of field_masterRow)

        Public Sub New()
            Me.TableName = "field_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newfield_masterRow() As field_masterRow
            Return CType(Me.NewRow(), field_masterRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New field_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(field_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("fd_field", GetType(String))
            Me.Columns.Add("fd_farm", GetType(String))
            Me.Columns.Add("fd_account", GetType(Integer))
            Me.Columns.Add("fd_desc1", GetType(String))
            Me.Columns.Add("fd_acres", GetType(Double))
            Me.Columns.Add("fd_modified", GetType(Integer))
            Me.Columns.Add("fd_updated", GetType(Date))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("fd_field"), Me.Columns("fd_farm"), Me.Columns("fd_account")}
        End Sub
    End Class

    Partial Public Class field_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property fd_field() As String
            Get
                Return CType(GetValue(Me, "fd_field"), String)
            End Get
            Set(ByVal value As String)
                Me("fd_field") = value
            End Set
        End Property

        Public Property fd_farm() As String
            Get
                Return CType(GetValue(Me, "fd_farm"), String)
            End Get
            Set(ByVal value As String)
                Me("fd_farm") = value
            End Set
        End Property

        Public Property fd_account() As Integer
            Get
                Return CType(GetValue(Me, "fd_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fd_account") = value
            End Set
        End Property

        Public Property fd_desc1() As String
            Get
                Return CType(GetValue(Me, "fd_desc1"), String)
            End Get
            Set(ByVal value As String)
                Me("fd_desc1") = value
            End Set
        End Property

        Public Property fd_acres() As Double
            Get
                Return CType(GetValue(Me, "fd_acres"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fd_acres") = value
            End Set
        End Property

        Public Property fd_modified() As Integer
            Get
                Return CType(GetValue(Me, "fd_modified"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fd_modified") = value
            End Set
        End Property

        Public Property fd_updated() As Date
            Get
                Return CType(GetValue(Me, "fd_updated"), Date)
            End Get
            Set(ByVal value As Date)
                Me("fd_updated") = value
            End Set
        End Property
    End Class

    Partial Public Class final_factorDataTable
        Inherits Global.System.Data.TypedTableBase(Of final_factorRow)

        Public Sub New()
            Me.TableName = "final_factor"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New final_factorRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(final_factorRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ff_item", GetType(String))
            Me.Columns.Add("ff_factor", GetType(Double))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("ff_item")}
        End Sub
    End Class

    Partial Public Class final_factorRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ff_factor() As Double
            Get
                Return CType(GetValue(Me, "ff_factor"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ff_factor") = value
            End Set
        End Property
    End Class

    Partial Public Class formula_derivedDataTable
        Inherits Global.System.Data.TypedTableBase(Of formula_derivedRow)

        Public Sub New()
            Me.TableName = "formula_derived"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New formula_derivedRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(formula_derivedRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("fr_formula", GetType(Integer))
            Me.Columns.Add("fr_derived01", GetType(Double))
            Me.Columns.Add("fr_derived02", GetType(Double))
            Me.Columns.Add("fr_derived03", GetType(Double))
            Me.Columns.Add("fr_derived04", GetType(Double))
            Me.Columns.Add("fr_derived05", GetType(Double))
            Me.Columns.Add("fr_derived06", GetType(Double))
            Me.Columns.Add("fr_derived07", GetType(Double))
            Me.Columns.Add("fr_derived08", GetType(Double))
            Me.Columns.Add("fr_derived09", GetType(Double))
            Me.Columns.Add("fr_derived10", GetType(Double))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("fr_formula")}
        End Sub
    End Class

    Partial Public Class formula_derivedRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property fr_derived01() As Double
            Get
                Return CType(GetValue(Me, "fr_derived01"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fr_derived01") = value
            End Set
        End Property

        Public Property fr_derived02() As Double
            Get
                Return CType(GetValue(Me, "fr_derived02"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fr_derived02") = value
            End Set
        End Property

        Public Property fr_derived03() As Double
            Get
                Return CType(GetValue(Me, "fr_derived03"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fr_derived03") = value
            End Set
        End Property

        Public Property fr_derived04() As Double
            Get
                Return CType(GetValue(Me, "fr_derived04"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fr_derived04") = value
            End Set
        End Property

        Public Property fr_derived05() As Double
            Get
                Return CType(GetValue(Me, "fr_derived05"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fr_derived05") = value
            End Set
        End Property

        Public Property fr_derived06() As Double
            Get
                Return CType(GetValue(Me, "fr_derived06"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fr_derived06") = value
            End Set
        End Property

        Public Property fr_derived07() As Double
            Get
                Return CType(GetValue(Me, "fr_derived07"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fr_derived07") = value
            End Set
        End Property

        Public Property fr_derived08() As Double
            Get
                Return CType(GetValue(Me, "fr_derived08"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fr_derived08") = value
            End Set
        End Property

        Public Property fr_derived09() As Double
            Get
                Return CType(GetValue(Me, "fr_derived09"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fr_derived09") = value
            End Set
        End Property

        Public Property fr_derived10() As Double
            Get
                Return CType(GetValue(Me, "fr_derived10"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fr_derived10") = value
            End Set
        End Property
    End Class

    Partial Public Class formula_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of formula_detailRow)

        Public Sub New()
            Me.TableName = "formula_detail"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New formula_detailRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(formula_detailRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("fd_formula", GetType(Integer))
            Me.Columns.Add("fd_item", GetType(String))
            Me.Columns.Add("fd_ftype", GetType(String))
            Me.Columns.Add("fd_use", GetType(Boolean))
            Me.Columns.Add("fd_seqB", GetType(Integer))
            Me.Columns.Add("fd_seqM", GetType(Integer))
            Me.Columns.Add("fd_seqP", GetType(Integer))
        End Sub
    End Class

    Partial Public Class formula_detailRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property fd_item() As String
            Get
                Return CType(GetValue(Me, "fd_item"), String)
            End Get
            Set(ByVal value As String)
                Me("fd_item") = value
            End Set
        End Property

        Public Property fd_ftype() As String
            Get
                Return CType(GetValue(Me, "fd_ftype"), String)
            End Get
            Set(ByVal value As String)
                Me("fd_ftype") = value
            End Set
        End Property

        Public Property fd_use() As Boolean
            Get
                Return CType(GetValue(Me, "fd_use"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("fd_use") = value
            End Set
        End Property

        Public Property fd_seqB() As Integer
            Get
                Return CType(GetValue(Me, "fd_seqB"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fd_seqB") = value
            End Set
        End Property

        Public Property fd_seqM() As Integer
            Get
                Return CType(GetValue(Me, "fd_seqM"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fd_seqM") = value
            End Set
        End Property

        Public Property fd_seqP() As Integer
            Get
                Return CType(GetValue(Me, "fd_seqP"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fd_seqP") = value
            End Set
        End Property
    End Class

    Partial Public Class formula_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of formula_masterRow)

        Public Sub New()
            Me.TableName = "formula_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New formula_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(formula_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("fm_formula", GetType(Integer))
            Me.Columns.Add("fm_desc", GetType(String))
            Me.Columns.Add("fm_item", GetType(String))
            Me.Columns.Add("fm_liquid", GetType(Integer))
            Me.Columns.Add("fm_water", GetType(Double))
            Me.Columns.Add("fm_clay", GetType(Double))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("fm_formula")}
        End Sub
    End Class

    Partial Public Class formula_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property fm_formula() As Integer
            Get
                Return CType(GetValue(Me, "fm_formula"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fm_formula") = value
            End Set
        End Property

        Public Property fm_desc() As String
            Get
                Return CType(GetValue(Me, "fm_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("fm_desc") = value
            End Set
        End Property

        Public Property fm_item() As String
            Get
                Return CType(GetValue(Me, "fm_item"), String)
            End Get
            Set(ByVal value As String)
                Me("fm_item") = value
            End Set
        End Property

        Public Property fm_liquid() As Integer
            Get
                Return CType(GetValue(Me, "fm_liquid"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fm_liquid") = value
            End Set
        End Property

        Public Property fm_water() As Double
            Get
                Return CType(GetValue(Me, "fm_water"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fm_water") = value
            End Set
        End Property

        Public Property fm_clay() As Double
            Get
                Return CType(GetValue(Me, "fm_clay"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fm_clay") = value
            End Set
        End Property
    End Class

    Partial Public Class fuel_callsDataTable
        Inherits Global.System.Data.TypedTableBase(Of fuel_callsRow)

        Public Sub New()
            Me.TableName = "fuel_calls"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newfuel_callsRow() As fuel_callsRow
            Return CType(Me.NewRow(), fuel_callsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New fuel_callsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(fuel_callsRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("fc_account", GetType(Integer))
            Me.Columns.Add("fc_tank", GetType(Integer))
            Me.Columns.Add("fc_date", GetType(Integer))
            Me.Columns.Add("fc_time", GetType(Integer))
            Me.Columns.Add("fc_modified", GetType(Integer))
            Me.Columns.Add("fc_updated", GetType(Date))
            Me.Columns.Add("fc_cdate", GetType(Date))
            Me.Columns.Add("fc_nxdd", GetType(Integer))
            Me.Columns.Add("fc_name", GetType(String))
            Me.Columns.Add("fc_fuel", GetType(String))
            Me.Columns.Add("fc_use", GetType(String))
            Me.Columns.Add("fc_delivery", GetType(String))
            Me.Columns.Add("fc_driver", GetType(Integer))
            Me.Columns.Add("fc_route", GetType(String))
            Me.Columns.Add("fc_lat", GetType(Double))
            Me.Columns.Add("fc_long", GetType(Double))
            Me.Columns.Add("fc_address1", GetType(String))
            Me.Columns.Add("fc_address2", GetType(String))
            Me.Columns.Add("fc_address3", GetType(String))
            Me.Columns.Add("fc_city", GetType(String))
            Me.Columns.Add("fc_state", GetType(String))
            Me.Columns.Add("fc_rdate", GetType(Date))
            Me.Columns.Add("fc_pfull", GetType(Double))
            Me.Columns.Add("fc_fill", GetType(String))
            Me.Columns.Add("fc_quantity", GetType(Double))
            Me.Columns.Add("fc_ouser", GetType(String))
            Me.Columns.Add("fc_ocomment1", GetType(String))
            Me.Columns.Add("fc_ocomment2", GetType(String))
            Me.Columns.Add("fc_cuser", GetType(String))
            Me.Columns.Add("fc_ccomment1", GetType(String))
            Me.Columns.Add("fc_ccomment2", GetType(String))
            Me.Columns.Add("fc_dnot", GetType(String))
            Me.Columns.Add("fc_scheduled", GetType(String))
            Me.Columns.Add("fc_sdate", GetType(Date))
            Me.Columns.Add("fc_sseq", GetType(Integer))
            Me.Columns.Add("fc_struck", GetType(Integer))
            Me.Columns.Add("fc_item1", GetType(String))
            Me.Columns.Add("fc_item2", GetType(String))
            Me.Columns.Add("fc_item3", GetType(String))
            Me.Columns.Add("fc_status", GetType(Integer))
            Me.Columns.Add("fc_inv", GetType(Integer))
            Me.Columns.Add("fc_type", GetType(String))
            Me.Columns.Add("fc_balance", GetType(Double))
            Me.Columns.Add("fc_comment1", GetType(String))
            Me.Columns.Add("fc_comment2", GetType(String))
            Me.Columns.Add("fc_comment3", GetType(String))
            Me.Columns.Add("fc_comment4", GetType(String))
            Me.Columns.Add("fc_homephone", GetType(String))
            Me.Columns.Add("fc_cellphone", GetType(String))
            Me.Columns.Add("fc_tankdesc", GetType(String))
            Me.Columns.Add("fc_cod", GetType(String))
            Me.Columns.Add("fc_truck", GetType(String))
            Me.Columns.Add("fc_date2", GetType(String))
            Me.Columns.Add("fc_armemo", GetType(String))
            Me.Columns.Add("fc_prtp", GetType(String))
            Me.Columns.Add("fc_ptyp", GetType(String))
            Me.Columns.Add("fc_contract", GetType(Integer))
            Me.Columns.Add("fc_township", GetType(String))
            Me.Columns.Add("fc_leak", GetType(String))
            Me.Columns.Add("fc_runout", GetType(String))
            Me.Columns.Add("fc_lastfill", GetType(Date))
            Me.Columns.Add("fc_contact", GetType(String))
            Me.Columns.Add("fc_closingInfo", GetType(String)).DefaultValue = ""
            Me.Columns.Add("fc_bigComment", GetType(String))
            Me.Columns.Add("fc_percentfull", GetType(Integer))
            Me.Columns.Add("fc_overrideCOD", GetType(String))
            Me.Columns.Add("fc_billTo", GetType(String)).DefaultValue = ""
            Me.Columns.Add("fc_routeSeq", GetType(Integer))
            Me.Columns.Add("fc_newCall", GetType(String)).DefaultValue = ""
            Me.Columns.Add("fc_upr", GetType(Double))
            Me.Columns.Add("fc_pulled", GetType(Integer))
            Me.Columns.Add("fc_lastDeliberyDate", GetType(Date))
            Me.Columns.Add("fc_commentBack", GetType(String)).DefaultValue = ""
            Me.Columns.Add("fc_paytype", GetType(String))
            Me.Columns.Add("fc_poNumber", GetType(String))
            Me.Columns.Add("fc_callID", GetType(String)).DefaultValue = ""
            Me.Columns.Add("fc_invoiceNumber", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("fc_tankSize", GetType(Integer))
            Me.Columns.Add("fc_fixedDays", GetType(Integer))
            Me.Columns.Add("fc_kfact", GetType(Integer))
            Me.Columns.Add("fc_tankGroup", GetType(Integer))
            Me.Columns.Add("fc_closingDate", GetType(Integer))
            Me.Columns.Add("fc_discount", GetType(Integer))
            Me.Columns.Add("fc_billToOnFly", GetType(Integer))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("fc_account"), Me.Columns("fc_tank"), Me.Columns("fc_date"), Me.Columns("fc_time")}
        End Sub
    End Class

    Partial Public Class fuel_callsRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property fc_account() As Integer
            Get
                Return CType(GetValue(Me, "fc_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_account") = value
            End Set
        End Property

        Public Property fc_tank() As Integer
            Get
                Return CType(GetValue(Me, "fc_tank"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_tank") = value
            End Set
        End Property

        Public Property fc_date() As Integer
            Get
                Return CType(GetValue(Me, "fc_date"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_date") = value
            End Set
        End Property

        Public Property fc_time() As Integer
            Get
                Return CType(GetValue(Me, "fc_time"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_time") = value
            End Set
        End Property

        Public Property fc_modified() As Integer
            Get
                Return CType(GetValue(Me, "fc_modified"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_modified") = value
            End Set
        End Property

        Public Property fc_updated() As Date
            Get
                Return CType(GetValue(Me, "fc_updated"), Date)
            End Get
            Set(ByVal value As Date)
                Me("fc_updated") = value
            End Set
        End Property

        Public Property fc_cdate() As Date
            Get
                Return CType(GetValue(Me, "fc_cdate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("fc_cdate") = value
            End Set
        End Property

        Public Property fc_nxdd() As Integer
            Get
                Return CType(GetValue(Me, "fc_nxdd"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_nxdd") = value
            End Set
        End Property

        Public Property fc_name() As String
            Get
                Return CType(GetValue(Me, "fc_name"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_name") = value
            End Set
        End Property

        Public Property fc_fuel() As String
            Get
                Return CType(GetValue(Me, "fc_fuel"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_fuel") = value
            End Set
        End Property

        Public Property fc_use() As String
            Get
                Return CType(GetValue(Me, "fc_use"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_use") = value
            End Set
        End Property

        Public Property fc_delivery() As String
            Get
                Return CType(GetValue(Me, "fc_delivery"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_delivery") = value
            End Set
        End Property

        Public Property fc_driver() As Integer
            Get
                Return CType(GetValue(Me, "fc_driver"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_driver") = value
            End Set
        End Property

        Public Property fc_route() As String
            Get
                Return CType(GetValue(Me, "fc_route"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_route") = value
            End Set
        End Property

        Public Property fc_lat() As Double
            Get
                Return CType(GetValue(Me, "fc_lat"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fc_lat") = value
            End Set
        End Property

        Public Property fc_long() As Double
            Get
                Return CType(GetValue(Me, "fc_long"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fc_long") = value
            End Set
        End Property

        Public Property fc_address1() As String
            Get
                Return CType(GetValue(Me, "fc_address1"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_address1") = value
            End Set
        End Property

        Public Property fc_address2() As String
            Get
                Return CType(GetValue(Me, "fc_address2"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_address2") = value
            End Set
        End Property

        Public Property fc_address3() As String
            Get
                Return CType(GetValue(Me, "fc_address3"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_address3") = value
            End Set
        End Property

        Public Property fc_city() As String
            Get
                Return CType(GetValue(Me, "fc_city"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_city") = value
            End Set
        End Property

        Public Property fc_state() As String
            Get
                Return CType(GetValue(Me, "fc_state"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_state") = value
            End Set
        End Property

        Public Property fc_rdate() As Date
            Get
                Return CType(GetValue(Me, "fc_rdate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("fc_rdate") = value
            End Set
        End Property

        Public Property fc_pfull() As Double
            Get
                Return CType(GetValue(Me, "fc_pfull"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fc_pfull") = value
            End Set
        End Property

        Public Property fc_fill() As String
            Get
                Return CType(GetValue(Me, "fc_fill"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_fill") = value
            End Set
        End Property

        Public Property fc_quantity() As Double
            Get
                Return CType(GetValue(Me, "fc_quantity"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fc_quantity") = value
            End Set
        End Property

        Public Property fc_ouser() As String
            Get
                Return CType(GetValue(Me, "fc_ouser"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_ouser") = value
            End Set
        End Property

        Public Property fc_ocomment1() As String
            Get
                Return CType(GetValue(Me, "fc_ocomment1"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_ocomment1") = value
            End Set
        End Property

        Public Property fc_ocomment2() As String
            Get
                Return CType(GetValue(Me, "fc_ocomment2"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_ocomment2") = value
            End Set
        End Property

        Public Property fc_cuser() As String
            Get
                Return CType(GetValue(Me, "fc_cuser"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_cuser") = value
            End Set
        End Property

        Public Property fc_ccomment1() As String
            Get
                Return CType(GetValue(Me, "fc_ccomment1"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_ccomment1") = value
            End Set
        End Property

        Public Property fc_ccomment2() As String
            Get
                Return CType(GetValue(Me, "fc_ccomment2"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_ccomment2") = value
            End Set
        End Property

        Public Property fc_dnot() As String
            Get
                Return CType(GetValue(Me, "fc_dnot"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_dnot") = value
            End Set
        End Property

        Public Property fc_scheduled() As String
            Get
                Return CType(GetValue(Me, "fc_scheduled"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_scheduled") = value
            End Set
        End Property

        Public Property fc_sdate() As Date
            Get
                Return CType(GetValue(Me, "fc_sdate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("fc_sdate") = value
            End Set
        End Property

        Public Property fc_sseq() As Integer
            Get
                Return CType(GetValue(Me, "fc_sseq"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_sseq") = value
            End Set
        End Property

        Public Property fc_struck() As Integer
            Get
                Return CType(GetValue(Me, "fc_struck"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_struck") = value
            End Set
        End Property

        Public Property fc_item1() As String
            Get
                Return CType(GetValue(Me, "fc_item1"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_item1") = value
            End Set
        End Property

        Public Property fc_status() As Integer
            Get
                Return CType(GetValue(Me, "fc_status"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_status") = value
            End Set
        End Property

        Public Property fc_type() As String
            Get
                Return CType(GetValue(Me, "fc_type"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_type") = value
            End Set
        End Property

        Public Property fc_balance() As Double
            Get
                Return CType(GetValue(Me, "fc_balance"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fc_balance") = value
            End Set
        End Property

        Public Property fc_comment1() As String
            Get
                Return CType(GetValue(Me, "fc_comment1"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_comment1") = value
            End Set
        End Property

        Public Property fc_comment2() As String
            Get
                Return CType(GetValue(Me, "fc_comment2"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_comment2") = value
            End Set
        End Property

        Public Property fc_comment3() As String
            Get
                Return CType(GetValue(Me, "fc_comment3"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_comment3") = value
            End Set
        End Property

        Public Property fc_comment4() As String
            Get
                Return CType(GetValue(Me, "fc_comment4"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_comment4") = value
            End Set
        End Property

        Public Property fc_homephone() As String
            Get
                Return CType(GetValue(Me, "fc_homephone"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_homephone") = value
            End Set
        End Property

        Public Property fc_cellphone() As String
            Get
                Return CType(GetValue(Me, "fc_cellphone"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_cellphone") = value
            End Set
        End Property

        Public Property fc_tankdesc() As String
            Get
                Return CType(GetValue(Me, "fc_tankdesc"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_tankdesc") = value
            End Set
        End Property

        Public Property fc_cod() As String
            Get
                Return CType(GetValue(Me, "fc_cod"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_cod") = value
            End Set
        End Property

        Public Property fc_truck() As String
            Get
                Return CType(GetValue(Me, "fc_truck"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_truck") = value
            End Set
        End Property

        Public Property fc_date2() As String
            Get
                Return CType(GetValue(Me, "fc_date2"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_date2") = value
            End Set
        End Property

        Public Property fc_armemo() As String
            Get
                Return CType(GetValue(Me, "fc_armemo"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_armemo") = value
            End Set
        End Property

        Public Property fc_prtp() As String
            Get
                Return CType(GetValue(Me, "fc_prtp"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_prtp") = value
            End Set
        End Property

        Public Property fc_ptyp() As String
            Get
                Return CType(GetValue(Me, "fc_ptyp"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_ptyp") = value
            End Set
        End Property

        Public Property fc_contract() As Integer
            Get
                Return CType(GetValue(Me, "fc_contract"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_contract") = value
            End Set
        End Property

        Public Property fc_township() As String
            Get
                Return CType(GetValue(Me, "fc_township"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_township") = value
            End Set
        End Property

        Public Property fc_leak() As String
            Get
                Return CType(GetValue(Me, "fc_leak"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_leak") = value
            End Set
        End Property

        Public Property fc_runout() As String
            Get
                Return CType(GetValue(Me, "fc_runout"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_runout") = value
            End Set
        End Property

        Public Property fc_lastfill() As Date
            Get
                Return CType(GetValue(Me, "fc_lastfill"), Date)
            End Get
            Set(ByVal value As Date)
                Me("fc_lastfill") = value
            End Set
        End Property

        Public Property fc_contact() As String
            Get
                Return CType(GetValue(Me, "fc_contact"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_contact") = value
            End Set
        End Property

        Public Property fc_closingInfo() As String
            Get
                Return CType(GetValue(Me, "fc_closingInfo"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_closingInfo") = value
            End Set
        End Property

        Public Property fc_bigComment() As String
            Get
                Return CType(GetValue(Me, "fc_bigComment"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_bigComment") = value
            End Set
        End Property

        Public Property fc_percentfull() As Integer
            Get
                Return CType(GetValue(Me, "fc_percentfull"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_percentfull") = value
            End Set
        End Property

        Public Property fc_overrideCOD() As String
            Get
                Return CType(GetValue(Me, "fc_overrideCOD"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_overrideCOD") = value
            End Set
        End Property

        Public Property fc_billTo() As String
            Get
                Return CType(GetValue(Me, "fc_billTo"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_billTo") = value
            End Set
        End Property

        Public Property fc_routeSeq() As Integer
            Get
                Return CType(GetValue(Me, "fc_routeSeq"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_routeSeq") = value
            End Set
        End Property

        Public Property fc_newCall() As String
            Get
                Return CType(GetValue(Me, "fc_newCall"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_newCall") = value
            End Set
        End Property

        Public Property fc_upr() As Double
            Get
                Return CType(GetValue(Me, "fc_upr"), Double)
            End Get
            Set(ByVal value As Double)
                Me("fc_upr") = value
            End Set
        End Property

        Public Property fc_lastDeliberyDate() As Date
            Get
                Return CType(GetValue(Me, "fc_lastDeliberyDate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("fc_lastDeliberyDate") = value
            End Set
        End Property

        Public Property fc_commentBack() As String
            Get
                Return CType(GetValue(Me, "fc_commentBack"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_commentBack") = value
            End Set
        End Property

        Public Property fc_paytype() As String
            Get
                Return CType(GetValue(Me, "fc_paytype"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_paytype") = value
            End Set
        End Property

        Public Property fc_poNumber() As String
            Get
                Return CType(GetValue(Me, "fc_poNumber"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_poNumber") = value
            End Set
        End Property

        Public Property fc_callID() As String
            Get
                Return CType(GetValue(Me, "fc_callID"), String)
            End Get
            Set(ByVal value As String)
                Me("fc_callID") = value
            End Set
        End Property

        Public Property fc_invoiceNumber() As Integer
            Get
                Return CType(GetValue(Me, "fc_invoiceNumber"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_invoiceNumber") = value
            End Set
        End Property

        Public Property fc_tankSize() As Integer
            Get
                Return CType(GetValue(Me, "fc_tankSize"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_tankSize") = value
            End Set
        End Property

        Public Property fc_fixedDays() As Integer
            Get
                Return CType(GetValue(Me, "fc_fixedDays"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_fixedDays") = value
            End Set
        End Property

        Public Property fc_kfact() As Integer
            Get
                Return CType(GetValue(Me, "fc_kfact"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_kfact") = value
            End Set
        End Property

        Public Property fc_tankGroup() As Integer
            Get
                Return CType(GetValue(Me, "fc_tankGroup"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_tankGroup") = value
            End Set
        End Property

        Public Property fc_closingDate() As Integer
            Get
                Return CType(GetValue(Me, "fc_closingDate"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_closingDate") = value
            End Set
        End Property

        Public Property fc_discount() As Integer
            Get
                Return CType(GetValue(Me, "fc_discount"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_discount") = value
            End Set
        End Property

        Public Property fc_billToOnFly() As Integer
            Get
                Return CType(GetValue(Me, "fc_billToOnFly"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("fc_billToOnFly") = value
            End Set
        End Property

        Public Function Isfc_cdateNull() As Boolean
            Return Me.IsNull("fc_cdate")
        End Function

        Public Function Isfc_rdateNull() As Boolean
            Return Me.IsNull("fc_rdate")
        End Function

        Public Function Isfc_commentBackNull() As Boolean
            Return Me.IsNull("fc_commentBack")
        End Function
    End Class

    Partial Public Class fuel_truckDataTable
        Inherits Global.System.Data.TypedTableBase(Of fuel_truckRow)

        Public Sub New()
            Me.TableName = "fuel_truck"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New fuel_truckRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(fuel_truckRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ft_truck", GetType(Integer))
            Me.Columns.Add("ft_desc", GetType(String))
        End Sub
    End Class

    Partial Public Class fuel_truckRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

End Class
