''' <summary>
''' Asks for the date the dispatcher schedules the chosen calls for; today to start with.
''' </summary>
Public Class ScheduleCall

    Public ReadOnly Property ScheduleDate() As Date
        Get
            Return DateSchedule.Value.Date
        End Get
    End Property

    Private Sub ScheduleCall_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DateSchedule.Value = Today
    End Sub

End Class
