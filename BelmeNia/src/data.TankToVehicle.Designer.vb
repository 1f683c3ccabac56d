Option Strict Off
Option Explicit On

Partial Public Class data

    Partial Public Class tank_appliancesDataTable
        Inherits Global.System.Data.TypedTableBase(Of tank_appliancesRow)

        Public Sub New()
            Me.TableName = "tank_appliances"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newtank_appliancesRow() As tank_appliancesRow
            Return CType(Me.NewRow(), tank_appliancesRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tank_appliancesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tank_appliancesRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("ta_account", GetType(Integer))
            Me.Columns.Add("ta_tank", GetType(Integer))
            Me.Columns.Add("ta_appliance", GetType(String))
            Me.Columns.Add("ta_model", GetType(String))
            Me.Columns.Add("ta_datecheck", GetType(Date))
            Me.Columns.Add("ta_dateinstall", GetType(Date))
            Me.Columns.Add("ta_galperday", GetType(Double))
            Me.Columns.Add("ta_manufacturer", GetType(String))
            Me.Columns.Add("ta_serial", GetType(String))
            Me.Columns.Add("ta_btu", GetType(Integer))
            Me.Columns.Add("ta_shutoff", GetType(String))
            Me.Columns.Add("ta_sediment", GetType(String))
            Me.Columns.Add("ta_ctrlmodel", GetType(String))
            Me.Columns.Add("ta_ctrlmanufacturer", GetType(String))
            Me.Columns.Add("ta_pilot", GetType(String))
            Me.Columns.Add("ta_ignition", GetType(String))
            Me.Columns.Add("ta_thermostat", GetType(String))
            Me.Columns.Add("ta_burner", GetType(String))
            Me.Columns.Add("ta_ventalation", GetType(String))
            Me.Columns.Add("ta_combustion", GetType(String))
            Me.Columns.Add("ta_misc1", GetType(String))
            Me.Columns.Add("ta_misc2", GetType(String))
            Me.Columns.Add("ta_modified", GetType(Boolean))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("ta_account"), Me.Columns("ta_tank"), Me.Columns("ta_appliance")}
        End Sub
    End Class

    Partial Public Class tank_appliancesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property ta_account() As Integer
            Get
                Return CType(GetValue(Me, "ta_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ta_account") = value
            End Set
        End Property

        Public Property ta_tank() As Integer
            Get
                Return CType(GetValue(Me, "ta_tank"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ta_tank") = value
            End Set
        End Property

        Public Property ta_appliance() As String
            Get
                Return CType(GetValue(Me, "ta_appliance"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_appliance") = value
            End Set
        End Property

        Public Property ta_model() As String
            Get
                Return CType(GetValue(Me, "ta_model"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_model") = value
            End Set
        End Property

        Public Property ta_datecheck() As Date
            Get
                Return CType(GetValue(Me, "ta_datecheck"), Date)
            End Get
            Set(ByVal value As Date)
                Me("ta_datecheck") = value
            End Set
        End Property

        Public Property ta_dateinstall() As Date
            Get
                Return CType(GetValue(Me, "ta_dateinstall"), Date)
            End Get
            Set(ByVal value As Date)
                Me("ta_dateinstall") = value
            End Set
        End Property

        Public Property ta_galperday() As Double
            Get
                Return CType(GetValue(Me, "ta_galperday"), Double)
            End Get
            Set(ByVal value As Double)
                Me("ta_galperday") = value
            End Set
        End Property

        Public Property ta_manufacturer() As String
            Get
                Return CType(GetValue(Me, "ta_manufacturer"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_manufacturer") = value
            End Set
        End Property

        Public Property ta_serial() As String
            Get
                Return CType(GetValue(Me, "ta_serial"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_serial") = value
            End Set
        End Property

        Public Property ta_btu() As Integer
            Get
                Return CType(GetValue(Me, "ta_btu"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ta_btu") = value
            End Set
        End Property

        Public Property ta_shutoff() As String
            Get
                Return CType(GetValue(Me, "ta_shutoff"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_shutoff") = value
            End Set
        End Property

        Public Property ta_sediment() As String
            Get
                Return CType(GetValue(Me, "ta_sediment"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_sediment") = value
            End Set
        End Property

        Public Property ta_ctrlmodel() As String
            Get
                Return CType(GetValue(Me, "ta_ctrlmodel"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_ctrlmodel") = value
            End Set
        End Property

        Public Property ta_ctrlmanufacturer() As String
            Get
                Return CType(GetValue(Me, "ta_ctrlmanufacturer"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_ctrlmanufacturer") = value
            End Set
        End Property

        Public Property ta_pilot() As String
            Get
                Return CType(GetValue(Me, "ta_pilot"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_pilot") = value
            End Set
        End Property

        Public Property ta_ignition() As String
            Get
                Return CType(GetValue(Me, "ta_ignition"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_ignition") = value
            End Set
        End Property

        Public Property ta_thermostat() As String
            Get
                Return CType(GetValue(Me, "ta_thermostat"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_thermostat") = value
            End Set
        End Property

        Public Property ta_burner() As String
            Get
                Return CType(GetValue(Me, "ta_burner"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_burner") = value
            End Set
        End Property

        Public Property ta_ventalation() As String
            Get
                Return CType(GetValue(Me, "ta_ventalation"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_ventalation") = value
            End Set
        End Property

        Public Property ta_combustion() As String
            Get
                Return CType(GetValue(Me, "ta_combustion"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_combustion") = value
            End Set
        End Property

        Public Property ta_misc1() As String
            Get
                Return CType(GetValue(Me, "ta_misc1"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_misc1") = value
            End Set
        End Property

        Public Property ta_misc2() As String
            Get
                Return CType(GetValue(Me, "ta_misc2"), String)
            End Get
            Set(ByVal value As String)
                Me("ta_misc2") = value
            End Set
        End Property

        Public Property ta_modified() As Boolean
            Get
                Return CType(GetValue(Me, "ta_modified"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("ta_modified") = value
            End Set
        End Property
    End Class

    Partial Public Class tank_masterDataTable
        Inherits Global.System.Data.TypedTableBase(Of tank_masterRow)

        Public Sub New()
            Me.TableName = "tank_master"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newtank_masterRow() As tank_masterRow
            Return CType(Me.NewRow(), tank_masterRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tank_masterRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tank_masterRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("tm_account", GetType(Integer))
            Me.Columns.Add("tm_tank", GetType(Integer))
            Me.Columns.Add("tm_modified", GetType(Integer))
            Me.Columns.Add("tm_updated", GetType(Date))
            Me.Columns.Add("tm_serial", GetType(String))
            Me.Columns.Add("tm_desc", GetType(String))
            Me.Columns.Add("tm_taxcode", GetType(String))
            Me.Columns.Add("tm_lat", GetType(Double))
            Me.Columns.Add("tm_long", GetType(Double))
            Me.Columns.Add("tm_size", GetType(Integer))
            Me.Columns.Add("tm_kfactor", GetType(Integer))
            Me.Columns.Add("tm_lastdd", GetType(Integer))
            Me.Columns.Add("tm_nextdd", GetType(Integer))
            Me.Columns.Add("tm_lastfill", GetType(Date))
            Me.Columns.Add("tm_nextfill", GetType(Date))
            Me.Columns.Add("tm_driver", GetType(Integer))
            Me.Columns.Add("tm_route", GetType(String))
            Me.Columns.Add("tm_comment1", GetType(String))
            Me.Columns.Add("tm_comment2", GetType(String))
            Me.Columns.Add("tm_comment3", GetType(String))
            Me.Columns.Add("tm_comment4", GetType(String))
            Me.Columns.Add("tm_ins1", GetType(String))
            Me.Columns.Add("tm_ins2", GetType(String))
            Me.Columns.Add("tm_ins3", GetType(String))
            Me.Columns.Add("tm_ins4", GetType(String))
            Me.Columns.Add("tm_ins5", GetType(String))
            Me.Columns.Add("tm_address1", GetType(String))
            Me.Columns.Add("tm_address2", GetType(String))
            Me.Columns.Add("tm_city", GetType(String))
            Me.Columns.Add("tm_state", GetType(String))
            Me.Columns.Add("tm_zip", GetType(Integer))
            Me.Columns.Add("tm_fuel", GetType(String))
            Me.Columns.Add("tm_fuse", GetType(String))
            Me.Columns.Add("tm_dtyp", GetType(String))
            Me.Columns.Add("tm_full", GetType(Double)).DefaultValue = 0.0
            Me.Columns.Add("tm_pricecode", GetType(String))
            Me.Columns.Add("tm_billthru", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("tm_lookup", GetType(String))
            Me.Columns.Add("tm_owned", GetType(String))
            Me.Columns.Add("tm_pricetype", GetType(String))
            Me.Columns.Add("tm_lastgal", GetType(Double))
            Me.Columns.Add("tm_name", GetType(String))
            Me.Columns.Add("tm_gascheck", GetType(Date))
            Me.Columns.Add("tm_meter", GetType(String))
            Me.Columns.Add("tm_metercode", GetType(String))
            Me.Columns.Add("tm_montior", GetType(String))
            Me.Columns.Add("tm_control", GetType(String))
            Me.Columns.Add("tm_regserial1", GetType(String))
            Me.Columns.Add("tm_regserial2", GetType(String))
            Me.Columns.Add("tm_regserial3", GetType(String))
            Me.Columns.Add("tm_regserial4", GetType(String))
            Me.Columns.Add("tm_regdate1", GetType(Date))
            Me.Columns.Add("tm_regdate2", GetType(Date))
            Me.Columns.Add("tm_regdate3", GetType(Date))
            Me.Columns.Add("tm_regdate4", GetType(Date))
            Me.Columns.Add("tm_oktank", GetType(Boolean))
            Me.Columns.Add("tm_datetank", GetType(Date))
            Me.Columns.Add("tm_okpaint", GetType(Boolean))
            Me.Columns.Add("tm_datepaint", GetType(Date))
            Me.Columns.Add("tm_okgauge", GetType(Boolean))
            Me.Columns.Add("tm_dategauge", GetType(Date))
            Me.Columns.Add("tm_okfittings", GetType(Boolean))
            Me.Columns.Add("tm_datefittings", GetType(Date))
            Me.Columns.Add("tm_okpigtails", GetType(Boolean))
            Me.Columns.Add("tm_datepigtails", GetType(Date))
            Me.Columns.Add("tm_okrelief", GetType(Boolean))
            Me.Columns.Add("tm_daterelief", GetType(Date))
            Me.Columns.Add("tm_okleaktest", GetType(Boolean))
            Me.Columns.Add("tm_dateleaktest", GetType(Date))
            Me.Columns.Add("tm_okanode", GetType(Boolean))
            Me.Columns.Add("tm_dateanode", GetType(Date))
            Me.Columns.Add("tm_bname", GetType(String))
            Me.Columns.Add("tm_dname", GetType(String))
            Me.Columns.Add("tm_hpread", GetType(String))
            Me.Columns.Add("tm_hpdate", GetType(Date))
            Me.Columns.Add("tm_lpread", GetType(String))
            Me.Columns.Add("tm_lpdate", GetType(Date))
            Me.Columns.Add("tm_contract", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("tm_consumptive", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("tm_budg", GetType(String)).DefaultValue = ""
            Me.Columns.Add("tm_ctptype", GetType(String))
            Me.Columns.Add("tm_regdatem1", GetType(Date))
            Me.Columns.Add("tm_regdatem2", GetType(Date))
            Me.Columns.Add("tm_regdatem3", GetType(Date))
            Me.Columns.Add("tm_regdatem4", GetType(Date))
            Me.Columns.Add("tm_days1", GetType(Integer))
            Me.Columns.Add("tm_days2", GetType(Integer))
            Me.Columns.Add("tm_memo3", GetType(String)).DefaultValue = ""
            Me.Columns.Add("tm_sTank", GetType(String))
            Me.Columns.Add("tm_sGauge", GetType(String))
            Me.Columns.Add("tm_sPaint", GetType(String))
            Me.Columns.Add("tm_sFittings", GetType(String))
            Me.Columns.Add("tm_sLeak", GetType(String))
            Me.Columns.Add("tm_sPigtails", GetType(String))
            Me.Columns.Add("tm_sRelief", GetType(String))
            Me.Columns.Add("tm_sAnode", GetType(String))
            Me.Columns.Add("tm_termCode", GetType(Integer)).DefaultValue = 0
            Me.Columns.Add("tm_item", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("tm_account"), Me.Columns("tm_tank")}
        End Sub
    End Class

    Partial Public Class tank_masterRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property tm_account() As Integer
            Get
                Return CType(GetValue(Me, "tm_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_account") = value
            End Set
        End Property

        Public Property tm_tank() As Integer
            Get
                Return CType(GetValue(Me, "tm_tank"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_tank") = value
            End Set
        End Property

        Public Property tm_modified() As Integer
            Get
                Return CType(GetValue(Me, "tm_modified"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_modified") = value
            End Set
        End Property

        Public Property tm_updated() As Date
            Get
                Return CType(GetValue(Me, "tm_updated"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_updated") = value
            End Set
        End Property

        Public Property tm_serial() As String
            Get
                Return CType(GetValue(Me, "tm_serial"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_serial") = value
            End Set
        End Property

        Public Property tm_desc() As String
            Get
                Return CType(GetValue(Me, "tm_desc"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_desc") = value
            End Set
        End Property

        Public Property tm_taxcode() As String
            Get
                Return CType(GetValue(Me, "tm_taxcode"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_taxcode") = value
            End Set
        End Property

        Public Property tm_lat() As Double
            Get
                Return CType(GetValue(Me, "tm_lat"), Double)
            End Get
            Set(ByVal value As Double)
                Me("tm_lat") = value
            End Set
        End Property

        Public Property tm_long() As Double
            Get
                Return CType(GetValue(Me, "tm_long"), Double)
            End Get
            Set(ByVal value As Double)
                Me("tm_long") = value
            End Set
        End Property

        Public Property tm_size() As Integer
            Get
                Return CType(GetValue(Me, "tm_size"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_size") = value
            End Set
        End Property

        Public Property tm_kfactor() As Integer
            Get
                Return CType(GetValue(Me, "tm_kfactor"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_kfactor") = value
            End Set
        End Property

        Public Property tm_lastdd() As Integer
            Get
                Return CType(GetValue(Me, "tm_lastdd"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_lastdd") = value
            End Set
        End Property

        Public Property tm_nextdd() As Integer
            Get
                Return CType(GetValue(Me, "tm_nextdd"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_nextdd") = value
            End Set
        End Property

        Public Property tm_lastfill() As Date
            Get
                Return CType(GetValue(Me, "tm_lastfill"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_lastfill") = value
            End Set
        End Property

        Public Property tm_nextfill() As Date
            Get
                Return CType(GetValue(Me, "tm_nextfill"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_nextfill") = value
            End Set
        End Property

        Public Property tm_driver() As Integer
            Get
                Return CType(GetValue(Me, "tm_driver"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_driver") = value
            End Set
        End Property

        Public Property tm_route() As String
            Get
                Return CType(GetValue(Me, "tm_route"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_route") = value
            End Set
        End Property

        Public Property tm_comment1() As String
            Get
                Return CType(GetValue(Me, "tm_comment1"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_comment1") = value
            End Set
        End Property

        Public Property tm_comment2() As String
            Get
                Return CType(GetValue(Me, "tm_comment2"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_comment2") = value
            End Set
        End Property

        Public Property tm_comment3() As String
            Get
                Return CType(GetValue(Me, "tm_comment3"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_comment3") = value
            End Set
        End Property

        Public Property tm_comment4() As String
            Get
                Return CType(GetValue(Me, "tm_comment4"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_comment4") = value
            End Set
        End Property

        Public Property tm_ins1() As String
            Get
                Return CType(GetValue(Me, "tm_ins1"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_ins1") = value
            End Set
        End Property

        Public Property tm_ins2() As String
            Get
                Return CType(GetValue(Me, "tm_ins2"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_ins2") = value
            End Set
        End Property

        Public Property tm_ins3() As String
            Get
                Return CType(GetValue(Me, "tm_ins3"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_ins3") = value
            End Set
        End Property

        Public Property tm_ins4() As String
            Get
                Return CType(GetValue(Me, "tm_ins4"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_ins4") = value
            End Set
        End Property

        Public Property tm_ins5() As String
            Get
                Return CType(GetValue(Me, "tm_ins5"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_ins5") = value
            End Set
        End Property

        Public Property tm_address1() As String
            Get
                Return CType(GetValue(Me, "tm_address1"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_address1") = value
            End Set
        End Property

        Public Property tm_address2() As String
            Get
                Return CType(GetValue(Me, "tm_address2"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_address2") = value
            End Set
        End Property

        Public Property tm_city() As String
            Get
                Return CType(GetValue(Me, "tm_city"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_city") = value
            End Set
        End Property

        Public Property tm_state() As String
            Get
                Return CType(GetValue(Me, "tm_state"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_state") = value
            End Set
        End Property

        Public Property tm_zip() As Integer
            Get
                Return CType(GetValue(Me, "tm_zip"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_zip") = value
            End Set
        End Property

        Public Property tm_fuel() As String
            Get
                Return CType(GetValue(Me, "tm_fuel"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_fuel") = value
            End Set
        End Property

        Public Property tm_fuse() As String
            Get
                Return CType(GetValue(Me, "tm_fuse"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_fuse") = value
            End Set
        End Property

        Public Property tm_dtyp() As String
            Get
                Return CType(GetValue(Me, "tm_dtyp"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_dtyp") = value
            End Set
        End Property

        Public Property tm_full() As Double
            Get
                Return CType(GetValue(Me, "tm_full"), Double)
            End Get
            Set(ByVal value As Double)
                Me("tm_full") = value
            End Set
        End Property

        Public Property tm_pricecode() As String
            Get
                Return CType(GetValue(Me, "tm_pricecode"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_pricecode") = value
            End Set
        End Property

        Public Property tm_lookup() As String
            Get
                Return CType(GetValue(Me, "tm_lookup"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_lookup") = value
            End Set
        End Property

        Public Property tm_pricetype() As String
            Get
                Return CType(GetValue(Me, "tm_pricetype"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_pricetype") = value
            End Set
        End Property

        Public Property tm_lastgal() As Double
            Get
                Return CType(GetValue(Me, "tm_lastgal"), Double)
            End Get
            Set(ByVal value As Double)
                Me("tm_lastgal") = value
            End Set
        End Property

        Public Property tm_gascheck() As Date
            Get
                Return CType(GetValue(Me, "tm_gascheck"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_gascheck") = value
            End Set
        End Property

        Public Property tm_meter() As String
            Get
                Return CType(GetValue(Me, "tm_meter"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_meter") = value
            End Set
        End Property

        Public Property tm_metercode() As String
            Get
                Return CType(GetValue(Me, "tm_metercode"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_metercode") = value
            End Set
        End Property

        Public Property tm_montior() As String
            Get
                Return CType(GetValue(Me, "tm_montior"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_montior") = value
            End Set
        End Property

        Public Property tm_control() As String
            Get
                Return CType(GetValue(Me, "tm_control"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_control") = value
            End Set
        End Property

        Public Property tm_regserial1() As String
            Get
                Return CType(GetValue(Me, "tm_regserial1"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_regserial1") = value
            End Set
        End Property

        Public Property tm_regserial2() As String
            Get
                Return CType(GetValue(Me, "tm_regserial2"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_regserial2") = value
            End Set
        End Property

        Public Property tm_regserial3() As String
            Get
                Return CType(GetValue(Me, "tm_regserial3"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_regserial3") = value
            End Set
        End Property

        Public Property tm_regserial4() As String
            Get
                Return CType(GetValue(Me, "tm_regserial4"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_regserial4") = value
            End Set
        End Property

        Public Property tm_regdate1() As Date
            Get
                Return CType(GetValue(Me, "tm_regdate1"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_regdate1") = value
            End Set
        End Property

        Public Property tm_regdate2() As Date
            Get
                Return CType(GetValue(Me, "tm_regdate2"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_regdate2") = value
            End Set
        End Property

        Public Property tm_regdate3() As Date
            Get
                Return CType(GetValue(Me, "tm_regdate3"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_regdate3") = value
            End Set
        End Property

        Public Property tm_regdate4() As Date
            Get
                Return CType(GetValue(Me, "tm_regdate4"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_regdate4") = value
            End Set
        End Property

        Public Property tm_oktank() As Boolean
            Get
                Return CType(GetValue(Me, "tm_oktank"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("tm_oktank") = value
            End Set
        End Property

        Public Property tm_datetank() As Date
            Get
                Return CType(GetValue(Me, "tm_datetank"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_datetank") = value
            End Set
        End Property

        Public Property tm_okpaint() As Boolean
            Get
                Return CType(GetValue(Me, "tm_okpaint"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("tm_okpaint") = value
            End Set
        End Property

        Public Property tm_datepaint() As Date
            Get
                Return CType(GetValue(Me, "tm_datepaint"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_datepaint") = value
            End Set
        End Property

        Public Property tm_okgauge() As Boolean
            Get
                Return CType(GetValue(Me, "tm_okgauge"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("tm_okgauge") = value
            End Set
        End Property

        Public Property tm_dategauge() As Date
            Get
                Return CType(GetValue(Me, "tm_dategauge"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_dategauge") = value
            End Set
        End Property

        Public Property tm_okfittings() As Boolean
            Get
                Return CType(GetValue(Me, "tm_okfittings"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("tm_okfittings") = value
            End Set
        End Property

        Public Property tm_datefittings() As Date
            Get
                Return CType(GetValue(Me, "tm_datefittings"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_datefittings") = value
            End Set
        End Property

        Public Property tm_okpigtails() As Boolean
            Get
                Return CType(GetValue(Me, "tm_okpigtails"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("tm_okpigtails") = value
            End Set
        End Property

        Public Property tm_datepigtails() As Date
            Get
                Return CType(GetValue(Me, "tm_datepigtails"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_datepigtails") = value
            End Set
        End Property

        Public Property tm_okrelief() As Boolean
            Get
                Return CType(GetValue(Me, "tm_okrelief"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("tm_okrelief") = value
            End Set
        End Property

        Public Property tm_daterelief() As Date
            Get
                Return CType(GetValue(Me, "tm_daterelief"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_daterelief") = value
            End Set
        End Property

        Public Property tm_okleaktest() As Boolean
            Get
                Return CType(GetValue(Me, "tm_okleaktest"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("tm_okleaktest") = value
            End Set
        End Property

        Public Property tm_dateleaktest() As Date
            Get
                Return CType(GetValue(Me, "tm_dateleaktest"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_dateleaktest") = value
            End Set
        End Property

        Public Property tm_okanode() As Boolean
            Get
                Return CType(GetValue(Me, "tm_okanode"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("tm_okanode") = value
            End Set
        End Property

        Public Property tm_dateanode() As Date
            Get
                Return CType(GetValue(Me, "tm_dateanode"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_dateanode") = value
            End Set
        End Property

        Public Property tm_hpread() As String
            Get
                Return CType(GetValue(Me, "tm_hpread"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_hpread") = value
            End Set
        End Property

        Public Property tm_hpdate() As Date
            Get
                Return CType(GetValue(Me, "tm_hpdate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_hpdate") = value
            End Set
        End Property

        Public Property tm_lpread() As String
            Get
                Return CType(GetValue(Me, "tm_lpread"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_lpread") = value
            End Set
        End Property

        Public Property tm_lpdate() As Date
            Get
                Return CType(GetValue(Me, "tm_lpdate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_lpdate") = value
            End Set
        End Property

        Public Property tm_contract() As Integer
            Get
                Return CType(GetValue(Me, "tm_contract"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_contract") = value
            End Set
        End Property

        Public Property tm_consumptive() As Integer
            Get
                Return CType(GetValue(Me, "tm_consumptive"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_consumptive") = value
            End Set
        End Property

        Public Property tm_budg() As String
            Get
                Return CType(GetValue(Me, "tm_budg"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_budg") = value
            End Set
        End Property

        Public Property tm_regdatem1() As Date
            Get
                Return CType(GetValue(Me, "tm_regdatem1"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_regdatem1") = value
            End Set
        End Property

        Public Property tm_regdatem2() As Date
            Get
                Return CType(GetValue(Me, "tm_regdatem2"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_regdatem2") = value
            End Set
        End Property

        Public Property tm_regdatem3() As Date
            Get
                Return CType(GetValue(Me, "tm_regdatem3"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_regdatem3") = value
            End Set
        End Property

        Public Property tm_regdatem4() As Date
            Get
                Return CType(GetValue(Me, "tm_regdatem4"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_regdatem4") = value
            End Set
        End Property

        Public Property tm_memo3() As String
            Get
                Return CType(GetValue(Me, "tm_memo3"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_memo3") = value
            End Set
        End Property

        Public Property tm_sTank() As String
            Get
                Return CType(GetValue(Me, "tm_sTank"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_sTank") = value
            End Set
        End Property

        Public Property tm_sGauge() As String
            Get
                Return CType(GetValue(Me, "tm_sGauge"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_sGauge") = value
            End Set
        End Property

        Public Property tm_sPaint() As String
            Get
                Return CType(GetValue(Me, "tm_sPaint"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_sPaint") = value
            End Set
        End Property

        Public Property tm_sFittings() As String
            Get
                Return CType(GetValue(Me, "tm_sFittings"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_sFittings") = value
            End Set
        End Property

        Public Property tm_sLeak() As String
            Get
                Return CType(GetValue(Me, "tm_sLeak"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_sLeak") = value
            End Set
        End Property

        Public Property tm_sPigtails() As String
            Get
                Return CType(GetValue(Me, "tm_sPigtails"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_sPigtails") = value
            End Set
        End Property

        Public Property tm_sRelief() As String
            Get
                Return CType(GetValue(Me, "tm_sRelief"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_sRelief") = value
            End Set
        End Property

        Public Property tm_sAnode() As String
            Get
                Return CType(GetValue(Me, "tm_sAnode"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_sAnode") = value
            End Set
        End Property

        Public Property tm_termCode() As Integer
            Get
                Return CType(GetValue(Me, "tm_termCode"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_termCode") = value
            End Set
        End Property

        Public Property tm_item() As String
            Get
                Return CType(GetValue(Me, "tm_item"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_item") = value
            End Set
        End Property

        Public Function Istm_lastfillNull() As Boolean
            Return Me.IsNull("tm_lastfill")
        End Function

        Public Function Istm_nextfillNull() As Boolean
            Return Me.IsNull("tm_nextfill")
        End Function

        Public Function Istm_comment1Null() As Boolean
            Return Me.IsNull("tm_comment1")
        End Function

        Public Function Istm_comment2Null() As Boolean
            Return Me.IsNull("tm_comment2")
        End Function

        Public Function Istm_comment3Null() As Boolean
            Return Me.IsNull("tm_comment3")
        End Function

        Public Function Istm_comment4Null() As Boolean
            Return Me.IsNull("tm_comment4")
        End Function

        Public Function Istm_ins1Null() As Boolean
            Return Me.IsNull("tm_ins1")
        End Function

        Public Function Istm_ins2Null() As Boolean
            Return Me.IsNull("tm_ins2")
        End Function

        Public Function Istm_ins3Null() As Boolean
            Return Me.IsNull("tm_ins3")
        End Function

        Public Function Istm_ins4Null() As Boolean
            Return Me.IsNull("tm_ins4")
        End Function

        Public Function Istm_ins5Null() As Boolean
            Return Me.IsNull("tm_ins5")
        End Function

        Public Function Istm_dtypNull() As Boolean
            Return Me.IsNull("tm_dtyp")
        End Function

        Public Function Istm_pricetypeNull() As Boolean
            Return Me.IsNull("tm_pricetype")
        End Function

        Public Function Istm_lastgalNull() As Boolean
            Return Me.IsNull("tm_lastgal")
        End Function

        Public Function Istm_gascheckNull() As Boolean
            Return Me.IsNull("tm_gascheck")
        End Function

        Public Function Istm_regdate1Null() As Boolean
            Return Me.IsNull("tm_regdate1")
        End Function

        Public Function Istm_regdate2Null() As Boolean
            Return Me.IsNull("tm_regdate2")
        End Function

        Public Function Istm_regdate3Null() As Boolean
            Return Me.IsNull("tm_regdate3")
        End Function

        Public Function Istm_regdate4Null() As Boolean
            Return Me.IsNull("tm_regdate4")
        End Function

        Public Function Istm_datetankNull() As Boolean
            Return Me.IsNull("tm_datetank")
        End Function

        Public Function Istm_datepaintNull() As Boolean
            Return Me.IsNull("tm_datepaint")
        End Function

        Public Function Istm_dategaugeNull() As Boolean
            Return Me.IsNull("tm_dategauge")
        End Function

        Public Function Istm_datefittingsNull() As Boolean
            Return Me.IsNull("tm_datefittings")
        End Function

        Public Function Istm_datepigtailsNull() As Boolean
            Return Me.IsNull("tm_datepigtails")
        End Function

        Public Function Istm_datereliefNull() As Boolean
            Return Me.IsNull("tm_daterelief")
        End Function

        Public Function Istm_dateleaktestNull() As Boolean
            Return Me.IsNull("tm_dateleaktest")
        End Function

        Public Function Istm_dateanodeNull() As Boolean
            Return Me.IsNull("tm_dateanode")
        End Function

        Public Function Istm_hpdateNull() As Boolean
            Return Me.IsNull("tm_hpdate")
        End Function

        Public Function Istm_lpdateNull() As Boolean
            Return Me.IsNull("tm_lpdate")
        End Function

        Public Function Istm_contractNull() As Boolean
            Return Me.IsNull("tm_contract")
        End Function

        Public Function Istm_regdatem1Null() As Boolean
            Return Me.IsNull("tm_regdatem1")
        End Function

        Public Function Istm_regdatem2Null() As Boolean
            Return Me.IsNull("tm_regdatem2")
        End Function

        Public Function Istm_regdatem3Null() As Boolean
            Return Me.IsNull("tm_regdatem3")
        End Function

        Public Function Istm_regdatem4Null() As Boolean
            Return Me.IsNull("tm_regdatem4")
        End Function

        Public Function Istm_memo3Null() As Boolean
            Return Me.IsNull("tm_memo3")
        End Function
    End Class

    Partial Public Class tank_master2DataTable
        Inherits Global.System.Data.TypedTableBase(Of tank_master2Row)

        Public Sub New()
            Me.TableName = "tank_master2"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tank_master2Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tank_master2Row)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("tm_account", GetType(Integer))
            Me.Columns.Add("tm_tank", GetType(Integer))
            Me.Columns.Add("tm_po", GetType(String))
            Me.Columns.Add("tm_discount", GetType(Integer))
            Me.Columns.Add("tm_sDot", GetType(String))
            Me.Columns.Add("tm_dotDate", GetType(Date))
            Me.Columns.Add("tm_undergroundDate", GetType(Date))
            Me.Columns.Add("tm_holdDate", GetType(Date))
            Me.Columns.Add("tm_sTime", GetType(Date))
            Me.Columns.Add("tm_eTime", GetType(Date))
            Me.Columns.Add("tm_Pheld", GetType(String))
            Me.Columns.Add("tm_lastLeakTest", GetType(Integer))
            Me.Columns.Add("tm_memo1", GetType(String))
            Me.Columns.Add("tm_memo2", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("tm_account"), Me.Columns("tm_tank")}
        End Sub
    End Class

    Partial Public Class tank_master2Row
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property tm_account() As Integer
            Get
                Return CType(GetValue(Me, "tm_account"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_account") = value
            End Set
        End Property

        Public Property tm_tank() As Integer
            Get
                Return CType(GetValue(Me, "tm_tank"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_tank") = value
            End Set
        End Property

        Public Property tm_discount() As Integer
            Get
                Return CType(GetValue(Me, "tm_discount"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_discount") = value
            End Set
        End Property

        Public Property tm_sDot() As String
            Get
                Return CType(GetValue(Me, "tm_sDot"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_sDot") = value
            End Set
        End Property

        Public Property tm_dotDate() As Date
            Get
                Return CType(GetValue(Me, "tm_dotDate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_dotDate") = value
            End Set
        End Property

        Public Property tm_undergroundDate() As Date
            Get
                Return CType(GetValue(Me, "tm_undergroundDate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_undergroundDate") = value
            End Set
        End Property

        Public Property tm_holdDate() As Date
            Get
                Return CType(GetValue(Me, "tm_holdDate"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_holdDate") = value
            End Set
        End Property

        Public Property tm_sTime() As Date
            Get
                Return CType(GetValue(Me, "tm_sTime"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_sTime") = value
            End Set
        End Property

        Public Property tm_eTime() As Date
            Get
                Return CType(GetValue(Me, "tm_eTime"), Date)
            End Get
            Set(ByVal value As Date)
                Me("tm_eTime") = value
            End Set
        End Property

        Public Property tm_Pheld() As String
            Get
                Return CType(GetValue(Me, "tm_Pheld"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_Pheld") = value
            End Set
        End Property

        Public Property tm_lastLeakTest() As Integer
            Get
                Return CType(GetValue(Me, "tm_lastLeakTest"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tm_lastLeakTest") = value
            End Set
        End Property

        Public Property tm_memo1() As String
            Get
                Return CType(GetValue(Me, "tm_memo1"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_memo1") = value
            End Set
        End Property

        Public Property tm_memo2() As String
            Get
                Return CType(GetValue(Me, "tm_memo2"), String)
            End Get
            Set(ByVal value As String)
                Me("tm_memo2") = value
            End Set
        End Property

        Public Function Istm_dotDateNull() As Boolean
            Return Me.IsNull("tm_dotDate")
        End Function

        Public Function Istm_undergroundDateNull() As Boolean
            Return Me.IsNull("tm_undergroundDate")
        End Function

        Public Function Istm_holdDateNull() As Boolean
            Return Me.IsNull("tm_holdDate")
        End Function

        Public Function Istm_sTimeNull() As Boolean
            Return Me.IsNull("tm_sTime")
        End Function

        Public Function Istm_eTimeNull() As Boolean
            Return Me.IsNull("tm_eTime")
        End Function

        Public Function Istm_lastLeakTestNull() As Boolean
            Return Me.IsNull("tm_lastLeakTest")
        End Function

        Public Function Istm_memo1Null() As Boolean
            Return Me.IsNull("tm_memo1")
        End Function

        Public Function Istm_memo2Null() As Boolean
            Return Me.IsNull("tm_memo2")
        End Function
    End Class

    Partial Public Class tax_codesDataTable
        Inherits Global.System.Data.TypedTableBase(Of tax_codesRow)

        Public Sub New()
            Me.TableName = "tax_codes"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Public Function Newtax_codesRow() As tax_codesRow
            Return CType(Me.NewRow(), tax_codesRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New tax_codesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(tax_codesRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("tc_code", GetType(String))
            Me.Columns.Add("tc_loc", GetType(Integer))
            Me.Columns.Add("tc_desc", GetType(String))
            Me.Columns.Add("tc_type", GetType(String))
            Me.Columns.Add("tc_rate", GetType(Double))
            Me.Columns.Add("tc_item", GetType(String))
            Me.Columns.Add("tc_code0", GetType(String))
            Me.Columns.Add("tc_code1", GetType(String))
            Me.Columns.Add("tc_code2", GetType(String))
            Me.Columns.Add("tc_code3", GetType(String))
            Me.Columns.Add("tc_code4", GetType(String))
            Me.Columns.Add("tc_code5", GetType(String))
            Me.Columns.Add("tc_code6", GetType(String))
            Me.Columns.Add("tc_code7", GetType(String))
            Me.Columns.Add("tc_code8", GetType(String))
            Me.Columns.Add("tc_code9", GetType(String))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("tc_code"), Me.Columns("tc_loc")}
        End Sub
    End Class

    Partial Public Class tax_codesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property tc_code() As String
            Get
                Return CType(GetValue(Me, "tc_code"), String)
            End Get
            Set(ByVal value As String)
                Me("tc_code") = value
            End Set
        End Property

        Public Property tc_loc() As Integer
            Get
                Return CType(GetValue(Me, "tc_loc"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tc_loc") = value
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

        Public Property tc_type() As String
            Get
                Return CType(GetValue(Me, "tc_type"), String)
            End Get
            Set(ByVal value As String)
                Me("tc_type") = value
            End Set
        End Property

        Public Property tc_rate() As Double
            Get
                Return CType(GetValue(Me, "tc_rate"), Double)
            End Get
            Set(ByVal value As Double)
                Me("tc_rate") = value
            End Set
        End Property

        Public Property tc_item() As String
            Get
                Return CType(GetValue(Me, "tc_item"), String)
            End Get
            Set(ByVal value As String)
                Me("tc_item") = value
            End Set
        End Property

        ' A component code left NULL (as the back office's imports leave an unused one) reads as
        ' empty, which the tax code's readers take for no component.
        Public Property tc_code0() As String
            Get
                Return If(Me.Istc_code0Null, "", CType(Me("tc_code0"), String))
            End Get
            Set(ByVal value As String)
                Me("tc_code0") = value
            End Set
        End Property

        Public Property tc_code1() As String
            Get
                Return If(Me.Istc_code1Null, "", CType(Me("tc_code1"), String))
            End Get
            Set(ByVal value As String)
                Me("tc_code1") = value
            End Set
        End Property

        Public Property tc_code2() As String
            Get
                Return If(Me.Istc_code2Null, "", CType(Me("tc_code2"), String))
            End Get
            Set(ByVal value As String)
                Me("tc_code2") = value
            End Set
        End Property

        Public Property tc_code3() As String
            Get
                Return If(Me.Istc_code3Null, "", CType(Me("tc_code3"), String))
            End Get
            Set(ByVal value As String)
                Me("tc_code3") = value
            End Set
        End Property

        Public Property tc_code4() As String
            Get
                Return If(Me.Istc_code4Null, "", CType(Me("tc_code4"), String))
            End Get
            Set(ByVal value As String)
                Me("tc_code4") = value
            End Set
        End Property

        Public Property tc_code5() As String
            Get
                Return If(Me.Istc_code5Null, "", CType(Me("tc_code5"), String))
            End Get
            Set(ByVal value As String)
                Me("tc_code5") = value
            End Set
        End Property

        Public Property tc_code6() As String
            Get
                Return If(Me.Istc_code6Null, "", CType(Me("tc_code6"), String))
            End Get
            Set(ByVal value As String)
                Me("tc_code6") = value
            End Set
        End Property

        Public Property tc_code7() As String
            Get
                Return If(Me.Istc_code7Null, "", CType(Me("tc_code7"), String))
            End Get
            Set(ByVal value As String)
                Me("tc_code7") = value
            End Set
        End Property

        Public Property tc_code8() As String
            Get
                Return If(Me.Istc_code8Null, "", CType(Me("tc_code8"), String))
            End Get
            Set(ByVal value As String)
                Me("tc_code8") = value
            End Set
        End Property

        Public Property tc_code9() As String
            Get
                Return If(Me.Istc_code9Null, "", CType(Me("tc_code9"), String))
            End Get
            Set(ByVal value As String)
                Me("tc_code9") = value
            End Set
        End Property

        Public Function Istc_itemNull() As Boolean
            Return Me.IsNull("tc_item")
        End Function

        Public Function Istc_code0Null() As Boolean
            Return Me.IsNull("tc_code0")
        End Function

        Public Function Istc_code1Null() As Boolean
            Return Me.IsNull("tc_code1")
        End Function

        Public Function Istc_code2Null() As Boolean
            Return Me.IsNull("tc_code2")
        End Function

        Public Function Istc_code3Null() As Boolean
            Return Me.IsNull("tc_code3")
        End Function

        Public Function Istc_code4Null() As Boolean
            Return Me.IsNull("tc_code4")
        End Function

        Public Function Istc_code5Null() As Boolean
            Return Me.IsNull("tc_code5")
        End Function

        Public Function Istc_code6Null() As Boolean
            Return Me.IsNull("tc_code6")
        End Function

        Public Function Istc_code7Null() As Boolean
            Return Me.IsNull("tc_code7")
        End Function

        Public Function Istc_code8Null() As Boolean
            Return Me.IsNull("tc_code8")
        End Function

        Public Function Istc_code9Null() As Boolean
            Return Me.IsNull("tc_code9")
        End Function
    End Class

    Partial Public Class term_codesDataTable
        Inherits Global.System.Data.TypedTableBase(Of term_codesRow)

        Public Sub New()
            Me.TableName = "term_codes"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New term_codesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(term_codesRow)
        End Function

        Private Sub InitClass()
            Me.Columns.Add("tc_code", GetType(Integer))
            Me.Columns.Add("tc_desc", GetType(String))
            Me.Columns.Add("tc_type", GetType(String))
            Me.Columns.Add("tc_term", GetType(Integer))
            Me.Columns.Add("tc_fixed", GetType(Integer))
            Me.PrimaryKey = New Global.System.Data.DataColumn() {Me.Columns("tc_code")}
        End Sub
    End Class

    Partial Public Class term_codesRow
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

        Public Property tc_type() As String
            Get
                Return CType(GetValue(Me, "tc_type"), String)
            End Get
            Set(ByVal value As String)
                Me("tc_type") = value
            End Set
        End Property

        Public Property tc_term() As Integer
            Get
                Return CType(GetValue(Me, "tc_term"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tc_term") = value
            End Set
        End Property

        Public Property tc_fixed() As Integer
            Get
                Return CType(GetValue(Me, "tc_fixed"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("tc_fixed") = value
            End Set
        End Property
    End Class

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
