''' <summary>
''' Dialog that collects a date and a location for scheduling a blend. The caller must assign
''' Locations before showing it; that binds the combo to lc_loc values shown as lc_desc text and
''' selects the first row. OK copies the picked date and location value into ScheduleDate and
''' ScheduledLoc and closes with OK, while Cancel closes without touching them. On load the form
''' opens at the mouse pointer, and any error there goes to ShowEx.
''' </summary>
Public Class BlendScheduler

    Private sd As Date
    Private lc As Integer

    Public ReadOnly Property ScheduleDate As Date
        Get
            Return sd
        End Get
    End Property

    Public ReadOnly Property ScheduledLoc As Integer
        Get
            Return lc
        End Get
    End Property

    Public WriteOnly Property Locations As DataTable
        Set(value As DataTable)
            Me.ComboLocation.DataSource = value
            Me.ComboLocation.ValueMember = "lc_loc"
            Me.ComboLocation.DisplayMember = "lc_desc"
            Me.ComboLocation.SelectedIndex = 0
        End Set
    End Property

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        sd = Me.DateTime.Value
        lc = CInt(Me.ComboLocation.SelectedValue)

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BlendScheduler_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Location = New Point(Control.MousePosition.X, Control.MousePosition.Y)
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
End Class
