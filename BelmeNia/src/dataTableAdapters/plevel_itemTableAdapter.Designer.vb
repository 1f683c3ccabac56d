Option Strict Off
Option Explicit On

Namespace dataTableAdapters

    Partial Public Class plevel_itemTableAdapter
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
            Me._adapter = TableAdapterHelper.CreateAdapter(Me.Connection, New data.plevel_itemDataTable())
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand() { _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM plevel_item"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "DELETE FROM plevel_item"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM plevel_item WHERE (pi_item = ?) AND (pi_loc = ?) ORDER BY pi_pricetype", "pi_item:WChar pi_loc:Integer"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM plevel_item WHERE (pi_item = ?) ORDER BY pi_pricetype, pi_loc", "pi_item:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT pi_percent FROM plevel_item WHERE (pi_pricetype = ?) AND (pi_loc = ?) AND (pi_item = ?)", "pi_pricetype:WChar pi_loc:Integer pi_item:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT pi_upr FROM plevel_item WHERE (pi_pricetype = ?) AND (pi_loc = ?) AND (pi_item = ?)", "pi_pricetype:WChar pi_loc:Integer pi_item:WChar")}
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As data.plevel_itemDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function DeleteAll() As Integer
            Return TableAdapterHelper.ExecuteNonQuery(Me.CommandCollection(1))
        End Function

        Public Overloads Overridable Function PriceLevels_ItemAndLocTable(ByVal dataTable As data.plevel_itemDataTable, ByVal pi_item As String, ByVal pi_loc As Integer) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(2), pi_item, pi_loc)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function PriceLevels_IL(ByVal pi_item As String) As data.plevel_itemDataTable
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(3), pi_item)
            Dim dataTable As data.plevel_itemDataTable = New data.plevel_itemDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function

        Public Overloads Overridable Function PercentMarkup(ByVal pi_pricetype As String, ByVal pi_loc As Integer, ByVal pi_item As String) As Global.System.Nullable(Of Double)
            Return TableAdapterHelper.ToNullable(Of Double)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(4), pi_pricetype, pi_loc, pi_item)))
        End Function

        Public Overloads Overridable Function UnitPrice(ByVal pi_pricetype As String, ByVal pi_loc As Integer, ByVal pi_item As String) As Global.System.Nullable(Of Double)
            Return TableAdapterHelper.ToNullable(Of Double)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(5), pi_pricetype, pi_loc, pi_item)))
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As data.plevel_itemDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
    End Class

End Namespace
