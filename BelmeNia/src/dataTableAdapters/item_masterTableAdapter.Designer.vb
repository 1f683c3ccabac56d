Option Strict Off
Option Explicit On

Namespace dataTableAdapters

    Partial Public Class item_masterTableAdapter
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
            Me._adapter = TableAdapterHelper.CreateAdapter(Me.Connection, New data.item_masterDataTable())
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand() { _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM item_master ORDER BY im_display"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "DELETE FROM item_master"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM item_master WHERE (im_item = ?)", "im_item:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM item_master WHERE (im_service = 0) OR (im_service IS NULL) ORDER BY im_display"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM item_master WHERE (im_track = 1) ORDER BY im_display"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "DELETE FROM item_master WHERE (im_track <> 1) OR (im_track IS NULL)"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "UPDATE item_master SET im_favorite = 1 WHERE (im_item = ?)", "im_item:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "UPDATE item_master SET im_favorite = 0"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT im_epa FROM item_master WHERE (im_item = ?)", "im_item:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT im_desc FROM item_master, item_balance WHERE (im_item = ib_item) AND (im_item = ?) AND (ib_loc = ?)", "im_item:WChar ib_loc:Integer"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT im_desc FROM item_master WHERE (im_item = ?)", "im_item:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT COUNT(*) FROM item_master WHERE (im_item = ?)", "im_item:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT im_flc FROM item_master WHERE (im_item = ?)", "im_item:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT im_restricted FROM item_master WHERE (im_item = ?)", "im_item:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT im_salesgl FROM item_master WHERE (im_item = ?)", "im_item:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT im_service FROM item_master WHERE (im_item = ?)", "im_item:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT im_transfer FROM item_master WHERE (im_item = ?)", "im_item:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT im_manualitem FROM item_master WHERE (im_item = ?)", "im_item:WChar")}
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As data.item_masterDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function DeleteAll() As Integer
            Return TableAdapterHelper.ExecuteNonQuery(Me.CommandCollection(1))
        End Function

        Public Overloads Overridable Function Fill_item(ByVal dataTable As data.item_masterDataTable, ByVal im_item As String) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(2), im_item)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Fill_NonService(ByVal dataTable As data.item_masterDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(3)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Fill_TrackedItems(ByVal dataTable As data.item_masterDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(4)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function DeleteNonTrackedItems() As Integer
            Return TableAdapterHelper.ExecuteNonQuery(Me.CommandCollection(5))
        End Function

        Public Overloads Overridable Function SetFavorite(ByVal im_item As String) As Integer
            Return TableAdapterHelper.ExecuteNonQuery(TableAdapterHelper.SetValues(Me.CommandCollection(6), im_item))
        End Function

        Public Overloads Overridable Function UnfavoriteAll() As Integer
            Return TableAdapterHelper.ExecuteNonQuery(Me.CommandCollection(7))
        End Function

        Public Overloads Overridable Function EPANumber(ByVal im_item As String) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(8), im_item)), String)
        End Function

        Public Overloads Overridable Function ItemDescLocation(ByVal im_item As String, ByVal ib_loc As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(9), im_item, ib_loc)), String)
        End Function

        Public Overloads Overridable Function ItemDescription(ByVal im_item As String) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(10), im_item)), String)
        End Function

        Public Overloads Overridable Function ItemExists(ByVal im_item As String) As Global.System.Nullable(Of Integer)
            Return TableAdapterHelper.ToNullable(Of Integer)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(11), im_item)))
        End Function

        Public Overloads Overridable Function ItemFLC(ByVal im_item As String) As Global.System.Nullable(Of Integer)
            Return TableAdapterHelper.ToNullable(Of Integer)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(12), im_item)))
        End Function

        Public Overloads Overridable Function RestrictedUse(ByVal im_item As String) As Global.System.Nullable(Of Integer)
            Return TableAdapterHelper.ToNullable(Of Integer)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(13), im_item)))
        End Function

        Public Overloads Overridable Function SalesGL(ByVal im_item As String) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(14), im_item)), String)
        End Function

        Public Overloads Overridable Function ServiceCode(ByVal im_item As String) As Global.System.Nullable(Of Integer)
            Return TableAdapterHelper.ToNullable(Of Integer)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(15), im_item)))
        End Function

        Public Overloads Overridable Function TransferItem(ByVal im_item As String) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(16), im_item)), String)
        End Function

        Public Overloads Overridable Function isManualItem(ByVal im_item As String) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(17), im_item)), String)
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As data.item_masterDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
    End Class

End Namespace
