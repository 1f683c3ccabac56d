''' <summary>
''' Edits one tank's records and its list of appliances. The caller sets AccountNumber and
''' TankNumber before showing the form. Load fills the typed data tables for that account and tank,
''' finds the rows by key and copies their fields into the controls. Add, Edit and Delete change the
''' tank_appliances table in memory through ApplianceEditor. Save copies the controls back and sends
''' all three tables to their adapters, while Cancel closes the form without any Update call.
''' </summary>
Public Class TankEditor

    ''' <summary>
    ''' Held as Long but passed to the fill queries through CInt, so a number beyond Integer range
    ''' throws in Load and the error is shown by ShowEx.
    ''' </summary>
    Private acct As Long
    Private tank As Integer
    Private r As data.tank_masterRow
    Private r2 As data.tank_master2Row
    ''' <summary>
    ''' The value the picker held once Load finished, whether it came from the row or was the
    ''' picker's own default; Save compares against it.
    ''' </summary>
    Private nextFillShown As Date

    Public WriteOnly Property AccountNumber() As Long
        Set(ByVal value As Long)
            acct = value
        End Set
    End Property

    Public WriteOnly Property AccountName() As String
        Set(ByVal value As String)
            LabelAccount.Text = value
        End Set
    End Property

    Public WriteOnly Property TankNumber() As Integer
        Set(ByVal value As Integer)
            tank = value
        End Set
    End Property

    Public WriteOnly Property TankDescription() As String
        Set(ByVal value As String)
            LabelTank.Text = value
        End Set
    End Property

    Private Sub TankEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Tank_masterTableAdapter.Fill_Account(Me.data.tank_master, CInt(acct))
            ' Find uses the two-column key of account and tank and returns Nothing when no row
            ' matches, which leaves every field empty.
            r = CType(data.tank_master.Rows.Find(New Object() {acct, tank}), data.tank_masterRow)
            Me.Tank_master2TableAdapter.Fill_Account_Tank(Me.data.tank_master2, CInt(acct), tank)
            r2 = CType(data.tank_master2.Rows.Find(New Object() {acct, tank}), data.tank_master2Row)

            Me.Tank_appliancesTableAdapter.Fill_Account_Tank(Me.data.tank_appliances, CInt(acct), tank)
            ' The whole appliance table is loaded because it supplies the grid's descriptions and
            ' the list handed to ApplianceEditor.
            Me.Appliance_masterTableAdapter.Fill(Me.data.appliance_master)

            If r IsNot Nothing Then
                TextTankDesc.Text = r.tm_desc
                TextKFactor.Text = CStr(r.tm_kfactor)
                TextSerial.Text = r.tm_serial
                TextComments1.Text = r.tm_comment1
                TextComments2.Text = r.tm_comment2
                TextComments3.Text = r.tm_comment3
                TextComments4.Text = r.tm_comment4
                TextIns1.Text = r.tm_ins1
                TextIns2.Text = r.tm_ins2
                TextIns3.Text = r.tm_ins3
                TextIns4.Text = r.tm_ins4
                TextIns5.Text = r.tm_ins5
                If Not r.Istm_nextfillNull Then DateNextFill.Value = r.tm_nextfill
                ' Taken after the optional assignment so it matches what the picker shows, even
                ' when the stored date is null.
                nextFillShown = DateNextFill.Value
                If Not r2.Istm_holdDateNull Then DateTimeHoldDate.Value = r2.tm_holdDate
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try

    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            r.tm_desc = TextTankDesc.Text
            r.tm_serial = TextSerial.Text
            r.tm_comment1 = TextComments1.Text
            r.tm_comment2 = TextComments2.Text
            r.tm_comment3 = TextComments3.Text
            r.tm_comment4 = TextComments4.Text
            r.tm_ins1 = TextIns1.Text
            r.tm_ins2 = TextIns2.Text
            r.tm_ins3 = TextIns3.Text
            r.tm_ins4 = TextIns4.Text
            r.tm_ins5 = TextIns5.Text
            ' Text that is not numeric is skipped and the old K factor is kept; CInt rounds half
            ' to even, so "2.5" is stored as 2.
            If IsNumeric(TextKFactor.Text) Then r.tm_kfactor = CInt(TextKFactor.Text)
            ' A stored date is always overwritten. A null date stays null unless the picker was
            ' changed, so simply opening and saving does not write the picker's default date.
            If Not r.Istm_nextfillNull OrElse DateNextFill.Value <> nextFillShown Then r.tm_nextfill = DateNextFill.Value
            r.tm_updated = Date.Now
            r.tm_modified = 1

            ' Today is midnight of the current date; a picker value at or before that leaves the
            ' stored hold date untouched.
            If DateTimeHoldDate.Value > Today Then r2.tm_holdDate = DateTimeHoldDate.Value

            ' The tables are sent in this order and each Update stands alone, so if a later one
            ' fails the earlier ones are already written and the form stays open.
            Tank_masterTableAdapter.Update(Me.data.tank_master)
            Tank_master2TableAdapter.Update(Me.data.tank_master2)
            Tank_appliancesTableAdapter.Update(Me.data.tank_appliances)

            Me.Close()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub


    Private Sub DataGridAppliances_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridAppliances.DataBindingComplete

        For Each row As DataGridViewRow In DataGridAppliances.Rows
            ' Looks up the grid row's appliance code in the master table; a code with no match
            ' keeps whatever description the cell already has.
            Dim am_row As data.appliance_masterRow = CType(data.appliance_master.Rows.Find(New Object() {row.Cells("ta_appliance").Value}), data.appliance_masterRow)
            If am_row IsNot Nothing Then
                row.Cells("ta_desc").Value = am_row.am_desc
            End If
        Next
        ' Any nonzero count counts as True; nothing here disables the button again.
        If data.appliance_master.Rows.Count Then ButtonEdit.Enabled = True
    End Sub

    Private Sub ButtonEdit_Click(sender As Object, e As EventArgs) Handles ButtonEdit.Click
        Dim ApplianceEditor As New ApplianceEditor
        If DataGridAppliances.SelectedRows.Count = 0 Then Exit Sub
        ' Uses the three-column key of account, tank and appliance code from the first selected
        ' row.
        ApplianceEditor.TankApplianceRow = CType(data.tank_appliances.Rows.Find(New Object() {acct, tank, DataGridAppliances.SelectedRows(0).Cells("ta_appliance").Value}), data.tank_appliancesRow)
        ApplianceEditor.ApplianceMaster = data.appliance_master
        ApplianceEditor.EnableApplianceSelection = False
        ApplianceEditor.ShowDialog()

    End Sub

    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
        Dim ApplianceEditor As New ApplianceEditor
        ApplianceEditor.TankApplianceRow = data.tank_appliances.Newtank_appliancesRow
        ApplianceEditor.ApplianceMaster = data.appliance_master
        ApplianceEditor.EnableApplianceSelection = True
        ApplianceEditor.ShowDialog()

        If ApplianceEditor.DialogResult = Windows.Forms.DialogResult.OK Then
            ' Account and tank are copied from the loaded tank row, not from the fields set by the
            ' caller.
            ApplianceEditor.TankApplianceRow.ta_account = r.tm_account
            ApplianceEditor.TankApplianceRow.ta_tank = r.tm_tank
            ' The row stays detached until this Add, and account and tank are set just before it.
            ' A code already listed for this tank breaks the three-column key; the error is shown.
            Try
                data.tank_appliances.Rows.Add(ApplianceEditor.TankApplianceRow)
            Catch ex As Exception
                ShowEx(ex, False, Nothing)
            End Try
        End If
    End Sub

    Private Sub ButtonDelete_Click(sender As Object, e As EventArgs) Handles ButtonDelete.Click
        ' The row is only marked deleted here; Save removes it from the database and Cancel keeps it.
        If DataGridAppliances.SelectedRows.Count = 0 Then Exit Sub
        data.tank_appliances.Rows.Find(New Object() {acct, tank, DataGridAppliances.SelectedRows(0).Cells("ta_appliance").Value}).Delete()
    End Sub
End Class
