''' <summary>
''' Lists one account's crop plans to blend from, and the stages of the plan picked. On Select the
''' plan is in PlanID and the stage, or "All Stages", in SelectedStage, and the dialog closes with
''' OK.
''' </summary>
Public Class Recommendations

    Private acct As Integer
    Private pid As Long
    Private stage As String

    ''' <summary>The account, of am_account's type, so the caller's account list can select it.</summary>
    Public Property Account() As Integer
        Get
            Return acct
        End Get
        Set(ByVal value As Integer)
            acct = value
        End Set
    End Property

    Public ReadOnly Property PlanID() As Long
        Get
            Return pid
        End Get
    End Property

    Public ReadOnly Property SelectedStage() As String
        Get
            Return stage
        End Get
    End Property

    Private Sub Recommendations_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Plan_masterTableAdapter.Fill_Account(Me.data.plan_master, acct)
            Me.Plan_masterBindingSource.Sort = "pm_year DESC, pm_pid DESC"
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The stage list holds "All Stages" and each stage the plan's lines name.
    ''' </summary>
    Private Sub DataGridPlans_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridPlans.SelectionChanged
        ComboStage.Items.Clear()
        ComboStage.Items.Add("All Stages")
        If DataGridPlans.SelectedRows.Count <> 0 Then
            Try
                Me.Plan_detailTableAdapter.Fill_Account_Plan(Me.data.plan_detail, acct, CInt(DataGridPlans.SelectedRows(0).Cells("pm_pid").Value))
                For Each r As data.plan_detailRow In Me.data.plan_detail.Rows
                    If r.pd_stage <> Nothing AndAlso Not ComboStage.Items.Contains(r.pd_stage) Then ComboStage.Items.Add(r.pd_stage)
                Next
            Catch ex As Exception
                Helpers.ShowEx(ex, False, Nothing)
            End Try
        End If
        ComboStage.SelectedIndex = 0
    End Sub

    Private Sub ButtonSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        SelectPlan()
    End Sub

    Private Sub DataGridPlans_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridPlans.CellDoubleClick
        If e.RowIndex >= 0 Then SelectPlan()
    End Sub

    Private Sub SelectPlan()
        If DataGridPlans.SelectedRows.Count = 0 Then Exit Sub
        pid = CLng(DataGridPlans.SelectedRows(0).Cells("pm_pid").Value)
        stage = ComboStage.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
