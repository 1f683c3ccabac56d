' Collects the closing user, two comment texts and a numeric status from a dialog, exposing them
' through read-only properties once OK sets the dialog result. On load, the closing user box is
' prefilled from the saved user setting.
Option Strict On
Option Explicit On

Public Class CloseCall
    Private cu As String
    Private c1 As String
    Private c2 As String
    Private s As Integer

    Public ReadOnly Property ClosingUser As String
        Get
            Return cu
        End Get
    End Property
    Public ReadOnly Property Comment1 As String
        Get
            Return c1
        End Get
    End Property
    Public ReadOnly Property Comment2 As String
        Get
            Return c2
        End Get
    End Property
    Public ReadOnly Property Status As Integer
        Get
            Return s
        End Get
    End Property

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Try
            cu = TextClosedBy.Text
            c1 = TextComments1.Text
            c2 = TextComments2.Text
            ' Each checked radio button overwrites s, so if none is checked s keeps its earlier
            ' value, which is 0 on first use.
            If RadioDelivered.Checked Then
                s = 7
            End If
            If RadioInvoiced.Checked Then
                s = 8
            End If
            If RadioCanceled.Checked Then
                s = 9
            End If
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            ' An exception skips setting DialogResult, so the dialog stays open.
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub CloseCall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' VB string comparison treats Nothing as empty, so both cases skip the prefill.
        If My.Settings.user <> vbNullString Then
            TextClosedBy.Text = My.Settings.user.Trim
        End If
    End Sub
End Class
