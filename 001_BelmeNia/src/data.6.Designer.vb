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
            Me.Columns.Add("tm_full", GetType(Double))
            Me.Columns.Add("tm_pricecode", GetType(String))
            Me.Columns.Add("tm_billthru", GetType(Integer))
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
            Me.Columns.Add("tm_contract", GetType(Integer))
            Me.Columns.Add("tm_consumptive", GetType(Integer))
            Me.Columns.Add("tm_budg", GetType(String))
            Me.Columns.Add("tm_ctptype", GetType(String))
            Me.Columns.Add("tm_regdatem1", GetType(Date))
            Me.Columns.Add("tm_regdatem2", GetType(Date))
            Me.Columns.Add("tm_regdatem3", GetType(Date))
            Me.Columns.Add("tm_regdatem4", GetType(Date))
            Me.Columns.Add("tm_days1", GetType(Integer))
            Me.Columns.Add("tm_days2", GetType(Integer))
            Me.Columns.Add("tm_memo3", GetType(String))
            Me.Columns.Add("tm_sTank", GetType(String))
            Me.Columns.Add("tm_sGauge", GetType(String))
            Me.Columns.Add("tm_sPaint", GetType(String))
            Me.Columns.Add("tm_sFittings", GetType(String))
            Me.Columns.Add("tm_sLeak", GetType(String))
            Me.Columns.Add("tm_sPigtails", GetType(String))
            Me.Columns.Add("tm_sRelief", GetType(String))
            Me.Columns.Add("tm_sAnode", GetType(String))
            Me.Columns.Add("tm_termCode", GetType(Integer))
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

        Public Property tc_code0() As String
            Get
                Return CType(GetValue(Me, "tc_code0"), String)
            End Get
            Set(ByVal value As String)
                Me("tc_code0") = value
            End Set
        End Property

        Public Property tc_code1() As String
            Get
                Return CType(GetValue(Me, "tc_code1"), String)
            End Get
            Set(ByVal value As String)
                Me("tc_code1") = value
            End Set
        End Property

        Public Property tc_code2() As String
            Get
                Return CType(GetValue(Me, "tc_code2"), String)
            End Get
            Set(ByVal value As String)
                Me("tc_code2") = value
            End Set
        End Property

        Public Property tc_code3() As String
            Get
                Return CType(GetValue(Me, "tc_code3"), String)
            End Get
            Set(ByVal value As String)
                Me("tc_code3") = value
            End Set
        End Property

        Public Property tc_code4() As String
            Get
                Return CType(GetValue(Me, "tc_code4"), String)
            End Get
            Set(ByVal value As String)
                Me("tc_code4") = value
            End Set
        End Property

        Public Property tc_code5() As String
            Get
                Return CType(GetValue(Me, "tc_code5"), String)
            End Get
            Set(ByVal value As String)
                Me("tc_code5") = value
            End Set
        End Property

        Public Property tc_code6() As String
            Get
                Return CType(GetValue(Me, "tc_code6"), String)
            End Get
            Set(ByVal value As String)
                Me("tc_code6") = value
            End Set
        End Property

        Public Property tc_code7() As String
            Get
                Return CType(GetValue(Me, "tc_code7"), String)
            End Get
            Set(ByVal value As String)
                Me("tc_code7") = value
            End Set
        End Property

        Public Property tc_code8() As String
            Get
                Return CType(GetValue(Me, "tc_code8"), String)
            End Get
            Set(ByVal value As String)
                Me("tc_code8") = value
            End Set
        End Property

        Public Property tc_code9() As String
            Get
                Return CType(GetValue(Me, "tc_code9"), String)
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

End Class
