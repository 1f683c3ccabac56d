Option Strict Off
Option Explicit On

Namespace dataTableAdapters

    Partial Public Class invoice_headerTableAdapter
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
            Me._adapter = TableAdapterHelper.CreateAdapter(Me.Connection, New data.invoice_headerDataTable())
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand() { _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM invoice_header"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "DELETE FROM invoice_header"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM invoice_header WHERE (ih_invdate = ?)", "ih_invdate:Date"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM invoice_header WHERE (ih_driver = ?) AND (ih_invdate = ?)", "ih_driver:Integer ih_invdate:Date"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM invoice_header WHERE (ih_invoice = ?) AND (ih_account = ?) AND (ih_invdate = ?)", "ih_invoice:Integer ih_account:Integer ih_invdate:Date"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM invoice_header WHERE (ih_modified = 1)"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM invoice_header WHERE (ih_modified = 1) AND (ih_invdate = ?)", "ih_invdate:Date"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT * FROM invoice_header WHERE (ih_modified = 1) AND (ih_invdate >= ?)", "ih_invdate:Date"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT ih_pulled FROM invoice_header WHERE (ih_invoice = ?) AND (ih_account = ?) AND (ih_invdate = ?)", "ih_invoice:Integer ih_account:Integer ih_invdate:Date"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT MAX(ih_invoice) FROM invoice_header"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT COUNT(*) FROM invoice_header WHERE (ih_invdate = ?) AND (ih_status <> 9)", "ih_invdate:Date"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "SELECT COUNT(*) FROM invoice_header WHERE (ih_invdate = ?) AND (ih_status = 9)", "ih_invdate:Date"), _
                TableAdapterHelper.CreateCommand(Me.Connection, "UPDATE invoice_header SET ih_status = 9, ih_modified = 1 WHERE (ih_invoice = ?) AND (ih_account = ?) AND (ih_invdate = ?)", "ih_invoice:Integer ih_account:Integer ih_invdate:Date")}
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As data.invoice_headerDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function DeleteAll() As Integer
            Return TableAdapterHelper.ExecuteNonQuery(Me.CommandCollection(1))
        End Function

        Public Overloads Overridable Function Fill_Date(ByVal dataTable As data.invoice_headerDataTable, ByVal ih_invdate As Date) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(2), ih_invdate)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Fill_Date_Driver(ByVal dataTable As data.invoice_headerDataTable, ByVal ih_driver As Integer, ByVal ih_invdate As Date) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(3), ih_driver, ih_invdate)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Fill_Invoice_Account_Date(ByVal dataTable As data.invoice_headerDataTable, ByVal ih_invoice As Integer, ByVal ih_account As Integer, ByVal ih_invdate As Date) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(4), ih_invoice, ih_account, ih_invdate)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Fill_Modified(ByVal dataTable As data.invoice_headerDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(5)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Fill_Modified_Date(ByVal dataTable As data.invoice_headerDataTable, ByVal ih_invdate As Date) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(6), ih_invdate)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function Fill_Modified_DateSince(ByVal dataTable As data.invoice_headerDataTable, ByVal ih_invdate As Date) As Integer
            Me.Adapter.SelectCommand = TableAdapterHelper.SetValues(Me.CommandCollection(7), ih_invdate)
            If (Me.ClearBeforeFill = True) Then
                dataTable.Clear()
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overloads Overridable Function DriverPulled_Invoice_Account_Date(ByVal ih_invoice As Integer, ByVal ih_account As Integer, ByVal ih_invdate As Date) As Object
            Return TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(8), ih_invoice, ih_account, ih_invdate))
        End Function

        Public Overloads Overridable Function MaxInvoice() As Object
            Return TableAdapterHelper.ExecuteScalar(Me.CommandCollection(9))
        End Function

        Public Overloads Overridable Function NonVoidInvoices(ByVal ih_invdate As Date) As Object
            Return TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(10), ih_invdate))
        End Function

        Public Overloads Overridable Function VoidInvoices(ByVal ih_invdate As Date) As Object
            Return TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(11), ih_invdate))
        End Function

        Public Overloads Overridable Function VoidTicket_Inv_Acct_Date(ByVal ih_invoice As Integer, ByVal ih_account As Integer, ByVal ih_invdate As Date) As Integer
            Return TableAdapterHelper.ExecuteNonQuery(TableAdapterHelper.SetValues(Me.CommandCollection(12), ih_invoice, ih_account, ih_invdate))
        End Function

        Public Overloads Overridable Function Update(ByVal dataTable As data.invoice_headerDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function

        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
    End Class

End Namespace
