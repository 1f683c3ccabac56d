Option Strict Off
Option Explicit On

Partial Public Class data

    Partial Public Class account_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of account_detailRow)

        Public Sub New()
            Me.TableName = "account_detail"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New account_detailRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(account_detailRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ad_account", GetType(Integer))
            Me.Columns.Add("ad_loc", GetType(Integer))
            Me.Columns.Add("ad_termcode", GetType(String))
            Me.Columns.Add("ad_balance", GetType(Double))
            Me.Columns.Add("ad_bal30", GetType(Double))
            Me.Columns.Add("ad_bal60", GetType(Double))
            Me.Columns.Add("ad_bal90", GetType(Double))
            Me.Columns.Add("ad_over90", GetType(Double))
            Me.Columns.Add("ad_budget", GetType(Double))
            Me.Columns.Add("ad_prepaid", GetType(Double))
        End Sub
    End Class

    Partial Public Class account_detailRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ad_loc() As Integer
            Get
                Return CType(GetValue(Me, "ad_loc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ad_loc") = value
            End Set
        End Property

        Public Property ad_termcode() As String
            Get
                Return CType(GetValue(Me, "ad_termcode"), String)
            End Get
            Set(ByVal value As String)
                Me("ad_termcode") = value
            End Set
        End Property

        Public Property ad_balance() As Double
            Get
                Return CType(GetValue(Me, "ad_balance"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ad_balance") = value
            End Set
        End Property

        Public Property ad_bal30() As Double
            Get
                Return CType(GetValue(Me, "ad_bal30"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ad_bal30") = value
            End Set
        End Property

        Public Property ad_bal60() As Double
            Get
                Return CType(GetValue(Me, "ad_bal60"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ad_bal60") = value
            End Set
        End Property

        Public Property ad_bal90() As Double
            Get
                Return CType(GetValue(Me, "ad_bal90"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ad_bal90") = value
            End Set
        End Property

        Public Property ad_over90() As Double
            Get
                Return CType(GetValue(Me, "ad_over90"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ad_over90") = value
            End Set
        End Property

        Public Property ad_budget() As Double
            Get
                Return CType(GetValue(Me, "ad_budget"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ad_budget") = value
            End Set
        End Property

        Public Property ad_prepaid() As Double
            Get
                Return CType(GetValue(Me, "ad_prepaid"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ad_prepaid") = value
            End Set
        End Property
    End Class

    Partial Public Class account_exemptDataTable
        Inherits Global.System.Data.TypedTableBase(Of account_exemptRow)

        Public Sub New()
            Me.TableName = "account_exempt"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newaccount_exemptRow() As account_exemptRow
            Return CType(Me.NewRow(), account_exemptRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New account_exemptRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(account_exemptRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ae_account", GetType(Integer))
            Me.Columns.Add("ae_taxcode", GetType(String))
            Me.Columns.Add("ae_prompt", GetType(Integer))
            Me.Columns.Add("ae_verifyDate", GetType(Integer))
            Me.Columns.Add("ae_expDate", GetType(Date))
        End Sub
    End Class

    Partial Public Class account_exemptRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ae_account() As Integer
            Get
                Return CType(GetValue(Me, "ae_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ae_account") = value
            End Set
        End Property

        Public Property ae_taxcode() As String
            Get
                Return CType(GetValue(Me, "ae_taxcode"), String)
            End Get
            Set(ByVal value As String)
                Me("ae_taxcode") = value
            End Set
        End Property

        Public Property ae_prompt() As Integer
            Get
                Return CType(GetValue(Me, "ae_prompt"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ae_prompt") = value
            End Set
        End Property

        Public Property ae_verifyDate() As Integer
            Get
                Return CType(GetValue(Me, "ae_verifyDate"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ae_verifyDate") = value
            End Set
        End Property

        Public Property ae_expDate() As Date
            Get
                Return CType(GetValue(Me, "ae_expDate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("ae_expDate") = value
            End Set
        End Property

        Public Function Isae_expDateNull() As Boolean
            Return Me.IsNull("ae_expDate")
        End Function
    End Class

    Partial Public Class account_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of account_masterRow)

        Public Sub New()
            Me.TableName = "account_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newaccount_masterRow() As account_masterRow
            Return CType(Me.NewRow(), account_masterRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New account_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(account_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("am_account", GetType(Integer))
            Me.Columns.Add("am_company", GetType(String))
            Me.Columns.Add("am_firstname", GetType(String))
            Me.Columns.Add("am_mi", GetType(String))
            Me.Columns.Add("am_lastname", GetType(String))
            Me.Columns.Add("am_display", GetType(String))
            Me.Columns.Add("am_address1", GetType(String))
            Me.Columns.Add("am_address2", GetType(String))
            Me.Columns.Add("am_city", GetType(String))
            Me.Columns.Add("am_state", GetType(String))
            Me.Columns.Add("am_zip", GetType(Integer))
            Me.Columns.Add("am_phone", GetType(String))
            Me.Columns.Add("am_csmphn", GetType(String))
            Me.Columns.Add("am_cod", GetType(String))
            Me.Columns.Add("am_budget", GetType(Double))
            Me.Columns.Add("am_taxcode", GetType(String))
            Me.Columns.Add("am_prepay", GetType(String))
            Me.Columns.Add("am_armemo", GetType(String))
            Me.Columns.Add("am_cycle", GetType(Integer))
            Me.Columns.Add("am_pricetype", GetType(String))
            Me.Columns.Add("am_termcode", GetType(Integer))
            Me.Columns.Add("am_pestlic", GetType(String))
            Me.Columns.Add("am_pestexp", GetType(Date))
            Me.Columns.Add("am_creditlimit", GetType(Double))
            Me.Columns.Add("am_csmber", GetType(String))
            Me.Columns.Add("am_discount", GetType(Integer))
            Me.Columns.Add("am_poreq", GetType(String))
            Me.Columns.Add("am_active", GetType(String))
            Me.Columns.Add("am_achCust", GetType(String))
            Me.Columns.Add("am_transferAcct", GetType(String))
            Me.Columns.Add("am_transferLoc", GetType(Integer))
            Me.Columns.Add("am_modified", GetType(Integer))
            Me.Columns.Add("am_updated", GetType(Date))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("am_account")}
        End Sub
    End Class

    Partial Public Class account_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property am_account() As Integer
            Get
                Return CType(GetValue(Me, "am_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("am_account") = value
            End Set
        End Property

        Public Property am_company() As String
            Get
                Return CType(GetValue(Me, "am_company"), String)
            End Get
            Set(ByVal value As String)
                Me("am_company") = value
            End Set
        End Property

        Public Property am_firstname() As String
            Get
                Return CType(GetValue(Me, "am_firstname"), String)
            End Get
            Set(ByVal value As String)
                Me("am_firstname") = value
            End Set
        End Property

        Public Property am_mi() As String
            Get
                Return CType(GetValue(Me, "am_mi"), String)
            End Get
            Set(ByVal value As String)
                Me("am_mi") = value
            End Set
        End Property

        Public Property am_lastname() As String
            Get
                Return CType(GetValue(Me, "am_lastname"), String)
            End Get
            Set(ByVal value As String)
                Me("am_lastname") = value
            End Set
        End Property

        Public Property am_display() As String
            Get
                Return CType(GetValue(Me, "am_display"), String)
            End Get
            Set(ByVal value As String)
                Me("am_display") = value
            End Set
        End Property

        Public Property am_address1() As String
            Get
                Return CType(GetValue(Me, "am_address1"), String)
            End Get
            Set(ByVal value As String)
                Me("am_address1") = value
            End Set
        End Property

        Public Property am_address2() As String
            Get
                Return CType(GetValue(Me, "am_address2"), String)
            End Get
            Set(ByVal value As String)
                Me("am_address2") = value
            End Set
        End Property

        Public Property am_city() As String
            Get
                Return CType(GetValue(Me, "am_city"), String)
            End Get
            Set(ByVal value As String)
                Me("am_city") = value
            End Set
        End Property

        Public Property am_state() As String
            Get
                Return CType(GetValue(Me, "am_state"), String)
            End Get
            Set(ByVal value As String)
                Me("am_state") = value
            End Set
        End Property

        Public Property am_zip() As Integer
            Get
                Return CType(GetValue(Me, "am_zip"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("am_zip") = value
            End Set
        End Property

        Public Property am_phone() As String
            Get
                Return CType(GetValue(Me, "am_phone"), String)
            End Get
            Set(ByVal value As String)
                Me("am_phone") = value
            End Set
        End Property

        Public Property am_csmphn() As String
            Get
                Return CType(GetValue(Me, "am_csmphn"), String)
            End Get
            Set(ByVal value As String)
                Me("am_csmphn") = value
            End Set
        End Property

        Public Property am_cod() As String
            Get
                Return CType(GetValue(Me, "am_cod"), String)
            End Get
            Set(ByVal value As String)
                Me("am_cod") = value
            End Set
        End Property

        Public Property am_budget() As Double
            Get
                Return CType(GetValue(Me, "am_budget"), Double)
            End Get
            Set(ByVal value As Double)
                Me("am_budget") = value
            End Set
        End Property

        Public Property am_taxcode() As String
            Get
                Return CType(GetValue(Me, "am_taxcode"), String)
            End Get
            Set(ByVal value As String)
                Me("am_taxcode") = value
            End Set
        End Property

        Public Property am_prepay() As String
            Get
                Return CType(GetValue(Me, "am_prepay"), String)
            End Get
            Set(ByVal value As String)
                Me("am_prepay") = value
            End Set
        End Property

        Public Property am_armemo() As String
            Get
                Return CType(GetValue(Me, "am_armemo"), String)
            End Get
            Set(ByVal value As String)
                Me("am_armemo") = value
            End Set
        End Property

        Public Property am_cycle() As Integer
            Get
                Return CType(GetValue(Me, "am_cycle"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("am_cycle") = value
            End Set
        End Property

        Public Property am_pricetype() As String
            Get
                Return CType(GetValue(Me, "am_pricetype"), String)
            End Get
            Set(ByVal value As String)
                Me("am_pricetype") = value
            End Set
        End Property

        Public Property am_termcode() As Integer
            Get
                Return CType(GetValue(Me, "am_termcode"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("am_termcode") = value
            End Set
        End Property

        Public Property am_pestlic() As String
            Get
                Return CType(GetValue(Me, "am_pestlic"), String)
            End Get
            Set(ByVal value As String)
                Me("am_pestlic") = value
            End Set
        End Property

        Public Property am_pestexp() As Date
            Get
                Return CType(GetValue(Me, "am_pestexp"), Date)
            End Get
            Set(ByVal value As Date)
                Me("am_pestexp") = value
            End Set
        End Property

        Public Property am_creditlimit() As Double
            Get
                Return CType(GetValue(Me, "am_creditlimit"), Double)
            End Get
            Set(ByVal value As Double)
                Me("am_creditlimit") = value
            End Set
        End Property

        Public Property am_csmber() As String
            Get
                Return CType(GetValue(Me, "am_csmber"), String)
            End Get
            Set(ByVal value As String)
                Me("am_csmber") = value
            End Set
        End Property

        Public Property am_discount() As Integer
            Get
                Return CType(GetValue(Me, "am_discount"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("am_discount") = value
            End Set
        End Property

        Public Property am_poreq() As String
            Get
                Return CType(GetValue(Me, "am_poreq"), String)
            End Get
            Set(ByVal value As String)
                Me("am_poreq") = value
            End Set
        End Property

        Public Property am_active() As String
            Get
                Return CType(GetValue(Me, "am_active"), String)
            End Get
            Set(ByVal value As String)
                Me("am_active") = value
            End Set
        End Property

        Public Property am_achCust() As String
            Get
                Return CType(GetValue(Me, "am_achCust"), String)
            End Get
            Set(ByVal value As String)
                Me("am_achCust") = value
            End Set
        End Property

        Public Property am_transferAcct() As String
            Get
                Return CType(GetValue(Me, "am_transferAcct"), String)
            End Get
            Set(ByVal value As String)
                Me("am_transferAcct") = value
            End Set
        End Property

        Public Property am_transferLoc() As Integer
            Get
                Return CType(GetValue(Me, "am_transferLoc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("am_transferLoc") = value
            End Set
        End Property

        Public Property am_modified() As Integer
            Get
                Return CType(GetValue(Me, "am_modified"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("am_modified") = value
            End Set
        End Property

        Public Property am_updated() As Date
            Get
                Return CType(GetValue(Me, "am_updated"), Date)
            End Get
            Set(ByVal value As Date)
                Me("am_updated") = value
            End Set
        End Property

        Public Function Isam_companyNull() As Boolean
            Return Me.IsNull("am_company")
        End Function

        Public Function Isam_firstnameNull() As Boolean
            Return Me.IsNull("am_firstname")
        End Function

        Public Function Isam_lastnameNull() As Boolean
            Return Me.IsNull("am_lastname")
        End Function

        Public Function Isam_address1Null() As Boolean
            Return Me.IsNull("am_address1")
        End Function

        Public Function Isam_address2Null() As Boolean
            Return Me.IsNull("am_address2")
        End Function

        Public Function Isam_cityNull() As Boolean
            Return Me.IsNull("am_city")
        End Function

        Public Function Isam_stateNull() As Boolean
            Return Me.IsNull("am_state")
        End Function

        Public Function Isam_zipNull() As Boolean
            Return Me.IsNull("am_zip")
        End Function

        Public Function Isam_phoneNull() As Boolean
            Return Me.IsNull("am_phone")
        End Function

        Public Function Isam_csmphnNull() As Boolean
            Return Me.IsNull("am_csmphn")
        End Function

        Public Function Isam_codNull() As Boolean
            Return Me.IsNull("am_cod")
        End Function

        Public Function Isam_budgetNull() As Boolean
            Return Me.IsNull("am_budget")
        End Function

        Public Function Isam_armemoNull() As Boolean
            Return Me.IsNull("am_armemo")
        End Function

        Public Function Isam_cycleNull() As Boolean
            Return Me.IsNull("am_cycle")
        End Function

        Public Function Isam_termcodeNull() As Boolean
            Return Me.IsNull("am_termcode")
        End Function

        Public Function Isam_pestlicNull() As Boolean
            Return Me.IsNull("am_pestlic")
        End Function

        Public Function Isam_pestexpNull() As Boolean
            Return Me.IsNull("am_pestexp")
        End Function

        Public Function Isam_creditlimitNull() As Boolean
            Return Me.IsNull("am_creditlimit")
        End Function

        Public Function Isam_csmberNull() As Boolean
            Return Me.IsNull("am_csmber")
        End Function

        Public Function Isam_discountNull() As Boolean
            Return Me.IsNull("am_discount")
        End Function

        Public Function Isam_poreqNull() As Boolean
            Return Me.IsNull("am_poreq")
        End Function

        Public Function Isam_achCustNull() As Boolean
            Return Me.IsNull("am_achCust")
        End Function

        Public Function Isam_transferAcctNull() As Boolean
            Return Me.IsNull("am_transferAcct")
        End Function
    End Class

    Partial Public Class agronomy_disclaimersDataTable
        Inherits Global.System.Data.TypedTableBase(Of agronomy_disclaimersRow)

        Public Sub New()
            Me.TableName = "agronomy_disclaimers"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newagronomy_disclaimersRow() As agronomy_disclaimersRow
            Return CType(Me.NewRow(), agronomy_disclaimersRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New agronomy_disclaimersRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(agronomy_disclaimersRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ad_loc", GetType(Integer))
            Me.Columns.Add("ad_blenddsic", GetType(String))
            Me.Columns.Add("ad_spraydisc", GetType(String))
            Me.Columns.Add("ad_spraypolicy", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("ad_loc")}
        End Sub
    End Class

    Partial Public Class agronomy_disclaimersRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ad_loc() As Integer
            Get
                Return CType(GetValue(Me, "ad_loc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ad_loc") = value
            End Set
        End Property

        Public Property ad_blenddsic() As String
            Get
                Return CType(GetValue(Me, "ad_blenddsic"), String)
            End Get
            Set(ByVal value As String)
                Me("ad_blenddsic") = value
            End Set
        End Property

        Public Property ad_spraydisc() As String
            Get
                Return CType(GetValue(Me, "ad_spraydisc"), String)
            End Get
            Set(ByVal value As String)
                Me("ad_spraydisc") = value
            End Set
        End Property

        Public Property ad_spraypolicy() As String
            Get
                Return CType(GetValue(Me, "ad_spraypolicy"), String)
            End Get
            Set(ByVal value As String)
                Me("ad_spraypolicy") = value
            End Set
        End Property
    End Class

    Partial Public Class appliance_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of appliance_masterRow)

        Public Sub New()
            Me.TableName = "appliance_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New appliance_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(appliance_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("am_appliance", GetType(String))
            Me.Columns.Add("am_desc", GetType(String))
            Me.Columns.Add("am_galperday", GetType(Double))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("am_appliance")}
        End Sub
    End Class

    Partial Public Class appliance_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property am_desc() As String
            Get
                Return CType(GetValue(Me, "am_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("am_desc") = value
            End Set
        End Property
    End Class

    Partial Public Class blend_detailDataTable
        Inherits Global.System.Data.TypedTableBase(Of blend_detailRow)

        Public Sub New()
            Me.TableName = "blend_detail"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newblend_detailRow() As blend_detailRow
            Return CType(Me.NewRow(), blend_detailRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New blend_detailRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(blend_detailRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("bd_bid", GetType(Integer))
            Me.Columns.Add("bd_account", GetType(Integer))
            Me.Columns.Add("bd_seq", GetType(Integer))
            Me.Columns.Add("bd_printseq", GetType(Integer))
            Me.Columns.Add("bd_item", GetType(String))
            Me.Columns.Add("bd_code", GetType(String))
            Me.Columns.Add("bd_type", GetType(String))
            Me.Columns.Add("bd_price", GetType(Double))
            Me.Columns.Add("bd_amount", GetType(Double))
            Me.Columns.Add("bd_cost", GetType(Double))
            Me.Columns.Add("bd_rate", GetType(Double))
            Me.Columns.Add("bd_qty", GetType(Double))
            Me.Columns.Add("bd_ua", GetType(String))
            Me.Columns.Add("bd_us", GetType(String))
            Me.Columns.Add("bd_requested", GetType(Double))
            Me.Columns.Add("bd_analysis", GetType(Double))
            Me.Columns.Add("bd_used", GetType(Integer))
        End Sub
    End Class

    Partial Public Class blend_detailRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property bd_bid() As Integer
            Get
                Return CType(GetValue(Me, "bd_bid"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bd_bid") = value
            End Set
        End Property

        Public Property bd_account() As Integer
            Get
                Return CType(GetValue(Me, "bd_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bd_account") = value
            End Set
        End Property

        Public Property bd_seq() As Integer
            Get
                Return CType(GetValue(Me, "bd_seq"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bd_seq") = value
            End Set
        End Property

        Public Property bd_printseq() As Integer
            Get
                Return CType(GetValue(Me, "bd_printseq"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bd_printseq") = value
            End Set
        End Property

        Public Property bd_item() As String
            Get
                Return CType(GetValue(Me, "bd_item"), String)
            End Get
            Set(ByVal value As String)
                Me("bd_item") = value
            End Set
        End Property

        Public Property bd_code() As String
            Get
                Return CType(GetValue(Me, "bd_code"), String)
            End Get
            Set(ByVal value As String)
                Me("bd_code") = value
            End Set
        End Property

        Public Property bd_type() As String
            Get
                Return CType(GetValue(Me, "bd_type"), String)
            End Get
            Set(ByVal value As String)
                Me("bd_type") = value
            End Set
        End Property

        Public Property bd_price() As Double
            Get
                Return CType(GetValue(Me, "bd_price"), Double)
            End Get
            Set(ByVal value As Double)
                Me("bd_price") = value
            End Set
        End Property

        Public Property bd_amount() As Double
            Get
                Return CType(GetValue(Me, "bd_amount"), Double)
            End Get
            Set(ByVal value As Double)
                Me("bd_amount") = value
            End Set
        End Property

        Public Property bd_cost() As Double
            Get
                Return CType(GetValue(Me, "bd_cost"), Double)
            End Get
            Set(ByVal value As Double)
                Me("bd_cost") = value
            End Set
        End Property

        Public Property bd_rate() As Double
            Get
                Return CType(GetValue(Me, "bd_rate"), Double)
            End Get
            Set(ByVal value As Double)
                Me("bd_rate") = value
            End Set
        End Property

        Public Property bd_qty() As Double
            Get
                Return CType(GetValue(Me, "bd_qty"), Double)
            End Get
            Set(ByVal value As Double)
                Me("bd_qty") = value
            End Set
        End Property

        Public Property bd_ua() As String
            Get
                Return CType(GetValue(Me, "bd_ua"), String)
            End Get
            Set(ByVal value As String)
                Me("bd_ua") = value
            End Set
        End Property

        Public Property bd_us() As String
            Get
                Return CType(GetValue(Me, "bd_us"), String)
            End Get
            Set(ByVal value As String)
                Me("bd_us") = value
            End Set
        End Property

        Public Property bd_requested() As Double
            Get
                Return CType(GetValue(Me, "bd_requested"), Double)
            End Get
            Set(ByVal value As Double)
                Me("bd_requested") = value
            End Set
        End Property

        Public Property bd_analysis() As Double
            Get
                Return CType(GetValue(Me, "bd_analysis"), Double)
            End Get
            Set(ByVal value As Double)
                Me("bd_analysis") = value
            End Set
        End Property

        Public Property bd_used() As Integer
            Get
                Return CType(GetValue(Me, "bd_used"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bd_used") = value
            End Set
        End Property
    End Class

    Partial Public Class blend_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of blend_masterRow)

        Public Sub New()
            Me.TableName = "blend_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newblend_masterRow() As blend_masterRow
            Return CType(Me.NewRow(), blend_masterRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New blend_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(blend_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("bm_bid", GetType(Integer))
            Me.Columns.Add("bm_account", GetType(Integer))
            Me.Columns.Add("bm_orderdate", GetType(Date))
            Me.Columns.Add("bm_loc", GetType(Integer))
            Me.Columns.Add("bm_formula", GetType(Integer))
            Me.Columns.Add("bm_item", GetType(String))
            Me.Columns.Add("bm_blendtype", GetType(String))
            Me.Columns.Add("bm_qty", GetType(Double))
            Me.Columns.Add("bm_weight", GetType(Double))
            Me.Columns.Add("bm_acres", GetType(Double))
            Me.Columns.Add("bm_batches", GetType(Integer))
            Me.Columns.Add("bm_N", GetType(Double))
            Me.Columns.Add("bm_P", GetType(Double))
            Me.Columns.Add("bm_K", GetType(Double))
            Me.Columns.Add("bm_S", GetType(Double))
            Me.Columns.Add("bm_comments", GetType(String))
            Me.Columns.Add("bm_comment1", GetType(String))
            Me.Columns.Add("bm_comment2", GetType(String))
            Me.Columns.Add("bm_comment3", GetType(String))
            Me.Columns.Add("bm_comment4", GetType(String))
            Me.Columns.Add("bm_pickno", GetType(String))
            Me.Columns.Add("bm_grid", GetType(String))
            Me.Columns.Add("bm_salesman", GetType(String))
            Me.Columns.Add("bm_filled", GetType(Integer))
            Me.Columns.Add("bm_pulled", GetType(Integer))
            Me.Columns.Add("bm_liquid", GetType(Integer))
            Me.Columns.Add("bm_split", GetType(Integer))
            Me.Columns.Add("bm_farm", GetType(String))
            Me.Columns.Add("bm_field", GetType(String))
            Me.Columns.Add("bm_crop", GetType(String))
            Me.Columns.Add("bm_operator", GetType(Integer))
            Me.Columns.Add("bm_license", GetType(String)).DefaultValue = ""
            Me.Columns.Add("bm_expdate", GetType(Date))
            Me.Columns.Add("bm_machine", GetType(Integer))
            Me.Columns.Add("bm_vrt", GetType(Boolean))
            Me.Columns.Add("bm_modified", GetType(Integer))
            Me.Columns.Add("bm_updated", GetType(Date))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("bm_bid"), Me.Columns("bm_account")}
        End Sub
    End Class

    Partial Public Class blend_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property bm_bid() As Integer
            Get
                Return CType(GetValue(Me, "bm_bid"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bm_bid") = value
            End Set
        End Property

        Public Property bm_account() As Integer
            Get
                Return CType(GetValue(Me, "bm_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bm_account") = value
            End Set
        End Property

        Public Property bm_orderdate() As Date
            Get
                Return CType(GetValue(Me, "bm_orderdate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("bm_orderdate") = value
            End Set
        End Property

        Public Property bm_loc() As Integer
            Get
                Return CType(GetValue(Me, "bm_loc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bm_loc") = value
            End Set
        End Property

        Public Property bm_formula() As Integer
            Get
                Return CType(GetValue(Me, "bm_formula"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bm_formula") = value
            End Set
        End Property

        Public Property bm_item() As String
            Get
                Return CType(GetValue(Me, "bm_item"), String)
            End Get
            Set(ByVal value As String)
                Me("bm_item") = value
            End Set
        End Property

        Public Property bm_blendtype() As String
            Get
                Return CType(GetValue(Me, "bm_blendtype"), String)
            End Get
            Set(ByVal value As String)
                Me("bm_blendtype") = value
            End Set
        End Property

        Public Property bm_qty() As Double
            Get
                Return CType(GetValue(Me, "bm_qty"), Double)
            End Get
            Set(ByVal value As Double)
                Me("bm_qty") = value
            End Set
        End Property

        Public Property bm_weight() As Double
            Get
                Return CType(GetValue(Me, "bm_weight"), Double)
            End Get
            Set(ByVal value As Double)
                Me("bm_weight") = value
            End Set
        End Property

        Public Property bm_acres() As Double
            Get
                Return CType(GetValue(Me, "bm_acres"), Double)
            End Get
            Set(ByVal value As Double)
                Me("bm_acres") = value
            End Set
        End Property

        Public Property bm_batches() As Integer
            Get
                Return CType(GetValue(Me, "bm_batches"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bm_batches") = value
            End Set
        End Property

        Public Property bm_N() As Double
            Get
                Return CType(GetValue(Me, "bm_N"), Double)
            End Get
            Set(ByVal value As Double)
                Me("bm_N") = value
            End Set
        End Property

        Public Property bm_P() As Double
            Get
                Return CType(GetValue(Me, "bm_P"), Double)
            End Get
            Set(ByVal value As Double)
                Me("bm_P") = value
            End Set
        End Property

        Public Property bm_K() As Double
            Get
                Return CType(GetValue(Me, "bm_K"), Double)
            End Get
            Set(ByVal value As Double)
                Me("bm_K") = value
            End Set
        End Property

        Public Property bm_S() As Double
            Get
                Return CType(GetValue(Me, "bm_S"), Double)
            End Get
            Set(ByVal value As Double)
                Me("bm_S") = value
            End Set
        End Property

        Public Property bm_comments() As String
            Get
                Return CType(GetValue(Me, "bm_comments"), String)
            End Get
            Set(ByVal value As String)
                Me("bm_comments") = value
            End Set
        End Property

        Public Property bm_comment1() As String
            Get
                Return CType(GetValue(Me, "bm_comment1"), String)
            End Get
            Set(ByVal value As String)
                Me("bm_comment1") = value
            End Set
        End Property

        Public Property bm_comment2() As String
            Get
                Return CType(GetValue(Me, "bm_comment2"), String)
            End Get
            Set(ByVal value As String)
                Me("bm_comment2") = value
            End Set
        End Property

        Public Property bm_comment3() As String
            Get
                Return CType(GetValue(Me, "bm_comment3"), String)
            End Get
            Set(ByVal value As String)
                Me("bm_comment3") = value
            End Set
        End Property

        Public Property bm_comment4() As String
            Get
                Return CType(GetValue(Me, "bm_comment4"), String)
            End Get
            Set(ByVal value As String)
                Me("bm_comment4") = value
            End Set
        End Property

        Public Property bm_pickno() As String
            Get
                Return CType(GetValue(Me, "bm_pickno"), String)
            End Get
            Set(ByVal value As String)
                Me("bm_pickno") = value
            End Set
        End Property

        Public Property bm_grid() As String
            Get
                Return CType(GetValue(Me, "bm_grid"), String)
            End Get
            Set(ByVal value As String)
                Me("bm_grid") = value
            End Set
        End Property

        Public Property bm_salesman() As String
            Get
                Return CType(GetValue(Me, "bm_salesman"), String)
            End Get
            Set(ByVal value As String)
                Me("bm_salesman") = value
            End Set
        End Property

        Public Property bm_filled() As Integer
            Get
                Return CType(GetValue(Me, "bm_filled"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bm_filled") = value
            End Set
        End Property

        Public Property bm_pulled() As Integer
            Get
                Return CType(GetValue(Me, "bm_pulled"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bm_pulled") = value
            End Set
        End Property

        Public Property bm_liquid() As Integer
            Get
                Return CType(GetValue(Me, "bm_liquid"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bm_liquid") = value
            End Set
        End Property

        Public Property bm_split() As Integer
            Get
                Return CType(GetValue(Me, "bm_split"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bm_split") = value
            End Set
        End Property

        Public Property bm_farm() As String
            Get
                Return CType(GetValue(Me, "bm_farm"), String)
            End Get
            Set(ByVal value As String)
                Me("bm_farm") = value
            End Set
        End Property

        Public Property bm_field() As String
            Get
                Return CType(GetValue(Me, "bm_field"), String)
            End Get
            Set(ByVal value As String)
                Me("bm_field") = value
            End Set
        End Property

        Public Property bm_crop() As String
            Get
                Return CType(GetValue(Me, "bm_crop"), String)
            End Get
            Set(ByVal value As String)
                Me("bm_crop") = value
            End Set
        End Property

        Public Property bm_operator() As Integer
            Get
                Return CType(GetValue(Me, "bm_operator"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bm_operator") = value
            End Set
        End Property

        Public Property bm_license() As String
            Get
                Return CType(GetValue(Me, "bm_license"), String)
            End Get
            Set(ByVal value As String)
                Me("bm_license") = value
            End Set
        End Property

        Public Property bm_expdate() As Date
            Get
                Return CType(GetValue(Me, "bm_expdate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("bm_expdate") = value
            End Set
        End Property

        Public Property bm_machine() As Integer
            Get
                Return CType(GetValue(Me, "bm_machine"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bm_machine") = value
            End Set
        End Property

        Public Property bm_vrt() As Boolean
            Get
                Return CType(GetValue(Me, "bm_vrt"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("bm_vrt") = value
            End Set
        End Property

        Public Property bm_modified() As Integer
            Get
                Return CType(GetValue(Me, "bm_modified"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("bm_modified") = value
            End Set
        End Property

        Public Property bm_updated() As Date
            Get
                Return CType(GetValue(Me, "bm_updated"), Date)
            End Get
            Set(ByVal value As Date)
                Me("bm_updated") = value
            End Set
        End Property

        Public Function Isbm_licenseNull() As Boolean
            Return Me.IsNull("bm_license")
        End Function

        Public Function Isbm_expdateNull() As Boolean
            Return Me.IsNull("bm_expdate")
        End Function
    End Class

    Partial Public Class bulk_tanksDataTable
        Inherits Global.System.Data.TypedTableBase(Of bulk_tanksRow)

        Public Sub New()
            Me.TableName = "bulk_tanks"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New bulk_tanksRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(bulk_tanksRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("bt_tank", GetType(Integer))
            Me.Columns.Add("bt_desc", GetType(String))
        End Sub
    End Class

    Partial Public Class bulk_tanksRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub
    End Class

    Partial Public Class cod_codesDataTable
        Inherits Global.System.Data.TypedTableBase(Of cod_codesRow)

        Public Sub New()
            Me.TableName = "cod_codes"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New cod_codesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(cod_codesRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("cc_cod", GetType(String))
            Me.Columns.Add("cc_desc", GetType(String))
            Me.Columns.Add("cc_override", GetType(Integer))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("cc_cod")}
        End Sub
    End Class

    Partial Public Class cod_codesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property cc_cod() As String
            Get
                Return CType(GetValue(Me, "cc_cod"), String)
            End Get
            Set(ByVal value As String)
                Me("cc_cod") = value
            End Set
        End Property

        Public Property cc_desc() As String
            Get
                Return CType(GetValue(Me, "cc_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("cc_desc") = value
            End Set
        End Property

        Public Property cc_override() As Integer
            Get
                Return CType(GetValue(Me, "cc_override"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cc_override") = value
            End Set
        End Property
    End Class

    Partial Public Class company_infoDataTable
        Inherits Global.System.Data.TypedTableBase(Of company_infoRow)

        Public Sub New()
            Me.TableName = "company_info"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New company_infoRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(company_infoRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ci_billthru", GetType(Integer))
            Me.Columns.Add("ci_company", GetType(String))
            Me.Columns.Add("ci_address1", GetType(String))
            Me.Columns.Add("ci_address2", GetType(String))
            Me.Columns.Add("ci_city", GetType(String))
            Me.Columns.Add("ci_state", GetType(String))
            Me.Columns.Add("ci_zip", GetType(String))
            Me.Columns.Add("ci_phone", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("ci_billthru")}
        End Sub
    End Class

    Partial Public Class company_infoRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ci_billthru() As Integer
            Get
                Return CType(GetValue(Me, "ci_billthru"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ci_billthru") = value
            End Set
        End Property

        Public Property ci_company() As String
            Get
                Return CType(GetValue(Me, "ci_company"), String)
            End Get
            Set(ByVal value As String)
                Me("ci_company") = value
            End Set
        End Property

        Public Property ci_address1() As String
            Get
                Return CType(GetValue(Me, "ci_address1"), String)
            End Get
            Set(ByVal value As String)
                Me("ci_address1") = value
            End Set
        End Property

        Public Property ci_address2() As String
            Get
                Return CType(GetValue(Me, "ci_address2"), String)
            End Get
            Set(ByVal value As String)
                Me("ci_address2") = value
            End Set
        End Property

        Public Property ci_city() As String
            Get
                Return CType(GetValue(Me, "ci_city"), String)
            End Get
            Set(ByVal value As String)
                Me("ci_city") = value
            End Set
        End Property

        Public Property ci_state() As String
            Get
                Return CType(GetValue(Me, "ci_state"), String)
            End Get
            Set(ByVal value As String)
                Me("ci_state") = value
            End Set
        End Property

        Public Property ci_zip() As String
            Get
                Return CType(GetValue(Me, "ci_zip"), String)
            End Get
            Set(ByVal value As String)
                Me("ci_zip") = value
            End Set
        End Property

        Public Property ci_phone() As String
            Get
                Return CType(GetValue(Me, "ci_phone"), String)
            End Get
            Set(ByVal value As String)
                Me("ci_phone") = value
            End Set
        End Property
    End Class

    Partial Public Class contract_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of contract_masterRow)

        Public Sub New()
            Me.TableName = "contract_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newcontract_masterRow() As contract_masterRow
            Return CType(Me.NewRow(), contract_masterRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New contract_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(contract_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("cm_contract", GetType(Integer))
            Me.Columns.Add("cm_account", GetType(Integer))
            Me.Columns.Add("cm_seq", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("cm_type", GetType(String))
            Me.Columns.Add("cm_desc", GetType(String))
            Me.Columns.Add("cm_item", GetType(String))
            Me.Columns.Add("cm_upr", GetType(Double))
            Me.Columns.Add("cm_initial", GetType(Double))
            Me.Columns.Add("cm_balance", GetType(Double))
            Me.Columns.Add("cm_amtbalance", GetType(Double)).DefaultValue = 0.0
            Me.Columns.Add("cm_deposit", GetType(Double))
            Me.Columns.Add("cm_cap", GetType(Double))
            Me.Columns.Add("cm_created", GetType(Date))
            Me.Columns.Add("cm_active", GetType(Date))
            Me.Columns.Add("cm_expires", GetType(Date))
            Me.Columns.Add("cm_tankseq", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("cm_plevel", GetType(String))
            Me.Columns.Add("cm_mditem", GetType(String))
            Me.Columns.Add("cm_mdpay", GetType(Double))
            Me.Columns.Add("cm_mdterm", GetType(String))
            Me.Columns.Add("cm_multiLine", GetType(String))
            Me.Columns.Add("cm_bloc", GetType(Integer))
            Me.Columns.Add("cm_eloc", GetType(Integer))
            Me.Columns.Add("cm_bflc", GetType(Integer))
            Me.Columns.Add("cm_eflc", GetType(Integer))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("cm_contract"), Me.Columns("cm_account"), Me.Columns("cm_seq")}
        End Sub
    End Class

    Partial Public Class contract_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property cm_contract() As Integer
            Get
                Return CType(GetValue(Me, "cm_contract"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cm_contract") = value
            End Set
        End Property

        Public Property cm_account() As Integer
            Get
                Return CType(GetValue(Me, "cm_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cm_account") = value
            End Set
        End Property

        Public Property cm_seq() As Integer
            Get
                Return CType(GetValue(Me, "cm_seq"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cm_seq") = value
            End Set
        End Property

        Public Property cm_type() As String
            Get
                Return CType(GetValue(Me, "cm_type"), String)
            End Get
            Set(ByVal value As String)
                Me("cm_type") = value
            End Set
        End Property

        Public Property cm_desc() As String
            Get
                Return CType(GetValue(Me, "cm_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("cm_desc") = value
            End Set
        End Property

        Public Property cm_item() As String
            Get
                Return CType(GetValue(Me, "cm_item"), String)
            End Get
            Set(ByVal value As String)
                Me("cm_item") = value
            End Set
        End Property

        Public Property cm_upr() As Double
            Get
                Return CType(GetValue(Me, "cm_upr"), Double)
            End Get
            Set(ByVal value As Double)
                Me("cm_upr") = value
            End Set
        End Property

        Public Property cm_initial() As Double
            Get
                Return CType(GetValue(Me, "cm_initial"), Double)
            End Get
            Set(ByVal value As Double)
                Me("cm_initial") = value
            End Set
        End Property

        Public Property cm_balance() As Double
            Get
                Return CType(GetValue(Me, "cm_balance"), Double)
            End Get
            Set(ByVal value As Double)
                Me("cm_balance") = value
            End Set
        End Property

        Public Property cm_amtbalance() As Double
            Get
                Return CType(GetValue(Me, "cm_amtbalance"), Double)
            End Get
            Set(ByVal value As Double)
                Me("cm_amtbalance") = value
            End Set
        End Property

        Public Property cm_deposit() As Double
            Get
                Return CType(GetValue(Me, "cm_deposit"), Double)
            End Get
            Set(ByVal value As Double)
                Me("cm_deposit") = value
            End Set
        End Property

        Public Property cm_cap() As Double
            Get
                Return CType(GetValue(Me, "cm_cap"), Double)
            End Get
            Set(ByVal value As Double)
                Me("cm_cap") = value
            End Set
        End Property

        Public Property cm_created() As Date
            Get
                Return CType(GetValue(Me, "cm_created"), Date)
            End Get
            Set(ByVal value As Date)
                Me("cm_created") = value
            End Set
        End Property

        Public Property cm_active() As Date
            Get
                Return CType(GetValue(Me, "cm_active"), Date)
            End Get
            Set(ByVal value As Date)
                Me("cm_active") = value
            End Set
        End Property

        Public Property cm_expires() As Date
            Get
                Return CType(GetValue(Me, "cm_expires"), Date)
            End Get
            Set(ByVal value As Date)
                Me("cm_expires") = value
            End Set
        End Property

        Public Property cm_tankseq() As Integer
            Get
                Return CType(GetValue(Me, "cm_tankseq"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cm_tankseq") = value
            End Set
        End Property

        Public Property cm_plevel() As String
            Get
                Return CType(GetValue(Me, "cm_plevel"), String)
            End Get
            Set(ByVal value As String)
                Me("cm_plevel") = value
            End Set
        End Property

        Public Property cm_mditem() As String
            Get
                Return CType(GetValue(Me, "cm_mditem"), String)
            End Get
            Set(ByVal value As String)
                Me("cm_mditem") = value
            End Set
        End Property

        Public Property cm_mdpay() As Double
            Get
                Return CType(GetValue(Me, "cm_mdpay"), Double)
            End Get
            Set(ByVal value As Double)
                Me("cm_mdpay") = value
            End Set
        End Property

        Public Property cm_mdterm() As String
            Get
                Return CType(GetValue(Me, "cm_mdterm"), String)
            End Get
            Set(ByVal value As String)
                Me("cm_mdterm") = value
            End Set
        End Property

        Public Property cm_multiLine() As String
            Get
                Return CType(GetValue(Me, "cm_multiLine"), String)
            End Get
            Set(ByVal value As String)
                Me("cm_multiLine") = value
            End Set
        End Property

        Public Property cm_bloc() As Integer
            Get
                Return CType(GetValue(Me, "cm_bloc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cm_bloc") = value
            End Set
        End Property

        Public Property cm_eloc() As Integer
            Get
                Return CType(GetValue(Me, "cm_eloc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cm_eloc") = value
            End Set
        End Property

        Public Property cm_bflc() As Integer
            Get
                Return CType(GetValue(Me, "cm_bflc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cm_bflc") = value
            End Set
        End Property

        Public Property cm_eflc() As Integer
            Get
                Return CType(GetValue(Me, "cm_eflc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("cm_eflc") = value
            End Set
        End Property

        Public Function Iscm_createdNull() As Boolean
            Return Me.IsNull("cm_created")
        End Function

        Public Function Iscm_activeNull() As Boolean
            Return Me.IsNull("cm_active")
        End Function

        Public Function Iscm_expiresNull() As Boolean
            Return Me.IsNull("cm_expires")
        End Function

        Public Function Iscm_plevelNull() As Boolean
            Return Me.IsNull("cm_plevel")
        End Function

        Public Function Iscm_mditemNull() As Boolean
            Return Me.IsNull("cm_mditem")
        End Function

        Public Function Iscm_mdpayNull() As Boolean
            Return Me.IsNull("cm_mdpay")
        End Function

        Public Function Iscm_mdtermNull() As Boolean
            Return Me.IsNull("cm_mdterm")
        End Function
    End Class

    Partial Public Class crop_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of crop_masterRow)

        Public Sub New()
            Me.TableName = "crop_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crop_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crop_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("cm_crop", GetType(String))
            Me.Columns.Add("cm_desc", GetType(String))
            Me.Columns.Add("cm_N1", GetType(Double))
            Me.Columns.Add("cm_N2", GetType(Double))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("cm_crop")}
        End Sub
    End Class

    Partial Public Class crop_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property cm_desc() As String
            Get
                Return CType(GetValue(Me, "cm_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("cm_desc") = value
            End Set
        End Property

        Public Property cm_N1() As Double
            Get
                Return CType(GetValue(Me, "cm_N1"), Double)
            End Get
            Set(ByVal value As Double)
                Me("cm_N1") = value
            End Set
        End Property

        Public Property cm_N2() As Double
            Get
                Return CType(GetValue(Me, "cm_N2"), Double)
            End Get
            Set(ByVal value As Double)
                Me("cm_N2") = value
            End Set
        End Property
    End Class

End Class
