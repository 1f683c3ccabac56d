Imports System.Data.OleDb

Partial Public Class FertilizerBlending
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim f As New DataTable
    Dim fM As New DataTable
    Dim uc As New UnitConversion

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit Dispose, not during finalization;
        ' components may be Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's own cleanup runs in both cases, after the owned components.
        MyBase.Dispose(disposing)
    End Sub
End Class 'FertilizerBlending
