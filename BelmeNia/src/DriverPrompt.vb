''' <summary>
''' Starts the driver's shift for today: the driver, truck, shift and beginning odometer go into
''' driver_shift, and the driver and truck become the screen's.
''' </summary>
Public Class DriverPrompt

    ''' <summary>
    ''' Fills the boxes from the last saved driver and truck, and starts the shift at 1.
    ''' </summary>
    Private Sub DriverPrompt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextDriver.Text = My.Settings.EnergyDriver
        TextTruck.Text = My.Settings.EnergyTruck
        TextShift.Text = "1"
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' CInt below relies on this check; truck and odometer are not checked.
        If Not IsNumeric(TextDriver.Text) Or Not IsNumeric(TextShift.Text) Then
            MessageBox.Show("Driver and shift are required and must be numeric.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Try
            ' Settings are saved before the insert, so the driver and truck are kept even if the
            ' insert fails.
            My.Settings.EnergyDriver = TextDriver.Text.Trim
            My.Settings.EnergyTruck = TextTruck.Text.Trim
            My.Settings.Save()
            Using cn As New System.Data.OleDb.OleDbConnection(My.Settings.dataConnectionString)
                cn.Open()
                ' OleDb parameters are positional, so the seven AddWithValue calls must follow the
                ' seven ? marks in order.
                Using cmd As New System.Data.OleDb.OleDbCommand("INSERT INTO driver_shift (dsdrvr, dsdt, dslc, dstruck, dsshift, dsbodom, dseodom, dsdt1, dsdt2, dsmodified) VALUES (?, ?, ?, ?, ?, ?, '', ?, 0, 1)", cn)
                    cmd.Parameters.AddWithValue("dsdrvr", CInt(TextDriver.Text))
                    cmd.Parameters.AddWithValue("dsdt", xDate(Today))
                    cmd.Parameters.AddWithValue("dslc", My.Settings.LocSales)
                    cmd.Parameters.AddWithValue("dstruck", TextTruck.Text.Trim)
                    cmd.Parameters.AddWithValue("dsshift", CInt(TextShift.Text))
                    cmd.Parameters.AddWithValue("dsbodom", TextOdometer.Text.Trim)
                    ' The time is stored as an HHmmss number: 14:05:09 gives 140509, and 09:05:00
                    ' gives 90500.
                    cmd.Parameters.AddWithValue("dsdt1", CInt(Now.ToString("HHmmss")))
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            ' OK is set only after the insert succeeds; on an exception the dialog stays open.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Cancel closes without saving settings or inserting a shift.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
