''' <summary>
''' The tank lookup as the call and invoicing screens open it: the tank chosen in LookupByTank,
''' its account and the account it is billed to. The account and tank are of the types the
''' screens' account and tank lists hold, so the lists can select them.
''' </summary>
Public Class LookupByTankTo
    Inherits LookupByTank

    Public ReadOnly Property AcctNumber() As Integer
        Get
            Return CInt(acct)
        End Get
    End Property

    Public ReadOnly Property TankNumber() As Integer
        Get
            Return CInt(tank)
        End Get
    End Property

    Public ReadOnly Property BillToNumber() As Long
        Get
            For Each r As DataRow In DataSet.Tables("tanks").Rows
                If r("account") = acct And r("tankserial") = tank Then Return r("billto")
            Next
            Return 0
        End Get
    End Property

    Private Sub LookupByTankTo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = "Lookup By Tank"
    End Sub

End Class
