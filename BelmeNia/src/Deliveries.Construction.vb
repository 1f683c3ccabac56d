' Declares the Deliveries form's per-instance state with defaults, builds its designer controls in
' the constructor, and on disposal frees the designer's component container before the base form
' cleans up.
Partial Public Class Deliveries
    Inherits System.Windows.Forms.Form

    Private conn As New oConn
    Private dtSM As New DataTable
    Private color As System.Drawing.Color = System.Drawing.Color.Black
    Private runoutColor As System.Drawing.Color = System.Drawing.Color.Red
    Private bleak As Boolean = False
    Private brunout As Boolean = False
    Private _columnChange As Boolean = False
    Private overrideCOD As Boolean = False
    Private _callMode As String = "U"
    Private isLoaded As Boolean = False
    Private sp As New PublicParms

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are freed only when disposing is true, so finalization skips them; the null
        ' check covers a form without a component container.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
