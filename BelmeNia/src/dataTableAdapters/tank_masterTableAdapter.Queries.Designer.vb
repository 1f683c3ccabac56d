Option Strict Off
Option Explicit On

Namespace dataTableAdapters

    Partial Public Class tank_masterTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private _adapter As Global.System.Data.OleDb.OleDbDataAdapter
        Private _connection As Global.System.Data.OleDb.OleDbConnection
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
            Me._adapter = TableAdapterHelper.CreateAdapter(Me.Connection, New data.tank_masterDataTable(), True)
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As data.tank_masterDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function BillThru(ByVal tm_account As Integer, ByVal tm_tank As Integer) As Global.System.Nullable(Of Integer)
            Return TableAdapterHelper.ToNullable(Of Integer)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(1), tm_account, tm_tank)))
        End Function

        Public Overloads Overridable Function BillToAccount(ByVal tm_account As Integer, ByVal tm_tank As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(2), tm_account, tm_tank)), String)
        End Function

        Public Overloads Overridable Function BillToAcctNum(ByVal tm_account As Integer, ByVal tm_tank As Integer) As Global.System.Nullable(Of Integer)
            Return TableAdapterHelper.ToNullable(Of Integer)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(3), tm_account, tm_tank)))
        End Function

        Public Overloads Overridable Function DeleteAll() As Integer
            Return TableAdapterHelper.ExecuteNonQuery(Me.CommandCollection(4))
        End Function

        Public Overloads Overridable Function Fill_Account(ByVal dataTable As data.tank_masterDataTable, ByVal tm_account As Integer) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(5), tm_account)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Fill_Modified(ByVal dataTable As data.tank_masterDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(7)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Fill_SiteAddress(ByVal dataTable As data.tank_masterDataTable, ByVal tm_account As Integer, ByVal tm_tank As Integer) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(9), tm_account, tm_tank)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function PriceCode(ByVal tm_account As Integer, ByVal tm_tank As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(14), tm_account, tm_tank)), String)
        End Function

        Public Overloads Overridable Function PriceType(ByVal tm_account As Integer, ByVal tm_tank As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(15), tm_account, tm_tank)), String)
        End Function

        Public Overloads Overridable Function TankDescription(ByVal tm_account As Integer, ByVal tm_tank As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(16), tm_account, tm_tank)), String)
        End Function

        Public Overloads Overridable Function TankIns1(ByVal tm_account As Integer, ByVal tm_tank As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(17), tm_account, tm_tank)), String)
        End Function

        Public Overloads Overridable Function TankIns2(ByVal tm_account As Integer, ByVal tm_tank As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(18), tm_account, tm_tank)), String)
        End Function

        Public Overloads Overridable Function TankIns3(ByVal tm_account As Integer, ByVal tm_tank As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(19), tm_account, tm_tank)), String)
        End Function

        Public Overloads Overridable Function TankIns4(ByVal tm_account As Integer, ByVal tm_tank As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(20), tm_account, tm_tank)), String)
        End Function

        Public Overloads Overridable Function TankIns5(ByVal tm_account As Integer, ByVal tm_tank As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(21), tm_account, tm_tank)), String)
        End Function

        Public Overloads Overridable Function TankSerial(ByVal tm_account As Integer, ByVal tm_tank As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(23), tm_account, tm_tank)), String)
        End Function

        Public Overloads Overridable Function TaxCode(ByVal tm_account As Integer, ByVal tm_tank As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(24), tm_account, tm_tank)), String)
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As data.tank_masterDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
    End Class

End Namespace
