''' <summary>
''' Records the safety check of one tank: the inspection items with their results, dates and
''' status codes, the regulators and meter, and the leak test. Saving marks the tank modified, so
''' the next synch sends the check to the host.
''' </summary>
Public Class TankCheck

    Private acct As Long
    Private tank As Integer
    Private forceLeak As Boolean
    Private _callDate As Long
    Private _callTime As Long
    Private _callID As String
    Private r As data.tank_masterRow
    Private r2 As data.tank_master2Row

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

    ''' <summary>
    ''' A delivery that calls for a leak test opens the check on the leak test, and it can only be
    ''' left by saving one.
    ''' </summary>
    Public WriteOnly Property ForceLeakTest() As Boolean
        Set(ByVal value As Boolean)
            forceLeak = value
        End Set
    End Property

    ''' <summary>The fuel call being delivered when the check was asked for.</summary>
    Public WriteOnly Property callDate() As Long
        Set(ByVal value As Long)
            _callDate = value
        End Set
    End Property

    Public WriteOnly Property callTime() As Long
        Set(ByVal value As Long)
            _callTime = value
        End Set
    End Property

    Public WriteOnly Property CallID() As String
        Set(ByVal value As String)
            _callID = value
        End Set
    End Property

    ''' <summary>
    ''' Each inspection item: its passed box, its date and its status code, with the tank_master
    ''' columns that keep them.
    ''' </summary>
    Private Function Items() As Object()()
        Return New Object()() {
            New Object() {CheckTank, DateTank, TextSTank, "tm_oktank", "tm_datetank", "tm_sTank"},
            New Object() {CheckPaint, DatePaint, TextSPaint, "tm_okpaint", "tm_datepaint", "tm_sPaint"},
            New Object() {CheckGauge, DateGauge, TextSGauge, "tm_okgauge", "tm_dategauge", "tm_sGauge"},
            New Object() {CheckFittings, DateFittings, TextSFittings, "tm_okfittings", "tm_datefittings", "tm_sFittings"},
            New Object() {CheckPigtails, DatePigtails, TextSPigtails, "tm_okpigtails", "tm_datepigtails", "tm_sPigtails"},
            New Object() {CheckRelief, DateRelief, TextSRelief, "tm_okrelief", "tm_daterelief", "tm_sRelief"},
            New Object() {CheckLeak, DateLeak, TextSLeak, "tm_okleaktest", "tm_dateleaktest", "tm_sLeak"},
            New Object() {CheckAnode, DateAnode, TextSAnode, "tm_okanode", "tm_dateanode", "tm_sAnode"}}
    End Function

    ''' <summary>The other dates and texts, with the columns that keep them.</summary>
    Private Function Fields() As Object()()
        Return New Object()() {
            New Object() {DateGasCheck, r, "tm_gascheck"}, New Object() {TextMeter, r, "tm_meter"},
            New Object() {TextMeterCode, r, "tm_metercode"}, New Object() {TextMonitor, r, "tm_montior"},
            New Object() {TextControl, r, "tm_control"},
            New Object() {TextRegSerial1, r, "tm_regserial1"}, New Object() {DateReg1, r, "tm_regdate1"}, New Object() {DateRegCheck1, r, "tm_regdatem1"},
            New Object() {TextRegSerial2, r, "tm_regserial2"}, New Object() {DateReg2, r, "tm_regdate2"}, New Object() {DateRegCheck2, r, "tm_regdatem2"},
            New Object() {TextRegSerial3, r, "tm_regserial3"}, New Object() {DateReg3, r, "tm_regdate3"}, New Object() {DateRegCheck3, r, "tm_regdatem3"},
            New Object() {TextRegSerial4, r, "tm_regserial4"}, New Object() {DateReg4, r, "tm_regdate4"}, New Object() {DateRegCheck4, r, "tm_regdatem4"},
            New Object() {TextHPRead, r, "tm_hpread"}, New Object() {DateHP, r, "tm_hpdate"},
            New Object() {TextLPRead, r, "tm_lpread"}, New Object() {DateLP, r, "tm_lpdate"},
            New Object() {DateStart, r2, "tm_sTime"}, New Object() {DateEnd, r2, "tm_eTime"},
            New Object() {TextDOT, r2, "tm_sDot"}, New Object() {DateDOT, r2, "tm_dotDate"},
            New Object() {DateUnderground, r2, "tm_undergroundDate"}}
    End Function

    Private Sub TankCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Tank_masterTableAdapter.Fill_Account(Me.data.tank_master, CInt(acct))
            r = CType(data.tank_master.Rows.Find(New Object() {acct, tank}), data.tank_masterRow)
            Me.Tank_master2TableAdapter.Fill_Account_Tank(Me.data.tank_master2, CInt(acct), tank)
            r2 = CType(data.tank_master2.Rows.Find(New Object() {acct, tank}), data.tank_master2Row)
            ' The second table's row is made here when the tank has none yet, so the leak test has
            ' somewhere to go.
            If r2 Is Nothing Then
                r2 = CType(data.tank_master2.NewRow, data.tank_master2Row)
                r2.tm_account = CInt(acct)
                r2.tm_tank = tank
                data.tank_master2.Rows.Add(r2)
            End If

            If r IsNot Nothing Then
                For Each i As Object() In Items()
                    CType(i(0), CheckBox).Checked = Not r.IsNull(i(3)) AndAlso CBool(r(i(3)))
                    ShowValue(i(1), r, i(4))
                    ShowValue(i(2), r, i(5))
                Next
                For Each f As Object() In Fields()
                    ShowValue(f(0), f(1), f(2))
                Next
                CheckPressureHeld.Checked = (Not r2.IsNull("tm_Pheld") AndAlso r2.tm_Pheld = "Y")
            End If
            If forceLeak Then
                TabControl1.SelectedTab = TabLeakTest
                ButtonCancel.Enabled = False
                Me.ControlBox = False
            End If
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            If forceLeak And Not DateLeak.Checked Then
                MessageBox.Show("A leak test is required for this tank.", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                TabControl1.SelectedTab = TabInspection
                DateLeak.Focus()
                Exit Sub
            End If

            For Each i As Object() In Items()
                r(i(3)) = CType(i(0), CheckBox).Checked
                KeepValue(i(1), r, i(4))
                KeepValue(i(2), r, i(5))
            Next
            For Each f As Object() In Fields()
                KeepValue(f(0), f(1), f(2))
            Next
            If CheckPressureHeld.Checked Then r2.tm_Pheld = "Y" Else r2.tm_Pheld = "N"
            ' The last leak test is kept as a yyyyMMdd number, the way the host keeps its dates.
            If DateLeak.Checked Then r2.tm_lastLeakTest = CInt(DateLeak.Value.ToString("yyyyMMdd"))
            r.tm_updated = Date.Now
            r.tm_modified = 1

            Tank_masterTableAdapter.Update(Me.data.tank_master)
            Tank_master2TableAdapter.Update(Me.data.tank_master2)

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Helpers.ShowEx(ex, False, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A date shows ticked with its value, or unticked when the column is empty; a text shows the
    ''' column or stays blank.
    ''' </summary>
    Private Sub ShowValue(ByVal c As Control, ByVal row As DataRow, ByVal column As String)
        If TypeOf c Is DateTimePicker Then
            Dim d As DateTimePicker = CType(c, DateTimePicker)
            If row.IsNull(column) Then
                d.Checked = False
            Else
                d.Value = CDate(row(column))
                d.Checked = True
            End If
        Else
            If row.IsNull(column) Then c.Text = "" Else c.Text = CStr(row(column))
        End If
    End Sub

    ''' <summary>An unticked date empties its column.</summary>
    Private Sub KeepValue(ByVal c As Control, ByVal row As DataRow, ByVal column As String)
        If TypeOf c Is DateTimePicker Then
            Dim d As DateTimePicker = CType(c, DateTimePicker)
            If d.Checked Then row(column) = d.Value Else row(column) = DBNull.Value
        Else
            row(column) = c.Text
        End If
    End Sub

End Class
