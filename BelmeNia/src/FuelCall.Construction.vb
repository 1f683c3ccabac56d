Imports MySql.Data.MySqlClient
Imports MySql.Data
Partial Public Class FuelCall
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim ds As New DataSet
    Dim dtTM As New DataTable
    Dim conn As New oConn
    ''' <summary>
    ''' The leading space lets this suffix be appended straight onto a query string.
    ''' </summary>
    Dim fetch As String = " FOR FETCH ONLY"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal, never from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
