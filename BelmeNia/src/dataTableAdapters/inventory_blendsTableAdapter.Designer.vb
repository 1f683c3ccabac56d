Option Strict Off
Option Explicit On

Namespace dataTableAdapters

    Partial Public Class inventory_blendsTableAdapter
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
            Me._adapter = TableAdapterHelper.CreateAdapter(Me.Connection, New data.inventory_blendsDataTable())
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand() { _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM inventory_blends"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "DELETE FROM inventory_blends"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM inventory_blends WHERE (ib_blend = ?) ORDER BY ib_seq", "ib_blend:WChar")}
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As data.inventory_blendsDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function DeleteAll() As Integer
            Return TableAdapterHelper.ExecuteNonQuery(Me.CommandCollection(1))
        End Function

        Public Overloads Overridable Function Fill_Blend(ByVal dataTable As data.inventory_blendsDataTable, ByVal ib_blend As String) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(2), ib_blend)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As data.inventory_blendsDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
    End Class

End Namespace
