Option Strict Off
Option Explicit On

Namespace dataTableAdapters

    Partial Public Class contract_masterTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private _adapter As Global.System.Data.OleDb.OleDbDataAdapter
        Private _connection As Global.System.Data.OleDb.OleDbConnection
        Private _commandCollection() As Global.System.Data.OleDb.OleDbCommand
        Private _clearBeforeFill As Boolean = True

        Protected Friend ReadOnly Property Adapter() As Global.System.Data.OleDb.OleDbDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter()
                End If
                Return Me._adapter
            End Get
        End Property

        Friend ReadOnly Property Connection() As Global.System.Data.OleDb.OleDbConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection()
                End If
                Return Me._connection
            End Get
        End Property

        Protected ReadOnly Property CommandCollection() As Global.System.Data.OleDb.OleDbCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection()
                End If
                Return Me._commandCollection
            End Get
        End Property

        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set(ByVal value As Boolean)
                Me._clearBeforeFill = value
            End Set
        End Property

        Private Sub InitConnection()
            Me._connection = New Global.System.Data.OleDb.OleDbConnection()
            Me._connection.ConnectionString = Global.BelmeNia.My.MySettings.Default.dataConnectionString
        End Sub

        Private Sub InitAdapter()
            Me._adapter = TableAdapterHelper.CreateAdapter(Me.Connection, New data.contract_masterDataTable())
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand() { _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM contract_master"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "DELETE FROM contract_master"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM contract_master WHERE (cm_account = ?) ORDER BY cm_contract, cm_seq", "cm_account:Integer"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM contract_master WHERE (cm_account = ?) AND (cm_contract = ?)", "cm_account:Integer cm_contract:Integer"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT cm_upr FROM contract_master WHERE (cm_contract = ?) AND (cm_account = ?) AND (cm_item = ?)", "cm_contract:Integer cm_account:Integer cm_item:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM contract_master WHERE (cm_account = ?) AND (cm_active <= ?) AND (cm_expires >= ?) ORDER BY cm_contract, cm_seq", "cm_account:Integer cm_active:Date cm_expires:Date")}
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As data.contract_masterDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function DeleteAll() As Integer
            Return TableAdapterHelper.ExecuteNonQuery(Me.CommandCollection(1))
        End Function

        Public Overloads Overridable Function Fill_Account(ByVal dataTable As data.contract_masterDataTable, ByVal cm_account As Integer) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(2), cm_account)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Fill_Account_Contract(ByVal dataTable As data.contract_masterDataTable, ByVal cm_account As Integer, ByVal cm_contract As Integer) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(3), cm_account, cm_contract)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Fill_ActiveDate(ByVal dataTable As data.contract_masterDataTable, ByVal cm_account As Integer, ByVal activeOn As Date) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(5), cm_account, activeOn, activeOn)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function MultiLineUPR(ByVal cm_contract As Integer, ByVal cm_account As Integer, ByVal cm_item As String) As Global.System.Nullable(Of Double)
            Return TableAdapterHelper.ToNullable(Of Double)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(4), cm_contract, cm_account, cm_item)))
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As data.contract_masterDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function

        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
    End Class

End Namespace
