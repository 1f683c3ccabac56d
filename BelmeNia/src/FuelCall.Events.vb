' Event handlers for a form that creates or edits one fuel call row in the in-memory U7LPCALLS
' table of ds. Load opens conn, binds the tank list and picks a mode: if r was set before the form
' is shown, the call is edited in place; otherwise a new row is built on save. Account and tank
' selection fill the form, and the no-tank box clears it. ButtonSave_Click may send emails, copies
' every field into r, computes STATUS, checks for duplicates and closes with OK or Cancel. The
' form's FormClosing handler closes conn.
Partial Public Class FuelCall
    Inherits System.Windows.Forms.Form

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        ' A save needs either a selected tank or the no-tank box; otherwise nothing is written and
        ' the form stays open. Both sides of And are evaluated, which does no harm here.
        If ComboTank.SelectedIndex = -1 And CheckNoTank.Checked = False Then
            MessageBox.Show("You have not chosen a tank, you need to either choose a tank or check the no tank box", "No Tank Chosen", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try
            ' The emails go out before any field is copied into r, so they are sent even if the
            ' save later throws or the user declines a duplicate.
            If My.Settings.OfficeEmailDriver Then
                If CheckEmailDriver.Checked Then
                    If TextEmailDriver.Text <> Nothing Then
                        ' Setting this before DNOT is copied further down means emailing the
                        ' driver marks the call as driver notified, which can raise STATUS to 1.
                        CheckDriverNotified.Checked = True
                        ' The third argument is 1 in the driver branch and 2 in the customer
                        ' branch below.
                        EmailCall(ComboAccount.SelectedValue, ComboTank.SelectedValue, 1)
                    Else
                        MessageBox.Show("You have indicated you would like to email the driver, however, the driver's email address is blank.  The email will not be sent.")
                    End If
                End If
                If CheckEmailCust.Checked Then
                    If TextEmailCust.Text <> Nothing Then
                        EmailCall(ComboAccount.SelectedValue, ComboTank.SelectedValue, 2)
                    Else
                        MessageBox.Show("You have indicated you would like to email the customer, however, the customer's email address is blank.  The email will not be sent.")
                    End If
                End If
            End If
            ' In edit mode r is the existing table row and is changed in place. A new row from
            ' NewRow is detached until Rows.Add below, so it is not yet in the table.
            If isNew Then r = ds.Tables("U7LPCALLS").NewRow()
            r("CNO") = ComboAccount.SelectedValue
            If CheckNoTank.Checked Then
                ' A call with no tank gets SEQ 0 and empty or zero tank fields. The duplicate
                ' check below therefore matches it against any other open no-tank call for the
                ' same account.
                r("SEQ") = 0
                r("CDATE") = Date.Now
                r("NXDD") = 0
                r("FUEL") = ""
                r("USE") = ""
                r("DELV") = ""
                r("SIZE") = 0
                r("CTCTNO") = ""
                r("CTPTP") = ""
                r("CTPRTP") = ""
                r("BILLTO") = ""
            Else
                r("SEQ") = ComboTank.SelectedValue

                ' CDATE is only written when the tank has a computed fill date; otherwise the row
                ' keeps whatever it already held.
                If tank.ComputedFillDate <> Nothing Then r("CDATE") = oDate(tank.ComputedFillDate)
                r("NXDD") = tank.NextDegreeDay
                r("FUEL") = tank.FuelType
                r("USE") = tank.FuelUse
                r("DELV") = tank.DeliveryType
                r("SIZE") = tank.TankCapacity
                r("CTCTNO") = tank.ContractNumber
                r("CTPTP") = tank.PriceType
                r("CTPRTP") = tank.PriceLevel
                r("BILLTO") = tank.BillToCustomer
            End If
            ' An edited call keeps its stored TYPE, with DBNull turned into an empty string. A new
            ' call is always given "X".
            If IsDBNull(type) Then type = ""
            If isNew Then type = "X"
            r("TYPE") = type

            r("DATE") = DateTimeCall.Value
            r("NAME") = acct.LookupName
            r("COD") = acct.CODCode
            ' Anything that is not numeric, blank included, becomes driver 0. The STATUS rule
            ' below treats 0 as no driver.
            If IsNumeric(TextDriver.Text) Then
                r("DRVR") = TextDriver.Text
            Else
                r("DRVR") = 0
            End If
            r("ROUTE") = TextRoute.Text
            r("DAD1") = TextAddress1.Text
            r("DAD2") = TextAddress2.Text
            r("DCITY") = TextCity.Text
            r("DSTATE") = TextState.Text
            r("LAT") = TextLat.Text
            r("LONG") = TextLong.Text
            r("RDATE") = DateTimeReqFill.Value
            If IsNumeric(TextRemaining.Text) Then
                ' FormatNumber with zero decimals rounds to a whole number, so "42.6" is stored as
                ' "43".
                r("PFULL") = FormatNumber(TextRemaining.Text, 0)
            Else
                r("PFULL") = 0
            End If
            r("FILL") = CheckFillTank.Checked
            If IsNumeric(TextGallons.Text) Then
                r("QTY") = TextGallons.Text
            Else
                r("QTY") = 0
            End If
            If TextOpenedBy.Text = Nothing Then
                r("OUSR") = "USER"
            Else
                r("OUSR") = TextOpenedBy.Text
            End If
            r("TKCMT1") = TextComments1.Text
            r("TKCMT2") = TextComments2.Text
            r("TKCMT3") = TextComments3.Text
            r("TKCMT4") = TextComments4.Text
            r("CUSR") = ""
            r("OCMT1") = TextOpenComment1.Text
            r("OCMT2") = TextOpenComment2.Text
            r("CCMT1") = TextOpenComment3.Text
            r("CCMT2") = TextOpenComment4.Text
            r("DNOT") = CheckDriverNotified.Checked
            ' These four columns are only overwritten when the field has text, so clearing a field
            ' while editing leaves the old value in the row.
            If TextBigComment.Text <> Nothing Then r("bigComment") = Trim(TextBigComment.Text)
            If LabelARMemo.Text <> Nothing Then r("ARMEMO") = LabelARMemo.Text
            If TextHomePhone.Text <> Nothing Then r("PPHON") = TextHomePhone.Text
            If TextCellPhone.Text <> Nothing Then r("MPHN") = TextCellPhone.Text
            ' Scheduling a new call starts SSEQ and STRUCK at 0. Scheduling while editing keeps
            ' their current values, and unscheduling always resets them and nulls SDATE.
            If CheckBoxSchedule.Checked Then
                r("SCHD") = True
                r("SDATE") = DateTimeScheduled.Value
                If isNew Then
                    r("SSEQ") = 0
                    r("STRUCK") = 0
                End If
            Else
                r("SCHD") = False
                r("SDATE") = DBNull.Value
                r("SSEQ") = 0
                r("STRUCK") = 0
            End If
            r("ITEM") = TextItem1.Text
            ' CDbl throws on non-numeric label text. The Catch handles it, so the row is not
            ' added and the form closes with Cancel.
            r("BALANCE") = CDbl(LabelAccountBalance.Text)
            r("MODIFIED") = True
            If TextLastFillDate.Text <> Nothing Then r("lastFill") = TextLastFillDate.Text
            ' Without a computed fill value, cfdt2 falls back to today's date, passed to oDate as
            ' an eight-digit year-month-day string.
            If computedFill <> 0 Then
                r("cfdt2") = oDate(computedFill)
            Else
                r("cfdt2") = oDate(Now.ToString("yyyyMMdd"))
            End If
            ' These three columns are only written when either of these settings is on, matching
            ' the controls Load shows.
            If My.Settings.AgVV8 Or My.Settings.agvv81 Then
                r("leak") = CheckLeak.Checked
                r("runout") = CheckRunOut.Checked
                r("contact") = Trim(TextCallContact.Text)
            End If
            ' STATUS is decided from values already in the row, and the later rule wins. For
            ' example, DRVR 12 with DNOT True gives 1, and SCHD True then gives 2 whatever the
            ' driver fields hold.
            r("STATUS") = 0
            If r("DRVR") <> 0 And r("DNOT") = True Then
                r("STATUS") = 1
            End If
            If r("SCHD") = True Then
                r("STATUS") = 2
            End If
            ' TKDD stores the tank text shown in the combo, which is the tm_desc column; it is
            ' blank for a no-tank call.
            r("TKDD") = ComboTank.Text
            ' EMERGENCY, user and TS are set only when the call is created, so editing never
            ' changes them.
            If isNew Then
                If CheckEmergency.Checked = True Then
                    r("EMERGENCY") = "Y"
                    r("user") = My.Settings.user
                    ' dRead is the time the emergency box was last toggled on this new call, set
                    ' by CheckEmergency_CheckedChanged.
                    r("TS") = dRead
                Else
                    r("EMERGENCY") = "N"
                End If
            End If
            ' The duplicate check runs before the new row is added, so the row cannot match
            ' itself. It only scans rows already in the in-memory U7LPCALLS table, and only their
            ' open calls (status 2 or lower) count. If the user answers No, the row is never added
            ' and nothing is saved.
            If isNew Then
                Dim found As Boolean = False
                For Each rw As DataRow In ds.Tables("U7LPCALLS").Rows
                    ' Every row is scanned without stopping at the first match. A row counts when
                    ' CNO and SEQ match and its STATUS is 0, 1 or 2, the only values this method
                    ' assigns.
                    If rw("CNO") = r("CNO") And rw("SEQ") = r("SEQ") And rw("STATUS") <= 2 Then found = True
                Next
                If found Then
                    Dim result As DialogResult
                    result = MessageBox.Show("The customer and tank number you are entering already exists in the call records." & vbNewLine & _
                            "Are you sure you want to continue to add this call?", My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    If result = DialogResult.Yes Then
                        ds.Tables("U7LPCALLS").Rows.Add(r)
                    End If
                Else
                    ds.Tables("U7LPCALLS").Rows.Add(r)
                End If
            End If
            ' OK tells the caller the call was saved: an edited row, or a new row that was added.
            If Not isNew OrElse r.RowState = DataRowState.Added Then DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        Finally
            ' After an exception or a declined duplicate the form closes with Cancel, so the
            ' caller sends nothing.
            If DialogResult <> Windows.Forms.DialogResult.OK Then DialogResult = Windows.Forms.DialogResult.Cancel
            ' Closing raises FuelCall_FormClosing, which closes conn.
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' The time is only captured for new calls; toggling the box while editing leaves dRead
    ''' unchanged.
    ''' </summary>
    Private Sub CheckEmergency_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEmergency.CheckedChanged
        If isNew Then
            dRead = Date.Now
        End If
    End Sub

    Private Sub CheckEmailCust_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEmailCust.CheckedChanged
        TextEmailCust.Enabled = CheckEmailCust.Checked
    End Sub

    ''' <summary>
    ''' Gallons are reset whenever the fill box changes, in either direction. Assigning 0 gives the
    ''' text "0", which passes the numeric check in TextGallons_TextChanged.
    ''' </summary>
    Private Sub CheckFillTank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckFillTank.CheckedChanged
        Try
            TextGallons.Enabled = Not CheckFillTank.Checked
            TextGallons.Text = 0
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' tank is cleared first, so the save uses tank fields only after GetTankInfo has run again.
    ''' </summary>
    Private Sub CheckNoTank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckNoTank.CheckedChanged
        Try
            tank = Nothing
            ComboTank.Enabled = Not CheckNoTank.Checked
            If CheckNoTank.Checked Then
                ' Setting the index to -1 raises ComboTank_SelectedIndexChanged, which does
                ' nothing for -1. The form then shows the account's address instead of the tank's.
                ComboTank.SelectedIndex = -1
                TextFuelType.Text = Nothing
                TextFuelUse.Text = Nothing
                TextDelType.Text = Nothing
                TextCapacity.Text = Nothing
                TextRemaining.Text = Nothing
                TextAddress1.Text = acct.Address1
                TextAddress2.Text = acct.Address2
                TextCity.Text = acct.City
                TextState.Text = acct.State
                TextDriver.Text = Nothing
                TextRoute.Text = Nothing
                TextLat.Text = 0
                TextLong.Text = 0
                TextComments1.Text = " "
                TextComments2.Text = " "
                TextComments3.Text = " "
                TextComments4.Text = " "
            Else
                ' Unchecking the box reloads the tank that is still selected, if there is one.
                If ComboTank.SelectedIndex <> -1 Then
                    GetTankInfo()
                End If
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub CheckBoxSchedule_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSchedule.CheckedChanged
        Try
            DateTimeScheduled.Enabled = CheckBoxSchedule.Checked
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ComboTank_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboTank.SelectedIndexChanged
        Try
            ' The driver number comes from the tank just loaded by GetTankInfo. CDbl throws on
            ' non-numeric text, and the Catch below reports it.
            If ComboTank.SelectedIndex <> -1 Then
                GetTankInfo()
                If My.Settings.OfficeEmailDriver And TextDriver.Text <> Nothing Then
                    Dim strSQL As String = "Select * from u7drvem where dedrv = ?" & fetch
                    Dim cmd As New OleDb.OleDbCommand(strSQL, conn.Connection)
                    cmd.Parameters.AddWithValue("dedrv", CDbl(TextDriver.Text))
                    cmd.Prepare()
                    Dim read As OleDb.OleDbDataReader = cmd.ExecuteReader
                    ' Any matching row in u7drvem checks the email box. No match leaves the box as
                    ' it was, so a box checked earlier is never cleared here.
                    If read.HasRows Then
                        CheckEmailDriver.Checked = True
                    End If
                    read.Close()
                    cmd.Dispose()
                End If
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub FuelCall_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If conn.IsOpen Then
                conn.Close()
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Load aborts with the form still open if conn cannot be opened.
    ''' </summary>
    Private Sub FuelCall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If Not conn.IsOpen Then
                conn.Open()

            End If
            If conn.IsOpen = False Then
                Exit Sub
            End If
            ' fuel 0 enables only the first item box and fuel 1 enables all three. Any other value
            ' leaves the boxes as the designer set them.
            Select Case fuel
                Case 0
                    TextItem1.Enabled = True
                    TextItem2.Enabled = False
                    TextItem3.Enabled = False
                Case 1
                    TextItem1.Enabled = True
                    TextItem2.Enabled = True
                    TextItem3.Enabled = True
            End Select

            ' dtTM is keyed on the integer tank number and bound as the combo's value, so
            ' ComboTank.SelectedValue is the tank number the save writes to SEQ. The columns and
            ' binding are set up before EditCall runs.
            dtTM.Columns.Add("tm_tank", GetType(Integer))
            dtTM.Columns.Add("tm_desc")
            dtTM.PrimaryKey = New DataColumn() {dtTM.Columns("tm_tank")}
            With ComboTank
                .DataSource = dtTM
                .DisplayMember = "tm_desc"
                .ValueMember = "tm_tank"
            End With
            ' A row supplied before the form is shown means edit mode; without one the account
            ' list is filled and the form starts blank as a new call.
            If Not r Is Nothing Then
                isNew = False
                EditCall()

            Else
                Account_masterTableAdapter.Fill(Data.account_master)
                ComboAccount.SelectedIndex = -1
                isNew = True
                If My.Settings.user <> Nothing Then TextOpenedBy.Text = My.Settings.user.Trim
            End If
            If My.Settings.OfficeEmailDriver Then
                CheckEmailDriver.Enabled = True
                TextEmailDriver.Enabled = True
                GetEmailAddress()
            End If
            ' This runs after GetAddress, so with no driver address the email box always ends
            ' unchecked.
            If Trim(TextEmailDriver.Text) = Nothing Then CheckEmailDriver.Checked = False
            ButtonEmergency.Visible = My.Settings.AldeRiaVersion7 Or My.Settings.AgVV8 Or My.Settings.agvv81
            CheckEmergency.Visible = My.Settings.AldeRiaVersion7 Or My.Settings.AgVV8 Or My.Settings.agvv81
            If My.Settings.AgVV8 Or My.Settings.agvv81 Then
                CheckRunOut.Visible = True
                CheckLeak.Visible = True
            Else
                CheckRunOut.Visible = False
                CheckLeak.Visible = False
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    'customer
    Private Sub ComboAccount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboAccount.KeyDown
        ' F4 in the account box opens the customer prompt.
        If e.KeyCode = Keys.F4 Then
            PromptCustomer()
        End If
    End Sub

    Private Sub TextAccount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub ComboAccount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboAccount.LostFocus
        Try
            ' Numeric text is taken as an account number and selected by value before the account
            ' details are loaded.
            If IsNumeric(ComboAccount.Text) Then
                ComboAccount.SelectedValue = Trim(ComboAccount.Text)
            End If
            If Not ComboAccount.SelectedIndex = -1 Then
                GetAcctInfo(ComboAccount.SelectedValue)
            End If
            ' Only the text after the last "(" is kept, with ")" removed, so "Smith (1042)"
            ' becomes "1042". Without a "(" LastIndexOf gives -1, the substring starts at 0, and
            ' only ")" characters are dropped.
            Dim sCode As String = ComboAccount.Text.Substring(ComboAccount.Text.LastIndexOf("(") + 1)
            ComboAccount.Text = sCode.Replace(")", "")
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub TextGallons_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextGallons.TextChanged

        ' Blank text is allowed. Non-numeric text is cleared after the message, and that raises
        ' this handler again with empty text, which passes.
        If TextGallons.Text.Trim <> "" Then
            If Not IsNumeric(TextGallons.Text) Then
                MessageBox.Show("You must key in a numeric value for gallons", "Gallons Must Be Numeric", MessageBoxButtons.OK, MessageBoxIcon.Error)
                TextGallons.Text = Nothing
            End If
        End If

    End Sub

    Private Sub TextDriver_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextDriver.Validating
        ' The driver's email address is looked up again whenever the driver field is validated,
        ' but only when driver email is enabled.
        If My.Settings.OfficeEmailDriver Then GetEmailAddress()
    End Sub

    ''' <summary>
    ''' F4 opens the item prompt on the form's connection, and the dialog is disposed by Using. Only
    ''' an OK result replaces the item text.
    ''' </summary>
    Private Sub TextItem1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextItem1.KeyDown
        If e.KeyCode = Keys.F4 Then
            Using p As New ItemPrompt
                Try
                    p.Connection = conn
                    If p.ShowDialog = Windows.Forms.DialogResult.OK Then
                        TextItem1.Text = p.Item
                    End If
                Catch ex As Exception
                    ShowEx(ex, False, Nothing)
                End Try
            End Using
        End If

    End Sub

    Private Sub TextItem2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextItem2.KeyDown
        If e.KeyCode = Keys.F4 Then
            Using p As New ItemPrompt
                Try
                    p.Connection = conn
                    If p.ShowDialog = Windows.Forms.DialogResult.OK Then
                        TextItem2.Text = p.Item
                    End If
                Catch ex As Exception
                    ShowEx(ex, False, Nothing)
                End Try
            End Using
        End If
    End Sub

    Private Sub TextItem3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextItem3.KeyDown
        If e.KeyCode = Keys.F4 Then
            Using p As New ItemPrompt
                Try
                    p.Connection = conn
                    If p.ShowDialog = Windows.Forms.DialogResult.OK Then
                        TextItem3.Text = p.Item
                    End If
                Catch ex As Exception
                    ShowEx(ex, False, Nothing)
                End Try
            End Using
        End If
    End Sub

End Class
