''' <summary>
''' The expanded vehicle inspection: the questions in VehicleInspectionQuestions, the first 52
''' answered by a check and the last ten in words, saved in VehicleInspectionAnswers for today and
''' the truck.
''' </summary>
Public Class VehicleInspectionExpanded
    Private _caller As String

    Public WriteOnly Property Caller As String
        Set(value As String)
            _caller = value
        End Set
    End Property

    Private Sub VehicleInspectionExpanded_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim questions As New data.VehicleInspectionQuestionsDataTable
            Using ta As New dataTableAdapters.VehicleInspectionQuestionsTableAdapter
                ta.Fill(questions)
            End Using
            ' Only IDs 1 to 62 are loaded, sorted by ID. Each becomes a grid row with its ID, its
            ' question, an unticked OK and an empty answer.
            For Each q As data.VehicleInspectionQuestionsRow In questions.Select("ID >= 1 AND ID <= 62", "ID")
                ' Rows.Add returns the new row's index, which the next lines use to lock one cell
                ' of the pair.
                Dim i As Integer = DataGridQuestions.Rows.Add(q("ID"), q.Questions, False, "")
                ' The first 52 are answered by the check, the others in words.
                DataGridQuestions.Rows(i).Cells(ColumnOK.Index).ReadOnly = (q("ID") > 52)
                ' For ID 10, the answer cell is locked and the check is editable; for ID 55 it is
                ' the other way round.
                DataGridQuestions.Rows(i).Cells(ColumnAnswer.Index).ReadOnly = (q("ID") <= 52)
            Next
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        ' The odometer may be blank but not wrong: "" passes, "12a" is refused. The truck setting
        ' must always be numeric because it is stored as an integer.
        If Not IsNumeric(My.Settings.EnergyTruck) Or (TextOdometer.Text <> "" And Not IsNumeric(TextOdometer.Text)) Then
            MessageBox.Show("The truck and odometer must be numeric.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Try
            ' EndEdit commits a check or answer that is still being edited, so Check and Answer
            ' read what is on screen.
            DataGridQuestions.EndEdit()
            Dim odometer As Integer? = Nothing
            ' A blank odometer stays Nothing, and the Integer? passes a null to Insert.
            If TextOdometer.Text <> "" Then odometer = CInt(TextOdometer.Text)
            Dim remarks As String = TextRemarks.Text
            Using ta As New dataTableAdapters.VehicleInspectionAnswersTableAdapter
                ' Each save inserts a new row, so saving twice on one day stores two inspections.
                ' The arguments follow the columns: date, truck, driver, odometer, remarks, checks
                ' 1 to 52, answers 53 to 62, then the time saved.
                ta.Insert(Today, CInt(My.Settings.EnergyTruck), My.Settings.EnergyDriver, odometer, remarks, Check(1), Check(2), Check(3), Check(4), _
                          Check(5), Check(6), Check(7), Check(8), Check(9), Check(10), Check(11), Check(12), Check(13), Check(14), Check(15), _
                          Check(16), Check(17), Check(18), Check(19), Check(20), Check(21), Check(22), Check(23), Check(24), Check(25), Check(26), _
                          Check(27), Check(28), Check(29), Check(30), Check(31), Check(32), Check(33), Check(34), Check(35), Check(36), Check(37), _
                          Check(38), Check(39), Check(40), Check(41), Check(42), Check(43), Check(44), Check(45), Check(46), Check(47), Check(48), _
                          Check(49), Check(50), Check(51), Check(52), Answer(53), Answer(54), Answer(55), Answer(56), Answer(57), Answer(58), _
                          Answer(59), Answer(60), Answer(61), Answer(62), Now)
            End Using
            ' The form closes only after the insert succeeds; on an error it stays open.
            Me.Close()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Scans the grid for the row whose ID cell equals id. An ID that was not loaded, for example
    ''' one missing from the questions table, reads as False.
    ''' </summary>
    Private Function Check(id As Integer) As Boolean
        For Each r As DataGridViewRow In DataGridQuestions.Rows
            If r.Cells(ColumnID.Index).Value = id Then Return CBool(r.Cells(ColumnOK.Index).Value)
        Next
        Return False
    End Function

    ''' <summary>
    ''' Works like Check but reads the answer cell; an ID not in the grid gives an empty string.
    ''' </summary>
    Private Function Answer(id As Integer) As String
        For Each r As DataGridViewRow In DataGridQuestions.Rows
            If r.Cells(ColumnID.Index).Value = id Then Return CStr(r.Cells(ColumnAnswer.Index).Value)
        Next
        Return ""
    End Function

End Class
