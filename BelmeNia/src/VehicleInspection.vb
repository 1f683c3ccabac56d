''' <summary>
''' The driver's daily vehicle inspection for the truck: the items found at fault are checked and
''' saved in truck_inspection for today, as the vehicle inspection report prints them.
''' </summary>
Public Class VehicleInspection
    ''' <summary>
    ''' Set through AlwaysUpperCase; when True, the save stores the remarks in upper case, and the
    ''' text box keeps what was typed.
    ''' </summary>
    Private _upperCase As Boolean
    Private _securityLevel As Integer
    Private _caller As String

    Public WriteOnly Property AlwaysUpperCase As Boolean
        Set(value As Boolean)
            _upperCase = value
        End Set
    End Property

    Public WriteOnly Property SetSecurityLevel As Integer
        Set(value As Integer)
            _securityLevel = value
        End Set
    End Property

    Public WriteOnly Property Caller As String
        Set(value As String)
            _caller = value
        End Set
    End Property

    ''' <summary>Shows today's inspection of the truck when one was saved before.</summary>
    Private Sub VehicleInspection_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Inspection fills a fresh table and returns today's row for the truck. It returns
            ' Nothing when the truck setting is not numeric or no inspection was saved today, and
            ' then the form opens with every box clear.
            Dim row As data.truck_inspectionRow = Inspection(New data.truck_inspectionDataTable)
            If row Is Nothing Then Exit Sub
            ' Boxes CheckItem01 to CheckItem37 pair with columns ti_item01 to ti_item37 by the
            ' same two-digit number; for example, i = 7 reads ti_item07 into CheckItem07.
            For i As Integer = 1 To 37
                Item(i).Checked = row("ti_item" & i.ToString("00"))
            Next
            CheckNoDefects.Checked = row.ti_defects
            CheckRepairs.Checked = row.ti_repairs
            TextOdometer.Text = row.ti_odometer
            TextRemarks.Text = row.ti_remarks
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        ' IsNumeric rejects blank text too, so an empty odometer stops the save here before any
        ' database work.
        If Not IsNumeric(TextOdometer.Text) Then
            MessageBox.Show("Odometer is required and must be numeric.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Try
            Dim table As New data.truck_inspectionDataTable
            ' Reusing today's row means a second save on the same day updates that row instead of
            ' adding another. The same table is what Update writes back below.
            Dim row As data.truck_inspectionRow = Inspection(table)
            If row Is Nothing Then
                ' Date and truck are set only on a new row, because they are the values Inspection
                ' looks the row up by; the driver, odometer and the rest are rewritten on every
                ' save.
                row = table.NewRow
                row.ti_date = Today
                row.ti_truck = CInt(My.Settings.EnergyTruck)
                table.Rows.Add(row)
            End If
            row.ti_driver = CInt(My.Settings.EnergyDriver)
            row.ti_odometer = CInt(TextOdometer.Text)
            row.ti_time = Now
            row.ti_defects = CheckNoDefects.Checked
            row.ti_repairs = CheckRepairs.Checked
            row.ti_remarks = If(_upperCase, UCase(TextRemarks.Text), TextRemarks.Text)
            ' The table has 50 item columns but the form has only 37 boxes. AndAlso skips Item for
            ' the rest, so for i = 40 the column gets False and no box is looked up.
            For i As Integer = 1 To 50
                row("ti_item" & i.ToString("00")) = (i <= 37 AndAlso Item(i).Checked)
            Next
            row.ti_modified = True
            Using ta As New dataTableAdapters.truck_inspectionTableAdapter
                ta.Update(table)
            End Using
            ' The form closes only after Update succeeds; on an error it stays open with what was
            ' entered.
            Me.Close()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    ''' <summary>Today's inspection of the truck, filled into table, or Nothing.</summary>
    Private Function Inspection(table As data.truck_inspectionDataTable) As data.truck_inspectionRow
        If Not IsNumeric(My.Settings.EnergyTruck) Then Return Nothing
        Using ta As New dataTableAdapters.truck_inspectionTableAdapter
            ta.Fill_Date_Truck(table, Today, CInt(My.Settings.EnergyTruck))
        End Using
        If table.Rows.Count = 0 Then Return Nothing
        ' If more than one row comes back, only the first is used.
        Return table.Rows(0)
    End Function

    Private Function Item(i As Integer) As CheckBox
        ' Controls(name) searches only the form's own child controls, so each CheckItemNN box must
        ' sit directly on the form; an unknown name gives Nothing.
        Return CType(Me.Controls("CheckItem" & i.ToString("00")), CheckBox)
    End Function

End Class
