Partial Public Class FuelDispatch
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim conn As New oConn
    Dim dtSM As New DataTable
    Dim debug As Boolean = True
    ''' <summary>
    ''' The leading space lets this suffix be appended straight onto query text to make the query
    ''' read-only.
    ''' </summary>
    Dim fetch As String = " FOR FETCH ONLY"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer adds no components, so check before
        ' disposing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
