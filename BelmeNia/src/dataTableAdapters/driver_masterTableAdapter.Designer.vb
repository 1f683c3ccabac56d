Option Strict Off
Option Explicit On

Namespace dataTableAdapters

    Partial Public Class driver_masterTableAdapter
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
            Me._adapter = TableAdapterHelper.CreateAdapter(Me.Connection, New data.driver_masterDataTable())
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand() { _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT dm_name FROM driver_master WHERE (dm_driver = ?)", "dm_driver:Integer")}
        End Sub

        Public Overloads Overridable Function DriverName(ByVal dm_driver As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(0), dm_driver)), String)
        End Function
    End Class

End Namespace
