Option Strict Off
Option Explicit On

Namespace dataTableAdapters

    Partial Public Class fuel_callsTableAdapter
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
            Me._adapter = TableAdapterHelper.CreateAdapter(Me.Connection, New data.fuel_callsDataTable(), True, "fc_bigComment fc_commentBack")
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As data.fuel_callsDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function FillClosedCalls(ByVal dataTable As data.fuel_callsDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(6)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Fill_Modified(ByVal dataTable As data.fuel_callsDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(7)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Fill_One_Call(ByVal dataTable As data.fuel_callsDataTable, ByVal fc_account As Integer, ByVal fc_tank As Integer, ByVal fc_date As Integer, ByVal fc_time As Integer) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(8), fc_account, fc_tank, fc_date, fc_time)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Fill_OpenCalls_Driver(ByVal dataTable As data.fuel_callsDataTable, ByVal fc_driver As Integer) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(9), fc_driver)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function FillMapFilter(ByVal dataTable As data.fuel_callsDataTable, ByVal fc_driver As Integer) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(14), fc_driver)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function FillMapFilterNoDriver(ByVal dataTable As data.fuel_callsDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(15)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function FillMapFilterOpenCallsDriver(ByVal dataTable As data.fuel_callsDataTable, ByVal fc_driver As Integer) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(16), fc_driver)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function FillOpenCalls(ByVal dataTable As data.fuel_callsDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(17)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As data.fuel_callsDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function

        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
    End Class

End Namespace
