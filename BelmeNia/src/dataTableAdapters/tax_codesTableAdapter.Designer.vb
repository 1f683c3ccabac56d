Option Strict Off
Option Explicit On

Namespace dataTableAdapters

    Partial Public Class tax_codesTableAdapter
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
            Me._adapter = TableAdapterHelper.CreateAdapter(Me.Connection, New data.tax_codesDataTable())
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand() { _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM tax_codes"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "DELETE FROM tax_codes"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM tax_codes WHERE (tc_loc = ?)", "tc_loc:Integer"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT COUNT(*) FROM tax_codes WHERE (tc_code = ?) AND (tc_loc = ?)", "tc_code:WChar tc_loc:Integer"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT tc_code FROM tax_codes WHERE (tc_item = ?) AND (tc_loc = ?)", "tc_item:WChar tc_loc:Integer"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT tc_type FROM tax_codes WHERE (tc_code = ?)", "tc_code:WChar"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT tc_desc FROM tax_codes WHERE (tc_code = ?) AND (tc_loc = ?)", "tc_code:WChar tc_loc:Integer")}
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As data.tax_codesDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function DeleteAll() As Integer
            Return TableAdapterHelper.ExecuteNonQuery(Me.CommandCollection(1))
        End Function

        Public Overloads Overridable Function Fill_LocationOnlySales(ByVal dataTable As data.tax_codesDataTable, ByVal tc_loc As Integer) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(2), tc_loc)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function CountCodeLoc(ByVal tc_code As String, ByVal tc_loc As Integer) As Global.System.Nullable(Of Integer)
            Return TableAdapterHelper.ToNullable(Of Integer)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(3), tc_code, tc_loc)))
        End Function

        Public Overloads Overridable Function TaxCode(ByVal tc_item As String, ByVal tc_loc As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(4), tc_item, tc_loc)), String)
        End Function

        Public Overloads Overridable Function TaxCodeType(ByVal tc_code As String) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(5), tc_code)), String)
        End Function

        Public Overloads Overridable Function TaxDescription(ByVal tc_code As String, ByVal tc_loc As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(6), tc_code, tc_loc)), String)
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As data.tax_codesDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
    End Class

End Namespace
