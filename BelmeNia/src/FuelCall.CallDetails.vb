Imports System.Data.OleDb
Imports System.Net
Imports System.Net.Mail

''' <summary>
''' The call's account, tank and driver as the iSeries keeps them, the call being edited, and the
''' e-mails to the driver and the customer.
''' </summary>
Partial Public Class FuelCall
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the call in r: its account and tank first, as the iSeries has them now, then what the
    ''' call itself holds.
    ''' </summary>
    Private Sub EditCall()
        Account_masterTableAdapter.Fill_Account(Data.account_master, r("CNO"))
        ComboAccount.SelectedValue = r("CNO")
        GetAcctInfo(r("CNO"))
        If r("SEQ") = 0 Then
            CheckNoTank.Checked = True
        Else
            ComboTank.SelectedValue = CInt(r("SEQ"))
        End If
        Text = String.Format("Fuel Call - {0}", r("NAME"))
        type = If(IsDBNull(r("TYPE")), "", r("TYPE"))
        DateTimeCall.Value = r("DATE")
        If Not IsDBNull(r("RDATE")) Then DateTimeReqFill.Value = r("RDATE")
        CheckBoxSchedule.Checked = r("SCHD")
        If Not IsDBNull(r("SDATE")) Then DateTimeScheduled.Value = r("SDATE")
        TextDriver.Text = r("DRVR")
        TextRoute.Text = r("ROUTE")
        TextAddress1.Text = r("DAD1")
        TextAddress2.Text = r("DAD2")
        TextCity.Text = r("DCITY")
        TextState.Text = r("DSTATE")
        TextLat.Text = r("LAT")
        TextLong.Text = r("LONG")
        TextRemaining.Text = r("PFULL")
        ' Fill first: checking it clears the gallons.
        CheckFillTank.Checked = r("FILL")
        TextGallons.Text = r("QTY")
        TextOpenedBy.Text = r("OUSR")
        TextComments1.Text = r("TKCMT1")
        TextComments2.Text = r("TKCMT2")
        TextComments3.Text = r("TKCMT3")
        TextComments4.Text = r("TKCMT4")
        TextOpenComment1.Text = r("OCMT1")
        TextOpenComment2.Text = r("OCMT2")
        TextOpenComment3.Text = r("CCMT1")
        TextOpenComment4.Text = r("CCMT2")
        CheckDriverNotified.Checked = r("DNOT")
        TextItem1.Text = r("ITEM")
        TextBigComment.Text = r("bigComment")
        TextCallContact.Text = r("contact")
        TextHomePhone.Text = r("PPHON")
        TextCellPhone.Text = r("MPHN")
        CheckLeak.Checked = r("leak")
        CheckRunOut.Checked = r("runout")
        CheckEmergency.Checked = (r("EMERGENCY") = "Y")
    End Sub

    ''' <summary>
    ''' Reads the account from the iSeries and lists its active tanks. An account the iSeries does
    ''' not have, or no longer keeps active, is said so and nothing is filled in.
    ''' </summary>
    Private Sub GetAcctInfo(ByVal account As Long)
        Try
            ' Leaving the account box reads it again; the same account keeps the tank chosen.
            If acct IsNot Nothing AndAlso acct.Valid AndAlso acct.Account = account Then Exit Sub
            acct = New oCustomer(conn, account)
            If Not acct.Valid Then
                MessageBox.Show("The account number you entered could not be found.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            LabelName.Text = acct.LookupName
            LabelCOD.Text = String.Format("COD: {0}", acct.CODCode)
            LabelAccountBalance.Text = FormatNumber(acct.AccountBalance, 2)
            LabelPrepayBalance.Text = FormatNumber(acct.PrepayBalance, 2)
            LabelBudgetTank.Text = If(acct.Budget <> 0, FormatNumber(acct.Budget, 2), "")
            LabelARMemo.Text = Trim(acct.ARMemo)
            TextTaxCode.Text = acct.TaxCode
            TextHomePhone.Text = Trim(acct.HomePhone)
            TextCellPhone.Text = Trim(acct.CellPhone)
            TextEmailCust.Text = Trim(acct.EMAIL)
            TextAddress1.Text = acct.Address1
            TextAddress2.Text = acct.Address2
            TextCity.Text = acct.City
            TextState.Text = acct.State

            dtTM.Rows.Clear()
            Dim cmd As New OleDbCommand("SELECT CTSEQ, CTTKDS FROM U7CSTNK WHERE CTCNO = ? AND CTACT <> 'I' ORDER BY CTSEQ" & fetch, conn.Connection)
            cmd.Parameters.Add("CTCNO", OleDbType.BigInt).Value = account
            Dim rdr As OleDbDataReader = cmd.ExecuteReader
            While rdr.Read
                dtTM.Rows.Add(CInt(rdr("CTSEQ")), Trim(rdr("CTTKDS")))
            End While
            rdr.Close()
            ' One tank is the call's tank; with more, the tank is chosen.
            If dtTM.Rows.Count = 1 Then
                ComboTank.SelectedIndex = 0
            Else
                ComboTank.SelectedIndex = -1
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills in the chosen tank: its fuel, place, driver and route, comments and instructions.
    ''' </summary>
    Private Sub GetTankInfo()
        Try
            tank = New oTank(conn, acct.Account, CInt(ComboTank.SelectedValue))
            TextFuelType.Text = If(tank.FuelTypeDesc <> "", tank.FuelTypeDesc, tank.FuelType)
            TextFuelUse.Text = tank.FuelUse
            TextDelType.Text = tank.DeliveryType
            TextCapacity.Text = tank.TankCapacity
            TextPL.Text = tank.PriceLevel
            LabelCustomerType.Text = tank.TankTypeDesc
            TextAddress1.Text = tank.Address1
            TextAddress2.Text = tank.Address2
            TextCity.Text = tank.City
            TextState.Text = tank.State
            TextComments1.Text = tank.Comment1
            TextComments2.Text = tank.Comment2
            TextComments3.Text = tank.Comment3
            TextComments4.Text = tank.Comment4
            TextTankMemo.Text = String.Join(vbCrLf, {tank.Instruction1, tank.Instruction2, tank.Instruction3, tank.Instruction4, tank.Instruction5}.Where(Function(i) Trim(i) <> ""))
            TextLastFillDate.Text = oDate(tank.LastFill)
            TextNextDD.Text = tank.NextDegreeDay
            computedFill = tank.ComputedFillDate
            TextBillTo.Text = If(tank.BillToCustomer <> 0, New AccountInfo(tank.BillToCustomer).LookupName, "")

            ' The tank's driver, route and place on the map, which oTank does not read.
            Dim cmd As New OleDbCommand("SELECT CTDRVR, CTROUT, CTLAT, CTLONG FROM U7CSTNK WHERE CTCNO = ? AND CTSEQ = ?" & fetch, conn.Connection)
            cmd.Parameters.Add("CTCNO", OleDbType.BigInt).Value = acct.Account
            cmd.Parameters.Add("CTSEQ", OleDbType.Integer).Value = CInt(ComboTank.SelectedValue)
            Dim rdr As OleDbDataReader = cmd.ExecuteReader
            If rdr.Read Then
                TextDriver.Text = If(rdr("CTDRVR") <> 0, CStr(rdr("CTDRVR")), "")
                TextRoute.Text = Trim(rdr("CTROUT"))
                TextLat.Text = rdr("CTLAT")
                TextLong.Text = rdr("CTLONG")
            End If
            rdr.Close()
            If My.Settings.OfficeEmailDriver Then GetEmailAddress()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the account with the account lookup.
    ''' </summary>
    Private Sub PromptCustomer()
        Using lookup As New LookupAccount
            If lookup.ShowDialog = Windows.Forms.DialogResult.OK Then
                ComboAccount.SelectedValue = lookup.AcctNumber
                GetAcctInfo(lookup.AcctNumber)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The driver's e-mail address from U7DRVEM; none when the driver has none.
    ''' </summary>
    Private Sub GetEmailAddress()
        Try
            TextEmailDriver.Text = ""
            If Not IsNumeric(TextDriver.Text) Then Exit Sub
            If Not conn.IsOpen Then conn.Open()
            Dim cmd As New OleDbCommand("SELECT DEMAIL FROM U7DRVEM WHERE DEDRV = ?" & fetch, conn.Connection)
            cmd.Parameters.Add("DEDRV", OleDbType.Integer).Value = CInt(TextDriver.Text)
            TextEmailDriver.Text = Trim(Convert.ToString(cmd.ExecuteScalar))
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' E-mails the call, through the energy SMTP settings: recipient 1 is the driver, to tell him of
    ''' the delivery, and 2 the customer, to confirm the order. A mail that fails is reported and the
    ''' call is still saved.
    ''' </summary>
    Private Sub EmailCall(ByVal account As Long, ByVal tankNumber As Integer, ByVal recipient As Integer)
        Try
            Dim body As New Text.StringBuilder
            Dim mail As MailMessage
            If recipient = 1 Then
                mail = New MailMessage(My.Settings.emailFromAddress, Trim(TextEmailDriver.Text))
                mail.Subject = String.Format("Fuel call: {0} ({1}) tank {2}", LabelName.Text, account, tankNumber)
                body.AppendLine(String.Format("Account:   {0} {1}", account, LabelName.Text))
                body.AppendLine(String.Format("Tank:      {0} {1}", tankNumber, ComboTank.Text))
                body.AppendLine(String.Format("Address:   {0} {1}", TextAddress1.Text, TextAddress2.Text).TrimEnd)
                body.AppendLine(String.Format("           {0} {1}", TextCity.Text, TextState.Text))
                body.AppendLine(String.Format("Phone:     {0} {1}", TextHomePhone.Text, TextCellPhone.Text).TrimEnd)
                body.AppendLine(String.Format("Quantity:  {0}", If(CheckFillTank.Checked, "FILL", TextGallons.Text)))
                body.AppendLine(String.Format("Requested: {0}", DateTimeReqFill.Value.ToShortDateString))
                For Each comment As String In {TextOpenComment1.Text, TextOpenComment2.Text, TextOpenComment3.Text, TextOpenComment4.Text, TextBigComment.Text}
                    If Trim(comment) <> "" Then body.AppendLine(Trim(comment))
                Next
                If CheckEmergency.Checked Then body.AppendLine("EMERGENCY")
            Else
                mail = New MailMessage(My.Settings.emailFromAddress, Trim(TextEmailCust.Text))
                mail.Subject = String.Format("{0} - Your order for account {1}", My.Settings.CoName, account)
                body.AppendLine(String.Format("Your order for tank {0} {1} has been received.", tankNumber, ComboTank.Text))
                body.AppendLine(String.Format("Quantity: {0}", If(CheckFillTank.Checked, "fill the tank", TextGallons.Text & " gallons")))
                body.AppendLine()
                body.AppendLine(My.Settings.CoName)
                body.AppendLine(My.Settings.CoPhone)
            End If
            mail.Body = body.ToString
            SendEmail(mail)
            mail.Dispose()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the propane system test form for the call's tank, for the driver to fill in.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        If ComboAccount.SelectedIndex <> -1 And ComboTank.SelectedIndex <> -1 Then
            OfficeHelpers.LeakTestForm(CType(ComboAccount.SelectedValue, Long), CType(ComboTank.SelectedValue, Long))
        End If
    End Sub

End Class
