Option Strict Off
Option Explicit On

' The typed dataset of the local database (data.mdb): the tables the screens fill, read and
' update through the TableAdapters in dataTableAdapters. Its schema is data.sql.
Partial Public Class data
    Inherits Global.System.Data.DataSet

    Private tableaccount_exempt As account_exemptDataTable
    Private tableaccount_master As account_masterDataTable
    Private tableappliance_master As appliance_masterDataTable
    Private tableblend_detail As blend_detailDataTable
    Private tablecontract_master As contract_masterDataTable
    Private tablecrop_master As crop_masterDataTable
    Private tablediscount_codes As discount_codesDataTable
    Private tablediscount_lines As discount_linesDataTable
    Private tableDisplay_Accounts As Display_AccountsDataTable
    Private tablefarm_master As farm_masterDataTable
    Private tablefield_crops As field_cropsDataTable
    Private tablefield_master As field_masterDataTable
    Private tableformula_detail As formula_detailDataTable
    Private tableformula_master As formula_masterDataTable
    Private tablefuel_calls As fuel_callsDataTable
    Private tableinventory_balance As inventory_balanceDataTable
    Private tableinventory_received As inventory_receivedDataTable
    Private tableinvoice_detail As invoice_detailDataTable
    Private tableinvoice_detail2 As invoice_detail2DataTable
    Private tableinvoice_header As invoice_headerDataTable
    Private tableinvoice_splits As invoice_splitsDataTable
    Private tableitem_balance As item_balanceDataTable
    Private tableitem_master As item_masterDataTable
    Private tableitem_source As item_sourceDataTable
    Private tablemachines As machinesDataTable
    Private tablemanure_detail As manure_detailDataTable
    Private tablemanure_master As manure_masterDataTable
    Private tableoperators As operatorsDataTable
    Private tablepay_types As pay_typesDataTable
    Private tableplan_detail As plan_detailDataTable
    Private tableplan_master As plan_masterDataTable
    Private tableplevel_master As plevel_masterDataTable
    Private tablesplits_master As splits_masterDataTable
    Private tablestarter_master As starter_masterDataTable
    Private tabletank_appliances As tank_appliancesDataTable
    Private tabletank_master As tank_masterDataTable
    Private tabletank_master2 As tank_master2DataTable
    Private tabletax_codes As tax_codesDataTable
    Private tableterm_codes As term_codesDataTable
    Private tabletran_codes As tran_codesDataTable
    Private tabletran_types As tran_typesDataTable
    Private tableunit_master As unit_masterDataTable

    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    Public ReadOnly Property account_exempt() As account_exemptDataTable
        Get
            Return Me.tableaccount_exempt
        End Get
    End Property

    Public ReadOnly Property account_master() As account_masterDataTable
        Get
            Return Me.tableaccount_master
        End Get
    End Property

    Public ReadOnly Property appliance_master() As appliance_masterDataTable
        Get
            Return Me.tableappliance_master
        End Get
    End Property

    Public ReadOnly Property blend_detail() As blend_detailDataTable
        Get
            Return Me.tableblend_detail
        End Get
    End Property

    Public ReadOnly Property contract_master() As contract_masterDataTable
        Get
            Return Me.tablecontract_master
        End Get
    End Property

    Public ReadOnly Property crop_master() As crop_masterDataTable
        Get
            Return Me.tablecrop_master
        End Get
    End Property

    Public ReadOnly Property discount_codes() As discount_codesDataTable
        Get
            Return Me.tablediscount_codes
        End Get
    End Property

    Public ReadOnly Property discount_lines() As discount_linesDataTable
        Get
            Return Me.tablediscount_lines
        End Get
    End Property

    Public ReadOnly Property Display_Accounts() As Display_AccountsDataTable
        Get
            Return Me.tableDisplay_Accounts
        End Get
    End Property

    Public ReadOnly Property farm_master() As farm_masterDataTable
        Get
            Return Me.tablefarm_master
        End Get
    End Property

    Public ReadOnly Property field_crops() As field_cropsDataTable
        Get
            Return Me.tablefield_crops
        End Get
    End Property

    Public ReadOnly Property field_master() As field_masterDataTable
        Get
            Return Me.tablefield_master
        End Get
    End Property

    Public ReadOnly Property formula_detail() As formula_detailDataTable
        Get
            Return Me.tableformula_detail
        End Get
    End Property

    Public ReadOnly Property formula_master() As formula_masterDataTable
        Get
            Return Me.tableformula_master
        End Get
    End Property

    Public ReadOnly Property fuel_calls() As fuel_callsDataTable
        Get
            Return Me.tablefuel_calls
        End Get
    End Property

    Public ReadOnly Property inventory_balance() As inventory_balanceDataTable
        Get
            Return Me.tableinventory_balance
        End Get
    End Property

    Public ReadOnly Property inventory_received() As inventory_receivedDataTable
        Get
            Return Me.tableinventory_received
        End Get
    End Property

    Public ReadOnly Property invoice_detail() As invoice_detailDataTable
        Get
            Return Me.tableinvoice_detail
        End Get
    End Property

    Public ReadOnly Property invoice_detail2() As invoice_detail2DataTable
        Get
            Return Me.tableinvoice_detail2
        End Get
    End Property

    Public ReadOnly Property invoice_header() As invoice_headerDataTable
        Get
            Return Me.tableinvoice_header
        End Get
    End Property

    Public ReadOnly Property invoice_splits() As invoice_splitsDataTable
        Get
            Return Me.tableinvoice_splits
        End Get
    End Property

    Public ReadOnly Property item_balance() As item_balanceDataTable
        Get
            Return Me.tableitem_balance
        End Get
    End Property

    Public ReadOnly Property item_master() As item_masterDataTable
        Get
            Return Me.tableitem_master
        End Get
    End Property

    Public ReadOnly Property item_source() As item_sourceDataTable
        Get
            Return Me.tableitem_source
        End Get
    End Property

    Public ReadOnly Property machines() As machinesDataTable
        Get
            Return Me.tablemachines
        End Get
    End Property

    Public ReadOnly Property manure_detail() As manure_detailDataTable
        Get
            Return Me.tablemanure_detail
        End Get
    End Property

    Public ReadOnly Property manure_master() As manure_masterDataTable
        Get
            Return Me.tablemanure_master
        End Get
    End Property

    Public ReadOnly Property operators() As operatorsDataTable
        Get
            Return Me.tableoperators
        End Get
    End Property

    Public ReadOnly Property pay_types() As pay_typesDataTable
        Get
            Return Me.tablepay_types
        End Get
    End Property

    Public ReadOnly Property plan_detail() As plan_detailDataTable
        Get
            Return Me.tableplan_detail
        End Get
    End Property

    Public ReadOnly Property plan_master() As plan_masterDataTable
        Get
            Return Me.tableplan_master
        End Get
    End Property

    Public ReadOnly Property plevel_master() As plevel_masterDataTable
        Get
            Return Me.tableplevel_master
        End Get
    End Property

    Public ReadOnly Property splits_master() As splits_masterDataTable
        Get
            Return Me.tablesplits_master
        End Get
    End Property

    Public ReadOnly Property starter_master() As starter_masterDataTable
        Get
            Return Me.tablestarter_master
        End Get
    End Property

    Public ReadOnly Property tank_appliances() As tank_appliancesDataTable
        Get
            Return Me.tabletank_appliances
        End Get
    End Property

    Public ReadOnly Property tank_master() As tank_masterDataTable
        Get
            Return Me.tabletank_master
        End Get
    End Property

    Public ReadOnly Property tank_master2() As tank_master2DataTable
        Get
            Return Me.tabletank_master2
        End Get
    End Property

    Public ReadOnly Property tax_codes() As tax_codesDataTable
        Get
            Return Me.tabletax_codes
        End Get
    End Property

    Public ReadOnly Property term_codes() As term_codesDataTable
        Get
            Return Me.tableterm_codes
        End Get
    End Property

    Public ReadOnly Property tran_codes() As tran_codesDataTable
        Get
            Return Me.tabletran_codes
        End Get
    End Property

    Public ReadOnly Property tran_types() As tran_typesDataTable
        Get
            Return Me.tabletran_types
        End Get
    End Property

    Public ReadOnly Property unit_master() As unit_masterDataTable
        Get
            Return Me.tableunit_master
        End Get
    End Property

    Private Sub InitClass()
        Me.DataSetName = "data"
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableaccount_exempt = New account_exemptDataTable()
        MyBase.Tables.Add(Me.tableaccount_exempt)
        Me.tableaccount_master = New account_masterDataTable()
        MyBase.Tables.Add(Me.tableaccount_master)
        Me.tableappliance_master = New appliance_masterDataTable()
        MyBase.Tables.Add(Me.tableappliance_master)
        Me.tableblend_detail = New blend_detailDataTable()
        MyBase.Tables.Add(Me.tableblend_detail)
        Me.tablecontract_master = New contract_masterDataTable()
        MyBase.Tables.Add(Me.tablecontract_master)
        Me.tablecrop_master = New crop_masterDataTable()
        MyBase.Tables.Add(Me.tablecrop_master)
        Me.tablediscount_codes = New discount_codesDataTable()
        MyBase.Tables.Add(Me.tablediscount_codes)
        Me.tablediscount_lines = New discount_linesDataTable()
        MyBase.Tables.Add(Me.tablediscount_lines)
        Me.tableDisplay_Accounts = New Display_AccountsDataTable()
        MyBase.Tables.Add(Me.tableDisplay_Accounts)
        Me.tablefarm_master = New farm_masterDataTable()
        MyBase.Tables.Add(Me.tablefarm_master)
        Me.tablefield_crops = New field_cropsDataTable()
        MyBase.Tables.Add(Me.tablefield_crops)
        Me.tablefield_master = New field_masterDataTable()
        MyBase.Tables.Add(Me.tablefield_master)
        Me.tableformula_detail = New formula_detailDataTable()
        MyBase.Tables.Add(Me.tableformula_detail)
        Me.tableformula_master = New formula_masterDataTable()
        MyBase.Tables.Add(Me.tableformula_master)
        Me.tablefuel_calls = New fuel_callsDataTable()
        MyBase.Tables.Add(Me.tablefuel_calls)
        Me.tableinventory_balance = New inventory_balanceDataTable()
        MyBase.Tables.Add(Me.tableinventory_balance)
        Me.tableinventory_received = New inventory_receivedDataTable()
        MyBase.Tables.Add(Me.tableinventory_received)
        Me.tableinvoice_detail = New invoice_detailDataTable()
        MyBase.Tables.Add(Me.tableinvoice_detail)
        Me.tableinvoice_detail2 = New invoice_detail2DataTable()
        MyBase.Tables.Add(Me.tableinvoice_detail2)
        Me.tableinvoice_header = New invoice_headerDataTable()
        MyBase.Tables.Add(Me.tableinvoice_header)
        Me.tableinvoice_splits = New invoice_splitsDataTable()
        MyBase.Tables.Add(Me.tableinvoice_splits)
        Me.tableitem_balance = New item_balanceDataTable()
        MyBase.Tables.Add(Me.tableitem_balance)
        Me.tableitem_master = New item_masterDataTable()
        MyBase.Tables.Add(Me.tableitem_master)
        Me.tableitem_source = New item_sourceDataTable()
        MyBase.Tables.Add(Me.tableitem_source)
        Me.tablemachines = New machinesDataTable()
        MyBase.Tables.Add(Me.tablemachines)
        Me.tablemanure_detail = New manure_detailDataTable()
        MyBase.Tables.Add(Me.tablemanure_detail)
        Me.tablemanure_master = New manure_masterDataTable()
        MyBase.Tables.Add(Me.tablemanure_master)
        Me.tableoperators = New operatorsDataTable()
        MyBase.Tables.Add(Me.tableoperators)
        Me.tablepay_types = New pay_typesDataTable()
        MyBase.Tables.Add(Me.tablepay_types)
        Me.tableplan_detail = New plan_detailDataTable()
        MyBase.Tables.Add(Me.tableplan_detail)
        Me.tableplan_master = New plan_masterDataTable()
        MyBase.Tables.Add(Me.tableplan_master)
        Me.tableplevel_master = New plevel_masterDataTable()
        MyBase.Tables.Add(Me.tableplevel_master)
        Me.tablesplits_master = New splits_masterDataTable()
        MyBase.Tables.Add(Me.tablesplits_master)
        Me.tablestarter_master = New starter_masterDataTable()
        MyBase.Tables.Add(Me.tablestarter_master)
        Me.tabletank_appliances = New tank_appliancesDataTable()
        MyBase.Tables.Add(Me.tabletank_appliances)
        Me.tabletank_master = New tank_masterDataTable()
        MyBase.Tables.Add(Me.tabletank_master)
        Me.tabletank_master2 = New tank_master2DataTable()
        MyBase.Tables.Add(Me.tabletank_master2)
        Me.tabletax_codes = New tax_codesDataTable()
        MyBase.Tables.Add(Me.tabletax_codes)
        Me.tableterm_codes = New term_codesDataTable()
        MyBase.Tables.Add(Me.tableterm_codes)
        Me.tabletran_codes = New tran_codesDataTable()
        MyBase.Tables.Add(Me.tabletran_codes)
        Me.tabletran_types = New tran_typesDataTable()
        MyBase.Tables.Add(Me.tabletran_types)
        Me.tableunit_master = New unit_masterDataTable()
        MyBase.Tables.Add(Me.tableunit_master)
    End Sub

    ' A typed column read as a value throws StrongTypingException when the column is DBNull.
    Friend Shared Function GetValue(ByVal row As Global.System.Data.DataRow, ByVal column As String) As Object
        Dim value As Object = row(column)
        If (value Is Global.System.DBNull.Value) Then
            Throw New Global.System.Data.StrongTypingException(String.Format("The value for column '{0}' in table '{1}' is DBNull.", column, row.Table.TableName), Nothing)
        End If
        Return value
    End Function
End Class

Namespace dataTableAdapters

    ' The commands every TableAdapter builds: its queries (Access SQL with ? parameters, bound by
    ' position) and the insert, update and delete commands its Update sends for a table.
    Friend NotInheritable Class TableAdapterHelper

        Private Sub New()
        End Sub

        ' parameters: "name:OleDbType name:OleDbType ...", in the order of the ? marks.
        Friend Shared Function CreateCommand(ByVal connection As Global.System.Data.OleDb.OleDbConnection, ByVal sql As String, Optional ByVal parameters As String = "") As Global.System.Data.OleDb.OleDbCommand
            Dim command As New Global.System.Data.OleDb.OleDbCommand()
            command.Connection = connection
            command.CommandText = sql
            command.CommandType = Global.System.Data.CommandType.Text
            For Each p As String In parameters.Split(New Char() {" "c}, Global.System.StringSplitOptions.RemoveEmptyEntries)
                Dim part() As String = p.Split(":"c)
                Dim type As Global.System.Data.OleDb.OleDbType = CType(Global.System.Enum.Parse(GetType(Global.System.Data.OleDb.OleDbType), part(1)), Global.System.Data.OleDb.OleDbType)
                command.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter(part(0), type, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), part(0), Global.System.Data.DataRowVersion.Current, False, Nothing))
            Next
            Return command
        End Function

        ' Sets the command's parameters in order; Nothing is sent as DBNull.
        Friend Shared Function SetValues(ByVal command As Global.System.Data.OleDb.OleDbCommand, ByVal ParamArray values() As Object) As Global.System.Data.OleDb.OleDbCommand
            For i As Integer = 0 To values.Length - 1
                If (values(i) Is Nothing) Then
                    command.Parameters(i).Value = Global.System.DBNull.Value
                Else
                    command.Parameters(i).Value = values(i)
                End If
            Next
            Return command
        End Function

        ' Runs the command, opening the connection only when it was closed. DBNull comes back as Nothing.
        Friend Shared Function ExecuteScalar(ByVal command As Global.System.Data.OleDb.OleDbCommand) As Object
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open) <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open()
            End If
            Dim returnValue As Object
            Try
                returnValue = command.ExecuteScalar()
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close()
                End If
            End Try
            If (returnValue Is Global.System.DBNull.Value) Then
                Return Nothing
            End If
            Return returnValue
        End Function

        Friend Shared Function ToNullable(Of T As Structure)(ByVal value As Object) As Global.System.Nullable(Of T)
            If (value Is Nothing) Then
                Return New Global.System.Nullable(Of T)()
            End If
            Return New Global.System.Nullable(Of T)(CType(Global.System.Convert.ChangeType(value, GetType(T)), T))
        End Function

        Friend Shared Function ExecuteNonQuery(ByVal command As Global.System.Data.OleDb.OleDbCommand) As Integer
            Dim previousConnectionState As Global.System.Data.ConnectionState = command.Connection.State
            If ((command.Connection.State And Global.System.Data.ConnectionState.Open) <> Global.System.Data.ConnectionState.Open) Then
                command.Connection.Open()
            End If
            Try
                Return command.ExecuteNonQuery()
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    command.Connection.Close()
                End If
            End Try
        End Function

        ' The adapter for a table: INSERT of every column; with a primary key, UPDATE and DELETE
        ' found by the key. With concurrency, every other column (memo columns aside) must also
        ' still hold its original value: ((? = 1 AND c IS NULL) OR (c = ?)), two parameters each.
        Friend Shared Function CreateAdapter(ByVal connection As Global.System.Data.OleDb.OleDbConnection, ByVal table As Global.System.Data.DataTable, Optional ByVal concurrency As Boolean = False, Optional ByVal memo As String = "") As Global.System.Data.OleDb.OleDbDataAdapter
            Dim adapter As New Global.System.Data.OleDb.OleDbDataAdapter()
            Dim columns As New Global.System.Collections.Generic.List(Of String)
            Dim marks As New Global.System.Collections.Generic.List(Of String)
            Dim sets As New Global.System.Collections.Generic.List(Of String)
            Dim where As New Global.System.Collections.Generic.List(Of String)
            Dim memos As New Global.System.Collections.Generic.List(Of String)(memo.Split(" "c))
            adapter.InsertCommand = CreateCommand(connection, "")
            adapter.UpdateCommand = CreateCommand(connection, "")
            adapter.DeleteCommand = CreateCommand(connection, "")
            For Each column As Global.System.Data.DataColumn In table.Columns
                columns.Add("[" & column.ColumnName & "]")
                marks.Add("?")
                sets.Add("[" & column.ColumnName & "] = ?")
                AddParameter(adapter.InsertCommand, column, "", Global.System.Data.DataRowVersion.Current, False)
                AddParameter(adapter.UpdateCommand, column, "", Global.System.Data.DataRowVersion.Current, False)
            Next
            For Each column As Global.System.Data.DataColumn In table.Columns
                If (Global.System.Array.IndexOf(table.PrimaryKey, column) >= 0) Then
                    where.Add("([" & column.ColumnName & "] = ?)")
                ElseIf (concurrency AndAlso Not memos.Contains(column.ColumnName)) Then
                    where.Add("((? = 1 AND [" & column.ColumnName & "] IS NULL) OR ([" & column.ColumnName & "] = ?))")
                    AddParameter(adapter.UpdateCommand, column, "IsNull_", Global.System.Data.DataRowVersion.Original, True)
                    AddParameter(adapter.DeleteCommand, column, "IsNull_", Global.System.Data.DataRowVersion.Original, True)
                Else
                    Continue For
                End If
                AddParameter(adapter.UpdateCommand, column, "Original_", Global.System.Data.DataRowVersion.Original, False)
                AddParameter(adapter.DeleteCommand, column, "Original_", Global.System.Data.DataRowVersion.Original, False)
            Next
            adapter.InsertCommand.CommandText = "INSERT INTO " & table.TableName & " (" & String.Join(", ", columns) & ") VALUES (" & String.Join(", ", marks) & ")"
            If (table.PrimaryKey.Length = 0) Then
                adapter.UpdateCommand = Nothing
                adapter.DeleteCommand = Nothing
            Else
                adapter.UpdateCommand.CommandText = "UPDATE " & table.TableName & " SET " & String.Join(", ", sets) & " WHERE (" & String.Join(" AND ", where) & ")"
                adapter.DeleteCommand.CommandText = "DELETE FROM " & table.TableName & " WHERE (" & String.Join(" AND ", where) & ")"
            End If
            Return adapter
        End Function

        Private Shared Sub AddParameter(ByVal command As Global.System.Data.OleDb.OleDbCommand, ByVal column As Global.System.Data.DataColumn, ByVal prefix As String, ByVal version As Global.System.Data.DataRowVersion, ByVal nullMapping As Boolean)
            Dim type As Global.System.Data.OleDb.OleDbType = Global.System.Data.OleDb.OleDbType.Integer
            If (nullMapping) Then
            ElseIf (column.DataType Is GetType(String)) Then
                type = Global.System.Data.OleDb.OleDbType.WChar
            ElseIf (column.DataType Is GetType(Date)) Then
                type = Global.System.Data.OleDb.OleDbType.Date
            ElseIf (column.DataType Is GetType(Double)) Then
                type = Global.System.Data.OleDb.OleDbType.Double
            ElseIf (column.DataType Is GetType(Decimal)) Then
                type = Global.System.Data.OleDb.OleDbType.Decimal
            ElseIf (column.DataType Is GetType(Boolean)) Then
                type = Global.System.Data.OleDb.OleDbType.Boolean
            ElseIf (column.DataType Is GetType(Long)) Then
                type = Global.System.Data.OleDb.OleDbType.BigInt
            End If
            command.Parameters.Add(New Global.System.Data.OleDb.OleDbParameter(prefix & column.ColumnName, type, 0, Global.System.Data.ParameterDirection.Input, CType(0, Byte), CType(0, Byte), column.ColumnName, version, nullMapping, Nothing))
        End Sub
    End Class

End Namespace
