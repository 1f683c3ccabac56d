Option Strict Off
Option Explicit On

Namespace dataTableAdapters

    Partial Public Class invoice_detailTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private _adapter As Global.System.Data.OleDb.OleDbDataAdapter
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

        Private Sub InitAdapter()
            Me._adapter = TableAdapterHelper.CreateAdapter(Me.Connection, New data.invoice_detailDataTable())
        End Sub

        Public Overloads Overridable Function DeleteAll() As Integer
            Return TableAdapterHelper.ExecuteNonQuery(Me.CommandCollection(1))
        End Function

        Public Overloads Overridable Function SumQtySinceEOD(ByVal id_idate As Date, ByVal id_item As String) As Global.System.Nullable(Of Double)
            Return TableAdapterHelper.ToNullable(Of Double)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(14), id_idate, id_item)))
        End Function

        Public Overloads Overridable Function SumQtySinceEODTransferItem(ByVal id_idate As Date, ByVal id_transferitem As String) As Global.System.Nullable(Of Double)
            Return TableAdapterHelper.ToNullable(Of Double)(TableAdapterHelper.ExecuteScalar(TableAdapterHelper.SetValues(Me.CommandCollection(15), id_idate, id_transferitem)))
        End Function

        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
    End Class

End Namespace
