''' <summary>
''' Builds a snapshot of one item's inventory figures when constructed, and the four read-only
''' properties only return what the constructor stored. The stored balance is read first, then
''' receipts, unloads and deliveries are summed from the last end-of-day date onward. When the
''' InventoryTransferItems setting is on, deliveries are summed under the item's transfer item from
''' the item master rather than the item itself. A failure is passed to Helpers.ShowEx and not
''' rethrown, so the object still exists with zeros for anything not yet fetched, and every adapter
''' is disposed either way.
''' </summary>
Public Class EnergyItemInv

    Private invI As Double
    Private invO As Double
    Private invD As Double
    Private invB As Double

    Public ReadOnly Property InvBalance As Double
        Get
            Return invB
        End Get
    End Property
    Public ReadOnly Property InvDeliveries As Double
        Get
            Return invD
        End Get
    End Property
    Public ReadOnly Property InvReceived As Double
        Get
            Return invI
        End Get
    End Property
    Public ReadOnly Property InvUnloaded As Double
        Get
            Return invO
        End Get
    End Property

    Public Sub New(ByVal item As String, ByVal idate As Date)
        Dim STAD As New dataTableAdapters.invoice_detailTableAdapter
        Dim IRTA As New dataTableAdapters.inventory_receivedTableAdapter
        Dim BTA As New dataTableAdapters.inventory_balanceTableAdapter
        Dim PTA As New dataTableAdapters.item_balanceTableAdapter
        Dim IMTA As New dataTableAdapters.item_masterTableAdapter
        Dim PT As New data.item_balanceDataTable
        Dim PR As data.item_balanceRow
        Try
            ' Each total starts at zero, so a query that returns no value or fails leaves that
            ' figure at zero.
            invO = 0
            invI = 0
            invD = 0
            invB = 0
            Dim beginbalancedate As Date
            Dim transferItem As String = Nothing
            If My.Settings.InventoryTransferItems Then
                transferItem = IMTA.TransferItem(item)
                ' A missing transfer item becomes an empty string, which is what the delivery
                ' query then receives.
                If IsNothing(transferItem) Then transferItem = ""
            End If

            If BTA.InventoryBalance(item).HasValue Then
                invB = BTA.InventoryBalance(item).Value
            Else
                invB = 0
            End If

            If (BTA.LastEndOfDay.HasValue) Then
                beginbalancedate = BTA.LastEndOfDay.Value
            Else
                ' a date before all listing to pickup opening Balance
                beginbalancedate = CDate(String.Format("1/1/{0}", Date.Now.Year))
            End If
            If IRTA.SumReceived(beginbalancedate, item).HasValue Then
                invI = IRTA.SumReceived(beginbalancedate, item).Value
            End If
            If IRTA.SumUnloaded(beginbalancedate, item).HasValue Then
                invO = IRTA.SumUnloaded(beginbalancedate, item).Value
            End If
            ' Receipts and unloads always use the item itself; only the delivery sum switches
            ' keys.
            If Not My.Settings.InventoryTransferItems Then
                If STAD.SumQtySinceEOD(beginbalancedate, item).HasValue Then
                    invD = STAD.SumQtySinceEOD(beginbalancedate, item).Value
                End If
            Else
                If STAD.SumQtySinceEODTransferItem(beginbalancedate, transferItem).HasValue Then
                    invD = STAD.SumQtySinceEODTransferItem(beginbalancedate, transferItem).Value
                End If
            End If

        Catch ex As Exception
            ' The error is not rethrown, so callers cannot tell a failed load from genuine zero
            ' totals.
            Helpers.ShowEx(ex, False, Nothing)
        Finally
            PR = Nothing

            PT.Dispose()
            STAD.Dispose()
            IRTA.Dispose()
            BTA.Dispose()
            PTA.Dispose()
            IMTA.Dispose()
        End Try
    End Sub

End Class
