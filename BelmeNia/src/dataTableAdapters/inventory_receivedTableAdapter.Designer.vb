Option Strict Off
Option Explicit On

Namespace dataTableAdapters

    Partial Public Class inventory_receivedTableAdapter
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
            Me._adapter = TableAdapterHelper.CreateAdapter(Me.Connection, New data.inventory_receivedDataTable())
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand() { _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM inventory_received"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "DELETE FROM inventory_received"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM inventory_received WHERE (ir_date = ?) AND (ir_transaction = ?) ORDER BY ir_seq", "ir_date:Date ir_transaction:Integer"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT MAX(ir_transaction) FROM inventory_received WHERE (ir_date = ?)", "ir_date:Date"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT SUM(ir_qty) FROM inventory_received WHERE (ir_date >= ?) AND (ir_item = ?) AND (ir_qty > 0)", "ir_date:Date ir_item:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT 0 - SUM(ir_qty) FROM inventory_received WHERE (ir_date >= ?) AND (ir_item = ?) AND (ir_qty < 0)", "ir_date:Date ir_item:WChar")}
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As data.inventory_receivedDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function DeleteAll() As Integer
            Return TableAdapterHelper.ExecuteNonQuery(Me.CommandCollection(1))
        End Function

        Public Overloads Overridable Function Fill_Date_Tran(ByVal dataTable As data.inventory_receivedDataTable, ByVal ir_date As Date, ByVal ir_transaction As Integer) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(2), ir_date, ir_transaction)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function MaxTransaction(ByVal ir_date As Date) As Global.System.Nullable(Of Integer)
            Return TableAdapterHelper.ToNullable(Of Integer)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(3), ir_date)))
        End Function

        Public Overloads Overridable Function SumReceived(ByVal ir_date As Date, ByVal ir_item As String) As Global.System.Nullable(Of Double)
            Return TableAdapterHelper.ToNullable(Of Double)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(4), ir_date, ir_item)))
        End Function

        Public Overloads Overridable Function SumUnloaded(ByVal ir_date As Date, ByVal ir_item As String) As Global.System.Nullable(Of Double)
            Return TableAdapterHelper.ToNullable(Of Double)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(5), ir_date, ir_item)))
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As data.inventory_receivedDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
    End Class

End Namespace
