' Builds the FarmPlanning form's controls, holds two DataTables and a UnitConversion instance, and
' on disposal frees its components before the base form.
Partial Public Class FarmPlanning
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer

    Private f As New DataTable
    Private fM As New DataTable
    Dim uc As New UnitConversion

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are freed only on an explicit Dispose call, and only when a container exists.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
