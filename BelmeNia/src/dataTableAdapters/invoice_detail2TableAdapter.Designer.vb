Option Strict Off
Option Explicit On

Namespace dataTableAdapters

    Partial Public Class invoice_detail2TableAdapter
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
            Me._adapter = TableAdapterHelper.CreateAdapter(Me.Connection, New data.invoice_detail2DataTable())
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand() { _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM invoice_detail2 WHERE (id_invoice = ?) AND (id_account = ?) AND (id_invdate = ?) AND (id_seq = ?)", "id_invoice:Integer id_account:Integer id_invdate:Date id_seq:Integer"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT id_beginningPercent FROM invoice_detail2 WHERE (id_invoice = ?) AND (id_account = ?) AND (id_invdate = ?) AND (id_seq = ?)", "id_invoice:Integer id_account:Integer id_invdate:Date id_seq:Integer"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT id_priceLevel FROM invoice_detail2 WHERE (id_invoice = ?) AND (id_account = ?) AND (id_invdate = ?) AND (id_seq = ?)", "id_invoice:Integer id_account:Integer id_invdate:Date id_seq:Integer")}
        End Sub

        Public Overloads Overridable Function Fill_invoice_cust_invDate_seq(ByVal dataTable As data.invoice_detail2DataTable, ByVal id_invoice As Integer, ByVal id_account As Integer, ByVal id_invdate As Date, ByVal id_seq As Integer) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(0), id_invoice, id_account, id_invdate, id_seq)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function BeginningPercent(ByVal id_invoice As Integer, ByVal id_account As Integer, ByVal id_invdate As Date, ByVal id_seq As Integer) As Object
            Return TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(1), id_invoice, id_account, id_invdate, id_seq))
        End Function

        Public Overloads Overridable Function Pricelevel_Invoice_Account_Date_Seq(ByVal id_invoice As Integer, ByVal id_account As Integer, ByVal id_invdate As Date, ByVal id_seq As Integer) As String
            Return CType(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(2), id_invoice, id_account, id_invdate, id_seq)), String)
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As data.invoice_detail2DataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function

        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
    End Class

End Namespace
