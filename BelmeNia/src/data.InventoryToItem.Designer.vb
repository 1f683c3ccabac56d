Option Strict Off
Option Explicit On

Partial Public Class data

    Partial Public Class inventory_balanceDataTable
        Inherits Global.System.Data.TypedTableBase(Of inventory_balanceRow)

        Public Sub New()
            Me.TableName = "inventory_balance"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New inventory_balanceRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(inventory_balanceRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ie_date", GetType(Date))
            Me.Columns.Add("ie_item", GetType(String))
            Me.Columns.Add("ie_desc", GetType(String))
            Me.Columns.Add("ie_previous", GetType(Double))
            Me.Columns.Add("ie_loaded", GetType(Double))
            Me.Columns.Add("ie_unloaded", GetType(Double))
            Me.Columns.Add("ie_delivered", GetType(Double))
            Me.Columns.Add("ie_computed", GetType(Double))
            Me.Columns.Add("ie_actual", GetType(Double))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("ie_date"), Me.Columns("ie_item")}
        End Sub
    End Class

    Partial Public Class inventory_balanceRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ie_date() As Date
            Get
                Return CType(GetValue(Me, "ie_date"), Date)
            End Get
            Set(ByVal value As Date)
                Me("ie_date") = value
            End Set
        End Property

        Public Property ie_item() As String
            Get
                Return CType(GetValue(Me, "ie_item"), String)
            End Get
            Set(ByVal value As String)
                Me("ie_item") = value
            End Set
        End Property

        Public Property ie_desc() As String
            Get
                Return CType(GetValue(Me, "ie_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("ie_desc") = value
            End Set
        End Property

        Public Property ie_previous() As Double
            Get
                Return CType(GetValue(Me, "ie_previous"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ie_previous") = value
            End Set
        End Property

        Public Property ie_loaded() As Double
            Get
                Return CType(GetValue(Me, "ie_loaded"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ie_loaded") = value
            End Set
        End Property

        Public Property ie_unloaded() As Double
            Get
                Return CType(GetValue(Me, "ie_unloaded"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ie_unloaded") = value
            End Set
        End Property

        Public Property ie_delivered() As Double
            Get
                Return CType(GetValue(Me, "ie_delivered"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ie_delivered") = value
            End Set
        End Property

        Public Property ie_computed() As Double
            Get
                Return CType(GetValue(Me, "ie_computed"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ie_computed") = value
            End Set
        End Property

        Public Property ie_actual() As Double
            Get
                Return CType(GetValue(Me, "ie_actual"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ie_actual") = value
            End Set
        End Property
    End Class

    Partial Public Class inventory_blendsDataTable
        Inherits Global.System.Data.TypedTableBase(Of inventory_blendsRow)

        Public Sub New()
            Me.TableName = "inventory_blends"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New inventory_blendsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(inventory_blendsRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ib_blend", GetType(String))
            Me.Columns.Add("ib_seq", GetType(Integer))
            Me.Columns.Add("ib_item", GetType(String))
            Me.Columns.Add("ib_qty", GetType(Double))
        End Sub
    End Class

    Partial Public Class inventory_blendsRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ib_blend() As String
            Get
                Return CType(GetValue(Me, "ib_blend"), String)
            End Get
            Set(ByVal value As String)
                Me("ib_blend") = value
            End Set
        End Property

        Public Property ib_seq() As Integer
            Get
                Return CType(GetValue(Me, "ib_seq"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ib_seq") = value
            End Set
        End Property

        Public Property ib_item() As String
            Get
                Return CType(GetValue(Me, "ib_item"), String)
            End Get
            Set(ByVal value As String)
                Me("ib_item") = value
            End Set
        End Property

        Public Property ib_qty() As Double
            Get
                Return CType(GetValue(Me, "ib_qty"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ib_qty") = value
            End Set
        End Property
    End Class

    Partial Public Class inventory_receivedDataTable
        Inherits Global.System.Data.TypedTableBase(Of inventory_receivedRow)

        Public Sub New()
            Me.TableName = "inventory_received"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New inventory_receivedRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(inventory_receivedRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ir_date", GetType(Date))
            Me.Columns.Add("ir_transaction", GetType(Integer))
            Me.Columns.Add("ir_item", GetType(String))
            Me.Columns.Add("ir_seq", GetType(Integer))
            Me.Columns.Add("ir_desc", GetType(String))
            Me.Columns.Add("ir_invoice", GetType(String))
            Me.Columns.Add("ir_vendor", GetType(String))
            Me.Columns.Add("ir_qty", GetType(Double))
            Me.Columns.Add("ir_balance", GetType(Double))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("ir_date"), Me.Columns("ir_transaction"), Me.Columns("ir_item")}
        End Sub
    End Class

    Partial Public Class inventory_receivedRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ir_date() As Date
            Get
                Return CType(GetValue(Me, "ir_date"), Date)
            End Get
            Set(ByVal value As Date)
                Me("ir_date") = value
            End Set
        End Property

        Public Property ir_transaction() As Integer
            Get
                Return CType(GetValue(Me, "ir_transaction"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ir_transaction") = value
            End Set
        End Property

        Public Property ir_item() As String
            Get
                Return CType(GetValue(Me, "ir_item"), String)
            End Get
            Set(ByVal value As String)
                Me("ir_item") = value
            End Set
        End Property

        Public Property ir_seq() As Integer
            Get
                Return CType(GetValue(Me, "ir_seq"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ir_seq") = value
            End Set
        End Property

        Public Property ir_desc() As String
            Get
                Return CType(GetValue(Me, "ir_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("ir_desc") = value
            End Set
        End Property

        Public Property ir_invoice() As String
            Get
                Return CType(GetValue(Me, "ir_invoice"), String)
            End Get
            Set(ByVal value As String)
                Me("ir_invoice") = value
            End Set
        End Property

        Public Property ir_vendor() As String
            Get
                Return CType(GetValue(Me, "ir_vendor"), String)
            End Get
            Set(ByVal value As String)
                Me("ir_vendor") = value
            End Set
        End Property

        Public Property ir_qty() As Double
            Get
                Return CType(GetValue(Me, "ir_qty"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ir_qty") = value
            End Set
        End Property

        Public Property ir_balance() As Double
            Get
                Return CType(GetValue(Me, "ir_balance"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ir_balance") = value
            End Set
        End Property
    End Class

    Partial Public Class invoice_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of invoice_detailRow)

        Public Sub New()
            Me.TableName = "invoice_detail"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newinvoice_detailRow() As invoice_detailRow
            Return CType(Me.NewRow(), invoice_detailRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New invoice_detailRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(invoice_detailRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("id_invoice", GetType(Integer))
            Me.Columns.Add("id_account", GetType(Integer))
            Me.Columns.Add("id_invdate", GetType(Date))
            Me.Columns.Add("id_seq", GetType(Integer))
            Me.Columns.Add("id_PO", GetType(String))
            Me.Columns.Add("id_amt", GetType(Double)).DefaultValue = 0.0
            Me.Columns.Add("id_billto", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("id_code", GetType(String))
            Me.Columns.Add("id_contract", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("id_ctype", GetType(String)).DefaultValue = ""
            Me.Columns.Add("id_ddcno", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("id_desc", GetType(String))
            Me.Columns.Add("id_discdate", GetType(Date))
            Me.Columns.Add("id_discount", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("id_downpmtitem", GetType(String)).DefaultValue = ""
            Me.Columns.Add("id_downpmtunit", GetType(Double)).DefaultValue = 0.0
            Me.Columns.Add("id_driver", GetType(Integer))
            Me.Columns.Add("id_duedate", GetType(Date))
            Me.Columns.Add("id_full", GetType(Double)).DefaultValue = 0.0
            Me.Columns.Add("id_glloc", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("id_idate", GetType(Date))
            Me.Columns.Add("id_item", GetType(String)).DefaultValue = ""
            Me.Columns.Add("id_lat", GetType(Double)).DefaultValue = 0.0
            Me.Columns.Add("id_loc", GetType(Integer))
            Me.Columns.Add("id_long", GetType(Double)).DefaultValue = 0.0
            Me.Columns.Add("id_meter", GetType(Double)).DefaultValue = 0.0
            Me.Columns.Add("id_moneydown", GetType(Double)).DefaultValue = 0.0
            Me.Columns.Add("id_paytype", GetType(String)).DefaultValue = ""
            Me.Columns.Add("id_percentfull", GetType(Double))
            Me.Columns.Add("id_qty", GetType(Double)).DefaultValue = 0.0
            Me.Columns.Add("id_salesgl", GetType(String)).DefaultValue = ""
            Me.Columns.Add("id_tank", GetType(Integer))
            Me.Columns.Add("id_tax", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("id_taxcode", GetType(String)).DefaultValue = ""
            Me.Columns.Add("id_tdlodn", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("id_term", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("id_termcode", GetType(String))
            Me.Columns.Add("id_timestamp", GetType(String)).DefaultValue = ""
            Me.Columns.Add("id_trancode", GetType(String))
            Me.Columns.Add("id_transferitem", GetType(String))
            Me.Columns.Add("id_trantype", GetType(String))
            Me.Columns.Add("id_upr", GetType(Double)).DefaultValue = 0.0
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("id_invoice"), Me.Columns("id_account"), Me.Columns("id_invdate"), Me.Columns("id_seq")}
        End Sub
    End Class

    Partial Public Class invoice_detailRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property id_invoice() As Integer
            Get
                Return CType(GetValue(Me, "id_invoice"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_invoice") = value
            End Set
        End Property

        Public Property id_account() As Integer
            Get
                Return CType(GetValue(Me, "id_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_account") = value
            End Set
        End Property

        Public Property id_invdate() As Date
            Get
                Return CType(GetValue(Me, "id_invdate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("id_invdate") = value
            End Set
        End Property

        Public Property id_seq() As Integer
            Get
                Return CType(GetValue(Me, "id_seq"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_seq") = value
            End Set
        End Property

        Public Property id_amt() As Double
            Get
                Return CType(GetValue(Me, "id_amt"), Double)
            End Get
            Set(ByVal value As Double)
                Me("id_amt") = value
            End Set
        End Property

        Public Property id_billto() As Integer
            Get
                Return CType(GetValue(Me, "id_billto"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_billto") = value
            End Set
        End Property

        Public Property id_code() As String
            Get
                Return CType(GetValue(Me, "id_code"), String)
            End Get
            Set(ByVal value As String)
                Me("id_code") = value
            End Set
        End Property

        Public Property id_contract() As Integer
            Get
                Return CType(GetValue(Me, "id_contract"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_contract") = value
            End Set
        End Property

        Public Property id_ctype() As String
            Get
                Return CType(GetValue(Me, "id_ctype"), String)
            End Get
            Set(ByVal value As String)
                Me("id_ctype") = value
            End Set
        End Property

        Public Property id_ddcno() As Integer
            Get
                Return CType(GetValue(Me, "id_ddcno"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_ddcno") = value
            End Set
        End Property

        Public Property id_desc() As String
            Get
                Return CType(GetValue(Me, "id_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("id_desc") = value
            End Set
        End Property

        Public Property id_discount() As Integer
            Get
                Return CType(GetValue(Me, "id_discount"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_discount") = value
            End Set
        End Property

        Public Property id_downpmtitem() As String
            Get
                Return CType(GetValue(Me, "id_downpmtitem"), String)
            End Get
            Set(ByVal value As String)
                Me("id_downpmtitem") = value
            End Set
        End Property

        Public Property id_downpmtunit() As Double
            Get
                Return CType(GetValue(Me, "id_downpmtunit"), Double)
            End Get
            Set(ByVal value As Double)
                Me("id_downpmtunit") = value
            End Set
        End Property

        Public Property id_driver() As Integer
            Get
                Return CType(GetValue(Me, "id_driver"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_driver") = value
            End Set
        End Property

        Public Property id_duedate() As Date
            Get
                Return CType(GetValue(Me, "id_duedate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("id_duedate") = value
            End Set
        End Property

        Public Property id_full() As Double
            Get
                Return CType(GetValue(Me, "id_full"), Double)
            End Get
            Set(ByVal value As Double)
                Me("id_full") = value
            End Set
        End Property

        Public Property id_glloc() As Integer
            Get
                Return CType(GetValue(Me, "id_glloc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_glloc") = value
            End Set
        End Property

        Public Property id_idate() As Date
            Get
                Return CType(GetValue(Me, "id_idate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("id_idate") = value
            End Set
        End Property

        Public Property id_item() As String
            Get
                Return CType(GetValue(Me, "id_item"), String)
            End Get
            Set(ByVal value As String)
                Me("id_item") = value
            End Set
        End Property

        Public Property id_lat() As Double
            Get
                Return CType(GetValue(Me, "id_lat"), Double)
            End Get
            Set(ByVal value As Double)
                Me("id_lat") = value
            End Set
        End Property

        Public Property id_loc() As Integer
            Get
                Return CType(GetValue(Me, "id_loc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_loc") = value
            End Set
        End Property

        Public Property id_long() As Double
            Get
                Return CType(GetValue(Me, "id_long"), Double)
            End Get
            Set(ByVal value As Double)
                Me("id_long") = value
            End Set
        End Property

        Public Property id_meter() As Double
            Get
                Return CType(GetValue(Me, "id_meter"), Double)
            End Get
            Set(ByVal value As Double)
                Me("id_meter") = value
            End Set
        End Property

        Public Property id_moneydown() As Double
            Get
                Return CType(GetValue(Me, "id_moneydown"), Double)
            End Get
            Set(ByVal value As Double)
                Me("id_moneydown") = value
            End Set
        End Property

        Public Property id_paytype() As String
            Get
                Return CType(GetValue(Me, "id_paytype"), String)
            End Get
            Set(ByVal value As String)
                Me("id_paytype") = value
            End Set
        End Property

        Public Property id_percentfull() As Double
            Get
                Return CType(GetValue(Me, "id_percentfull"), Double)
            End Get
            Set(ByVal value As Double)
                Me("id_percentfull") = value
            End Set
        End Property

        Public Property id_qty() As Double
            Get
                Return CType(GetValue(Me, "id_qty"), Double)
            End Get
            Set(ByVal value As Double)
                Me("id_qty") = value
            End Set
        End Property

        Public Property id_salesgl() As String
            Get
                Return CType(GetValue(Me, "id_salesgl"), String)
            End Get
            Set(ByVal value As String)
                Me("id_salesgl") = value
            End Set
        End Property

        Public Property id_tank() As Integer
            Get
                Return CType(GetValue(Me, "id_tank"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_tank") = value
            End Set
        End Property

        Public Property id_tax() As Integer
            Get
                Return CType(GetValue(Me, "id_tax"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_tax") = value
            End Set
        End Property

        Public Property id_taxcode() As String
            Get
                Return CType(GetValue(Me, "id_taxcode"), String)
            End Get
            Set(ByVal value As String)
                Me("id_taxcode") = value
            End Set
        End Property

        Public Property id_tdlodn() As Integer
            Get
                Return CType(GetValue(Me, "id_tdlodn"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_tdlodn") = value
            End Set
        End Property

        Public Property id_term() As Integer
            Get
                Return CType(GetValue(Me, "id_term"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_term") = value
            End Set
        End Property

        Public Property id_timestamp() As String
            Get
                Return CType(GetValue(Me, "id_timestamp"), String)
            End Get
            Set(ByVal value As String)
                Me("id_timestamp") = value
            End Set
        End Property

        Public Property id_trancode() As String
            Get
                Return CType(GetValue(Me, "id_trancode"), String)
            End Get
            Set(ByVal value As String)
                Me("id_trancode") = value
            End Set
        End Property

        Public Property id_transferitem() As String
            Get
                Return CType(GetValue(Me, "id_transferitem"), String)
            End Get
            Set(ByVal value As String)
                Me("id_transferitem") = value
            End Set
        End Property

        Public Property id_trantype() As String
            Get
                Return CType(GetValue(Me, "id_trantype"), String)
            End Get
            Set(ByVal value As String)
                Me("id_trantype") = value
            End Set
        End Property

        Public Property id_upr() As Double
            Get
                Return CType(GetValue(Me, "id_upr"), Double)
            End Get
            Set(ByVal value As Double)
                Me("id_upr") = value
            End Set
        End Property

        Public Function Isid_codeNull() As Boolean
            Return Me.IsNull("id_code")
        End Function

        Public Function Isid_ddcnoNull() As Boolean
            Return Me.IsNull("id_ddcno")
        End Function

        Public Function Isid_descNull() As Boolean
            Return Me.IsNull("id_desc")
        End Function

        Public Function Isid_salesglNull() As Boolean
            Return Me.IsNull("id_salesgl")
        End Function

        Public Function Isid_taxcodeNull() As Boolean
            Return Me.IsNull("id_taxcode")
        End Function
    End Class

    Partial Public Class invoice_detail2DataTable
        Inherits Global.System.Data.TypedTableBase(Of invoice_detail2Row)

        Public Sub New()
            Me.TableName = "invoice_detail2"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newinvoice_detail2Row() As invoice_detail2Row
            Return CType(Me.NewRow(), invoice_detail2Row)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New invoice_detail2Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(invoice_detail2Row)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("id_invoice", GetType(Integer))
            Me.Columns.Add("id_account", GetType(Integer))
            Me.Columns.Add("id_invdate", GetType(Date))
            Me.Columns.Add("id_seq", GetType(Integer))
            Me.Columns.Add("id_truck", GetType(String))
            Me.Columns.Add("id_priceLevel", GetType(String))
            Me.Columns.Add("id_beginningPercent", GetType(Double))
            Me.Columns.Add("id_callDate", GetType(Integer))
            Me.Columns.Add("id_callTime", GetType(Integer))
            Me.Columns.Add("id_feecancelled", GetType(String))
        End Sub
    End Class

    Partial Public Class invoice_detail2Row
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property id_invoice() As Integer
            Get
                Return CType(GetValue(Me, "id_invoice"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_invoice") = value
            End Set
        End Property

        Public Property id_account() As Integer
            Get
                Return CType(GetValue(Me, "id_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_account") = value
            End Set
        End Property

        Public Property id_invdate() As Date
            Get
                Return CType(GetValue(Me, "id_invdate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("id_invdate") = value
            End Set
        End Property

        Public Property id_seq() As Integer
            Get
                Return CType(GetValue(Me, "id_seq"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_seq") = value
            End Set
        End Property

        Public Property id_truck() As String
            Get
                Return CType(GetValue(Me, "id_truck"), String)
            End Get
            Set(ByVal value As String)
                Me("id_truck") = value
            End Set
        End Property

        Public Property id_priceLevel() As String
            Get
                Return CType(GetValue(Me, "id_priceLevel"), String)
            End Get
            Set(ByVal value As String)
                Me("id_priceLevel") = value
            End Set
        End Property

        Public Property id_beginningPercent() As Double
            Get
                Return CType(GetValue(Me, "id_beginningPercent"), Double)
            End Get
            Set(ByVal value As Double)
                Me("id_beginningPercent") = value
            End Set
        End Property

        Public Property id_callDate() As Integer
            Get
                Return CType(GetValue(Me, "id_callDate"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_callDate") = value
            End Set
        End Property

        Public Property id_callTime() As Integer
            Get
                Return CType(GetValue(Me, "id_callTime"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("id_callTime") = value
            End Set
        End Property

        Public Property id_feecancelled() As String
            Get
                Return CType(GetValue(Me, "id_feecancelled"), String)
            End Get
            Set(ByVal value As String)
                Me("id_feecancelled") = value
            End Set
        End Property
    End Class

    Partial Public Class invoice_headerDataTable
        Inherits Global.System.Data.TypedTableBase(Of invoice_headerRow)

        Public Sub New()
            Me.TableName = "invoice_header"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newinvoice_headerRow() As invoice_headerRow
            Return CType(Me.NewRow(), invoice_headerRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New invoice_headerRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(invoice_headerRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ih_invoice", GetType(Integer))
            Me.Columns.Add("ih_account", GetType(Integer))
            Me.Columns.Add("ih_invdate", GetType(Date))
            Me.Columns.Add("ih_loc", GetType(Integer))
            Me.Columns.Add("ih_driver", GetType(Integer))
            Me.Columns.Add("ih_duedate", GetType(Date))
            Me.Columns.Add("ih_amount", GetType(Double))
            Me.Columns.Add("ih_balance", GetType(Double))
            Me.Columns.Add("ih_billthru", GetType(Integer))
            Me.Columns.Add("ih_check", GetType(String)).DefaultValue = "0"
            Me.Columns.Add("ih_po", GetType(String))
            Me.Columns.Add("ih_comment1", GetType(String))
            Me.Columns.Add("ih_comment2", GetType(String))
            Me.Columns.Add("ih_comment3", GetType(String))
            Me.Columns.Add("ih_delivery", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("ih_status", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("ih_pulled", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("ih_runout", GetType(String))
            Me.Columns.Add("ih_modified", GetType(Integer))
            Me.Columns.Add("ih_updated", GetType(Date))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("ih_invoice"), Me.Columns("ih_account"), Me.Columns("ih_invdate")}
        End Sub
    End Class

    Partial Public Class invoice_headerRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ih_invoice() As Integer
            Get
                Return CType(GetValue(Me, "ih_invoice"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ih_invoice") = value
            End Set
        End Property

        Public Property ih_account() As Integer
            Get
                Return CType(GetValue(Me, "ih_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ih_account") = value
            End Set
        End Property

        Public Property ih_invdate() As Date
            Get
                Return CType(GetValue(Me, "ih_invdate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("ih_invdate") = value
            End Set
        End Property

        Public Property ih_loc() As Integer
            Get
                Return CType(GetValue(Me, "ih_loc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ih_loc") = value
            End Set
        End Property

        Public Property ih_driver() As Integer
            Get
                Return CType(GetValue(Me, "ih_driver"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ih_driver") = value
            End Set
        End Property

        Public Property ih_duedate() As Date
            Get
                Return CType(GetValue(Me, "ih_duedate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("ih_duedate") = value
            End Set
        End Property

        Public Property ih_amount() As Double
            Get
                Return CType(GetValue(Me, "ih_amount"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ih_amount") = value
            End Set
        End Property

        Public Property ih_balance() As Double
            Get
                Return CType(GetValue(Me, "ih_balance"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ih_balance") = value
            End Set
        End Property

        Public Property ih_billthru() As Integer
            Get
                Return CType(GetValue(Me, "ih_billthru"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ih_billthru") = value
            End Set
        End Property

        Public Property ih_check() As String
            Get
                Return CType(GetValue(Me, "ih_check"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_check") = value
            End Set
        End Property

        Public Property ih_po() As String
            Get
                Return CType(GetValue(Me, "ih_po"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_po") = value
            End Set
        End Property

        Public Property ih_comment1() As String
            Get
                Return CType(GetValue(Me, "ih_comment1"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_comment1") = value
            End Set
        End Property

        Public Property ih_comment2() As String
            Get
                Return CType(GetValue(Me, "ih_comment2"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_comment2") = value
            End Set
        End Property

        Public Property ih_comment3() As String
            Get
                Return CType(GetValue(Me, "ih_comment3"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_comment3") = value
            End Set
        End Property

        Public Property ih_delivery() As Integer
            Get
                Return CType(GetValue(Me, "ih_delivery"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ih_delivery") = value
            End Set
        End Property

        Public Property ih_status() As Integer
            Get
                Return CType(GetValue(Me, "ih_status"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ih_status") = value
            End Set
        End Property

        Public Property ih_pulled() As Integer
            Get
                Return CType(GetValue(Me, "ih_pulled"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ih_pulled") = value
            End Set
        End Property

        Public Property ih_runout() As String
            Get
                Return CType(GetValue(Me, "ih_runout"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_runout") = value
            End Set
        End Property

        Public Property ih_modified() As Integer
            Get
                Return CType(GetValue(Me, "ih_modified"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ih_modified") = value
            End Set
        End Property

        Public Property ih_updated() As Date
            Get
                Return CType(GetValue(Me, "ih_updated"), Date)
            End Get
            Set(ByVal value As Date)
                Me("ih_updated") = value
            End Set
        End Property

        Public Function Isih_billthruNull() As Boolean
            Return Me.IsNull("ih_billthru")
        End Function

        Public Function Isih_poNull() As Boolean
            Return Me.IsNull("ih_po")
        End Function
    End Class

    Partial Public Class invoice_rangesDataTable
        Inherits Global.System.Data.TypedTableBase(Of invoice_rangesRow)

        Public Sub New()
            Me.TableName = "invoice_ranges"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As invoice_rangesRow
            Get
                Return CType(Me.Rows(index), invoice_rangesRow)
            End Get
        End Property

        Public Function Newinvoice_rangesRow() As invoice_rangesRow
            Return CType(Me.NewRow(), invoice_rangesRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New invoice_rangesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(invoice_rangesRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ir_type", GetType(String))
            Me.Columns.Add("ir_start", GetType(Integer))
            Me.Columns.Add("ir_end", GetType(Integer))
            Me.Columns.Add("ir_next", GetType(Integer))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("ir_type")}
        End Sub
    End Class

    Partial Public Class invoice_rangesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ir_type() As String
            Get
                Return CType(GetValue(Me, "ir_type"), String)
            End Get
            Set(ByVal value As String)
                Me("ir_type") = value
            End Set
        End Property

        Public Property ir_start() As Integer
            Get
                Return CType(GetValue(Me, "ir_start"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ir_start") = value
            End Set
        End Property

        Public Property ir_end() As Integer
            Get
                Return CType(GetValue(Me, "ir_end"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ir_end") = value
            End Set
        End Property

        Public Property ir_next() As Integer
            Get
                Return CType(GetValue(Me, "ir_next"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ir_next") = value
            End Set
        End Property
    End Class

    Partial Public Class invoice_splitsDataTable
        Inherits Global.System.Data.TypedTableBase(Of invoice_splitsRow)

        Public Sub New()
            Me.TableName = "invoice_splits"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newinvoice_splitsRow() As invoice_splitsRow
            Return CType(Me.NewRow(), invoice_splitsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New invoice_splitsRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(invoice_splitsRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("is_invoice", GetType(Integer))
            Me.Columns.Add("is_invdate", GetType(Date))
            Me.Columns.Add("is_account", GetType(Integer))
            Me.Columns.Add("is_percent", GetType(Double))
        End Sub
    End Class

    Partial Public Class invoice_splitsRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property is_invoice() As Integer
            Get
                Return CType(GetValue(Me, "is_invoice"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("is_invoice") = value
            End Set
        End Property

        Public Property is_invdate() As Date
            Get
                Return CType(GetValue(Me, "is_invdate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("is_invdate") = value
            End Set
        End Property

        Public Property is_account() As Integer
            Get
                Return CType(GetValue(Me, "is_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("is_account") = value
            End Set
        End Property

        Public Property is_percent() As Double
            Get
                Return CType(GetValue(Me, "is_percent"), Double)
            End Get
            Set(ByVal value As Double)
                Me("is_percent") = value
            End Set
        End Property
    End Class

    Partial Public Class item_balanceDataTable
        Inherits Global.System.Data.TypedTableBase(Of item_balanceRow)

        Public Sub New()
            Me.TableName = "item_balance"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newitem_balanceRow() As item_balanceRow
            Return CType(Me.NewRow(), item_balanceRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New item_balanceRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(item_balanceRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ib_item", GetType(String))
            Me.Columns.Add("ib_loc", GetType(Integer))
            Me.Columns.Add("ib_aunit", GetType(String))
            Me.Columns.Add("ib_sunit", GetType(String))
            Me.Columns.Add("ib_cost", GetType(Double))
            Me.Columns.Add("ib_upr", GetType(Double))
            Me.Columns.Add("ib_taxcode", GetType(String))
            Me.Columns.Add("ib_discitem", GetType(String))
            Me.Columns.Add("ib_exemptOver", GetType(Double))
            Me.Columns.Add("ib_qtyExempt", GetType(String))
            Me.Columns.Add("ib_transferCost", GetType(Double))
            Me.Columns.Add("ib_quantity", GetType(Double))
            Me.Columns.Add("ib_balance", GetType(Double))
            Me.Columns.Add("ib_date", GetType(Date))
            Me.Columns.Add("ib_modified", GetType(Integer))
            Me.Columns.Add("ib_updated", GetType(Date))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("ib_item"), Me.Columns("ib_loc")}
        End Sub
    End Class

    Partial Public Class item_balanceRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ib_item() As String
            Get
                Return CType(GetValue(Me, "ib_item"), String)
            End Get
            Set(ByVal value As String)
                Me("ib_item") = value
            End Set
        End Property

        Public Property ib_loc() As Integer
            Get
                Return CType(GetValue(Me, "ib_loc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ib_loc") = value
            End Set
        End Property

        Public Property ib_aunit() As String
            Get
                Return CType(GetValue(Me, "ib_aunit"), String)
            End Get
            Set(ByVal value As String)
                Me("ib_aunit") = value
            End Set
        End Property

        Public Property ib_sunit() As String
            Get
                Return CType(GetValue(Me, "ib_sunit"), String)
            End Get
            Set(ByVal value As String)
                Me("ib_sunit") = value
            End Set
        End Property

        Public Property ib_cost() As Double
            Get
                Return CType(GetValue(Me, "ib_cost"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ib_cost") = value
            End Set
        End Property

        Public Property ib_upr() As Double
            Get
                Return CType(GetValue(Me, "ib_upr"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ib_upr") = value
            End Set
        End Property

        Public Property ib_taxcode() As String
            Get
                Return CType(GetValue(Me, "ib_taxcode"), String)
            End Get
            Set(ByVal value As String)
                Me("ib_taxcode") = value
            End Set
        End Property

        Public Property ib_discitem() As String
            Get
                Return CType(GetValue(Me, "ib_discitem"), String)
            End Get
            Set(ByVal value As String)
                Me("ib_discitem") = value
            End Set
        End Property

        Public Property ib_exemptOver() As Double
            Get
                Return CType(GetValue(Me, "ib_exemptOver"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ib_exemptOver") = value
            End Set
        End Property

        Public Property ib_qtyExempt() As String
            Get
                Return CType(GetValue(Me, "ib_qtyExempt"), String)
            End Get
            Set(ByVal value As String)
                Me("ib_qtyExempt") = value
            End Set
        End Property

        Public Property ib_transferCost() As Double
            Get
                Return CType(GetValue(Me, "ib_transferCost"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ib_transferCost") = value
            End Set
        End Property

        Public Property ib_quantity() As Double
            Get
                Return CType(GetValue(Me, "ib_quantity"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ib_quantity") = value
            End Set
        End Property

        Public Property ib_balance() As Double
            Get
                Return CType(GetValue(Me, "ib_balance"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ib_balance") = value
            End Set
        End Property

        Public Property ib_date() As Date
            Get
                Return CType(GetValue(Me, "ib_date"), Date)
            End Get
            Set(ByVal value As Date)
                Me("ib_date") = value
            End Set
        End Property

        Public Property ib_modified() As Integer
            Get
                Return CType(GetValue(Me, "ib_modified"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ib_modified") = value
            End Set
        End Property

        Public Property ib_updated() As Date
            Get
                Return CType(GetValue(Me, "ib_updated"), Date)
            End Get
            Set(ByVal value As Date)
                Me("ib_updated") = value
            End Set
        End Property
    End Class

    Partial Public Class item_favoritesDataTable
        Inherits Global.System.Data.TypedTableBase(Of item_favoritesRow)

        Public Sub New()
            Me.TableName = "item_favorites"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New item_favoritesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(item_favoritesRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("if_item", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("if_item")}
        End Sub
    End Class

    Partial Public Class item_favoritesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property if_item() As String
            Get
                Return CType(GetValue(Me, "if_item"), String)
            End Get
            Set(ByVal value As String)
                Me("if_item") = value
            End Set
        End Property
    End Class

    Partial Public Class item_hazardDataTable
        Inherits Global.System.Data.TypedTableBase(Of item_hazardRow)

        Public Sub New()
            Me.TableName = "item_hazard"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newitem_hazardRow() As item_hazardRow
            Return CType(Me.NewRow(), item_hazardRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New item_hazardRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(item_hazardRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ih_item", GetType(String))
            Me.Columns.Add("ih_hazard1", GetType(String))
            Me.Columns.Add("ih_hazard2", GetType(String))
            Me.Columns.Add("ih_hazard3", GetType(String))
            Me.Columns.Add("ih_ppe1", GetType(String))
            Me.Columns.Add("ih_ppe2", GetType(String))
            Me.Columns.Add("ih_ppe3", GetType(String))
            Me.Columns.Add("ih_ppe4", GetType(String))
            Me.Columns.Add("ih_ppe5", GetType(String))
            Me.Columns.Add("ih_ppe6", GetType(String))
            Me.Columns.Add("ih_rei", GetType(Integer))
            Me.Columns.Add("ih_class", GetType(String))
            Me.Columns.Add("ih_classdesc", GetType(String))
            Me.Columns.Add("ih_class1", GetType(String))
            Me.Columns.Add("ih_class2", GetType(String))
            Me.Columns.Add("ih_class3", GetType(String))
            Me.Columns.Add("ih_class4", GetType(String))
            Me.Columns.Add("ih_class5", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("ih_item")}
        End Sub
    End Class

    Partial Public Class item_hazardRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ih_item() As String
            Get
                Return CType(GetValue(Me, "ih_item"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_item") = value
            End Set
        End Property

        Public Property ih_hazard1() As String
            Get
                Return CType(GetValue(Me, "ih_hazard1"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_hazard1") = value
            End Set
        End Property

        Public Property ih_hazard2() As String
            Get
                Return CType(GetValue(Me, "ih_hazard2"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_hazard2") = value
            End Set
        End Property

        Public Property ih_hazard3() As String
            Get
                Return CType(GetValue(Me, "ih_hazard3"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_hazard3") = value
            End Set
        End Property

        Public Property ih_ppe1() As String
            Get
                Return CType(GetValue(Me, "ih_ppe1"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_ppe1") = value
            End Set
        End Property

        Public Property ih_ppe2() As String
            Get
                Return CType(GetValue(Me, "ih_ppe2"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_ppe2") = value
            End Set
        End Property

        Public Property ih_ppe3() As String
            Get
                Return CType(GetValue(Me, "ih_ppe3"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_ppe3") = value
            End Set
        End Property

        Public Property ih_ppe4() As String
            Get
                Return CType(GetValue(Me, "ih_ppe4"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_ppe4") = value
            End Set
        End Property

        Public Property ih_ppe5() As String
            Get
                Return CType(GetValue(Me, "ih_ppe5"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_ppe5") = value
            End Set
        End Property

        Public Property ih_ppe6() As String
            Get
                Return CType(GetValue(Me, "ih_ppe6"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_ppe6") = value
            End Set
        End Property

        Public Property ih_rei() As Integer
            Get
                Return CType(GetValue(Me, "ih_rei"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ih_rei") = value
            End Set
        End Property

        Public Property ih_class() As String
            Get
                Return CType(GetValue(Me, "ih_class"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_class") = value
            End Set
        End Property

        Public Property ih_classdesc() As String
            Get
                Return CType(GetValue(Me, "ih_classdesc"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_classdesc") = value
            End Set
        End Property

        Public Property ih_class1() As String
            Get
                Return CType(GetValue(Me, "ih_class1"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_class1") = value
            End Set
        End Property

        Public Property ih_class2() As String
            Get
                Return CType(GetValue(Me, "ih_class2"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_class2") = value
            End Set
        End Property

        Public Property ih_class3() As String
            Get
                Return CType(GetValue(Me, "ih_class3"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_class3") = value
            End Set
        End Property

        Public Property ih_class4() As String
            Get
                Return CType(GetValue(Me, "ih_class4"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_class4") = value
            End Set
        End Property

        Public Property ih_class5() As String
            Get
                Return CType(GetValue(Me, "ih_class5"), String)
            End Get
            Set(ByVal value As String)
                Me("ih_class5") = value
            End Set
        End Property

        Public Function Isih_classNull() As Boolean
            Return Me.IsNull("ih_class")
        End Function

        Public Function Isih_classdescNull() As Boolean
            Return Me.IsNull("ih_classdesc")
        End Function

        Public Function Isih_class2Null() As Boolean
            Return Me.IsNull("ih_class2")
        End Function

        Public Function Isih_class3Null() As Boolean
            Return Me.IsNull("ih_class3")
        End Function

        Public Function Isih_class4Null() As Boolean
            Return Me.IsNull("ih_class4")
        End Function

        Public Function Isih_class5Null() As Boolean
            Return Me.IsNull("ih_class5")
        End Function
    End Class

    Partial Public Class item_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of item_masterRow)

        Public Sub New()
            Me.TableName = "item_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newitem_masterRow() As item_masterRow
            Return CType(Me.NewRow(), item_masterRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New item_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(item_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("im_item", GetType(String))
            Me.Columns.Add("im_desc", GetType(String))
            Me.Columns.Add("im_display", GetType(String))
            Me.Columns.Add("im_discount", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("im_epa", GetType(String))
            Me.Columns.Add("im_dept", GetType(String))
            Me.Columns.Add("im_energy", GetType(Integer))
            Me.Columns.Add("im_service", GetType(Integer))
            Me.Columns.Add("im_metered", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("im_track", GetType(Integer))
            Me.Columns.Add("im_flc", GetType(Integer))
            Me.Columns.Add("im_restricted", GetType(Integer))
            Me.Columns.Add("im_salesgl", GetType(String))
            Me.Columns.Add("im_weight", GetType(Double))
            Me.Columns.Add("im_packsize", GetType(String))
            Me.Columns.Add("im_packfactor", GetType(Double))
            Me.Columns.Add("im_transfer", GetType(String))
            Me.Columns.Add("im_manualitem", GetType(String))
            Me.Columns.Add("im_chemical", GetType(Integer))
            Me.Columns.Add("im_fertilizer", GetType(Integer))
            Me.Columns.Add("im_favorite", GetType(Integer))
            Me.Columns.Add("im_modified", GetType(Integer))
            Me.Columns.Add("im_updated", GetType(Date))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("im_item")}
        End Sub
    End Class

    Partial Public Class item_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property im_item() As String
            Get
                Return CType(GetValue(Me, "im_item"), String)
            End Get
            Set(ByVal value As String)
                Me("im_item") = value
            End Set
        End Property

        Public Property im_desc() As String
            Get
                Return CType(GetValue(Me, "im_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("im_desc") = value
            End Set
        End Property

        Public Property im_display() As String
            Get
                Return CType(GetValue(Me, "im_display"), String)
            End Get
            Set(ByVal value As String)
                Me("im_display") = value
            End Set
        End Property

        Public Property im_discount() As Integer
            Get
                Return CType(GetValue(Me, "im_discount"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("im_discount") = value
            End Set
        End Property

        Public Property im_epa() As String
            Get
                Return CType(GetValue(Me, "im_epa"), String)
            End Get
            Set(ByVal value As String)
                Me("im_epa") = value
            End Set
        End Property

        Public Property im_dept() As String
            Get
                Return CType(GetValue(Me, "im_dept"), String)
            End Get
            Set(ByVal value As String)
                Me("im_dept") = value
            End Set
        End Property

        Public Property im_energy() As Integer
            Get
                Return CType(GetValue(Me, "im_energy"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("im_energy") = value
            End Set
        End Property

        Public Property im_service() As Integer
            Get
                Return CType(GetValue(Me, "im_service"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("im_service") = value
            End Set
        End Property

        Public Property im_metered() As Integer
            Get
                Return CType(GetValue(Me, "im_metered"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("im_metered") = value
            End Set
        End Property

        Public Property im_track() As Integer
            Get
                Return CType(GetValue(Me, "im_track"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("im_track") = value
            End Set
        End Property

        Public Property im_flc() As Integer
            Get
                Return CType(GetValue(Me, "im_flc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("im_flc") = value
            End Set
        End Property

        Public Property im_restricted() As Integer
            Get
                Return CType(GetValue(Me, "im_restricted"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("im_restricted") = value
            End Set
        End Property

        Public Property im_salesgl() As String
            Get
                Return CType(GetValue(Me, "im_salesgl"), String)
            End Get
            Set(ByVal value As String)
                Me("im_salesgl") = value
            End Set
        End Property

        Public Property im_weight() As Double
            Get
                Return CType(GetValue(Me, "im_weight"), Double)
            End Get
            Set(ByVal value As Double)
                Me("im_weight") = value
            End Set
        End Property

        Public Property im_packsize() As String
            Get
                Return CType(GetValue(Me, "im_packsize"), String)
            End Get
            Set(ByVal value As String)
                Me("im_packsize") = value
            End Set
        End Property

        Public Property im_packfactor() As Double
            Get
                Return CType(GetValue(Me, "im_packfactor"), Double)
            End Get
            Set(ByVal value As Double)
                Me("im_packfactor") = value
            End Set
        End Property

        Public Property im_transfer() As String
            Get
                Return CType(GetValue(Me, "im_transfer"), String)
            End Get
            Set(ByVal value As String)
                Me("im_transfer") = value
            End Set
        End Property

        Public Property im_manualitem() As String
            Get
                Return CType(GetValue(Me, "im_manualitem"), String)
            End Get
            Set(ByVal value As String)
                Me("im_manualitem") = value
            End Set
        End Property

        Public Property im_chemical() As Integer
            Get
                Return CType(GetValue(Me, "im_chemical"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("im_chemical") = value
            End Set
        End Property

        Public Property im_fertilizer() As Integer
            Get
                Return CType(GetValue(Me, "im_fertilizer"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("im_fertilizer") = value
            End Set
        End Property

        Public Property im_modified() As Integer
            Get
                Return CType(GetValue(Me, "im_modified"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("im_modified") = value
            End Set
        End Property

        Public Property im_updated() As Date
            Get
                Return CType(GetValue(Me, "im_updated"), Date)
            End Get
            Set(ByVal value As Date)
                Me("im_updated") = value
            End Set
        End Property

        Public Function Isim_energyNull() As Boolean
            Return Me.IsNull("im_energy")
        End Function

        Public Function Isim_trackNull() As Boolean
            Return Me.IsNull("im_track")
        End Function
    End Class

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

End Class
