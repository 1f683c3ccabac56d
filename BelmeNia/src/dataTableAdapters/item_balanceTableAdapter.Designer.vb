Option Strict Off
Option Explicit On

Namespace dataTableAdapters

    Partial Public Class item_balanceTableAdapter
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
            Me._adapter = TableAdapterHelper.CreateAdapter(Me.Connection, New data.item_balanceDataTable())
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand() { _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM item_balance"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "DELETE FROM item_balance"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM item_balance WHERE (ib_item = ?) AND (ib_loc = ?)", "ib_item:WChar ib_loc:Integer"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT ib_discitem FROM item_balance WHERE (ib_item = ?) AND (ib_loc = ?)", "ib_item:WChar ib_loc:Integer"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT ib_cost FROM item_balance WHERE (ib_item = ?) AND (ib_loc = ?)", "ib_item:WChar ib_loc:Integer"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT COUNT(*) FROM item_balance WHERE (ib_item = ?)", "ib_item:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT ib_upr FROM item_balance WHERE (ib_item = ?) AND (ib_loc = ?)", "ib_item:WChar ib_loc:Integer"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT ib_taxcode FROM item_balance WHERE (ib_item = ?) AND (ib_loc = ?)", "ib_item:WChar ib_loc:Integer"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT ib_transferCost FROM item_balance WHERE (ib_item = ?) AND (ib_loc = ?)", "ib_item:WChar ib_loc:Integer")}
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As data.item_balanceDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function DeleteAll() As Integer
            Return TableAdapterHelper.ExecuteNonQuery(Me.CommandCollection(1))
        End Function

        Public Overloads Overridable Function Fill_Item_Loc(ByVal dataTable As data.item_balanceDataTable, ByVal ib_item As String, ByVal ib_loc As Integer) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(2), ib_item, ib_loc)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function DiscountItem(ByVal ib_item As String, ByVal ib_loc As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(3), ib_item, ib_loc)), String)
        End Function

        Public Overloads Overridable Function ItemCost(ByVal ib_item As String, ByVal ib_loc As Integer) As Global.System.Nullable(Of Double)
            Return TableAdapterHelper.ToNullable(Of Double)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(4), ib_item, ib_loc)))
        End Function

        Public Overloads Overridable Function ItemExists(ByVal ib_item As String) As Global.System.Nullable(Of Integer)
            Return TableAdapterHelper.ToNullable(Of Integer)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(5), ib_item)))
        End Function

        Public Overloads Overridable Function ItemPrice(ByVal ib_item As String, ByVal ib_loc As Integer) As Global.System.Nullable(Of Double)
            Return TableAdapterHelper.ToNullable(Of Double)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(6), ib_item, ib_loc)))
        End Function

        Public Overloads Overridable Function TaxCode(ByVal ib_item As String, ByVal ib_loc As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(7), ib_item, ib_loc)), String)
        End Function

        Public Overloads Overridable Function TransferCost(ByVal ib_item As String, ByVal ib_loc As Integer) As Global.System.Nullable(Of Double)
            Return TableAdapterHelper.ToNullable(Of Double)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(8), ib_item, ib_loc)))
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As data.item_balanceDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
    End Class

End Namespace
