' Wires the synchronisation form's controls to work done elsewhere in the partial class:
' downloading deliveries and optional settings on background threads, end-of-day reporting,
' uploads and upload history. Form load reads the connection and display choices from application
' settings, builds the IBMDA400 OleDb connection string through the server combo's selection
' event, and turns off cross-thread checks so worker threads can update labels and buttons. While
' a forced synch is pending, closing is cancelled until _canClose is set by Ctrl+F, the
' picture-box click or the VertraxInvoice setting. DownloadSettings fetches a per-driver settings
' blob, writes it to disk and imports it.
Imports System.IO
Imports System.Data.OleDb
Imports System.Threading
Imports System.ComponentModel
Imports System.Xml
Partial Public Class iSeriesSynch
    Inherits System.Windows.Forms.Form

    'FORCE SYNCH

#Region "Download Deliveries"
    Private Sub ButtonDownloadDeliveries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDownloadDeliveries.Click
        Try
            ' Moving focus into TextDriver and back out raises its Validating event, so the
            ' ErrorProvider check below reflects the current text before any thread starts.
            TextDriver.Focus()
            ButtonDownloadDeliveries.Focus()
            ' A non-empty message means Validating rejected the driver; comparing with Nothing
            ' treats the cleared empty message as no error.
            If ErrorProvider.GetError(TextDriver) <> Nothing Then Exit Sub

            If CheckGetSettings.Checked Then
                If CheckGetSettings.Checked Then
                    ' Settings download first and the deliveries after them, on the same thread,
                    ' so the two never write LabelDeliveries at the same time.
                    Dim thrd2 As New Thread(Sub()
                                                DownloadSettings()
                                                DownloadTickets()
                                            End Sub)
                    thrd2.Start()
                    Exit Sub
                End If
            End If

            ' Without the settings option, only the tickets download runs, on its own thread,
            ' leaving the UI thread free.
            Dim thrd As New Thread(AddressOf DownloadTickets)
            thrd.Start()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
#End Region

#Region "End Of Day Reporting"
    Private Sub ButtonEOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEOD.Click
        ' endOfDayReporting runs on the UI thread, and Done is enabled only after its text has
        ' been shown.
        TextEOD.Text = endOfDayReporting()
        ButtonDone.Enabled = True
    End Sub
#End Region

#Region "Upload Data"
    Private Sub ButtonUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpload.Click
        uploadData()
    End Sub

    Private Sub ButtonImportVertrax_Click(sender As Object, e As EventArgs) Handles ButtonImportVertrax.Click
        ' The Vertrax pull runs synchronously inside the click, so the form waits until it
        ' returns.
        Dim bgtModule As New BackgroundTransfer
        bgtModule.VertraxInvoicePull(False)
    End Sub

#End Region

#Region "Upload History"
    Private Sub ButtonViewHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonViewHistory.Click
        Try
            Dim newUploadHistory As New UploadHistory
            ' Sharing MdiParent opens the history as a sibling child in the same MDI container
            ' rather than as a separate top-level window.
            newUploadHistory.MdiParent = Me.MdiParent
            newUploadHistory.Show()
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
#End Region



    Private Sub CheckAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAll.CheckedChanged
        With CheckAll
            ' The energy and fuel-call boxes are changed only when visible, so categories hidden
            ' by feature settings keep their state.
            CheckCustomers.Checked = .Checked
            CheckItems.Checked = .Checked
            CheckGeneral.Checked = .Checked
            If CheckEnergy.Visible Then CheckEnergy.Checked = .Checked
            If CheckFuelCalls.Visible Then CheckFuelCalls.Checked = .Checked
            CheckContracts.Checked = .Checked
        End With
    End Sub

    Private Sub CheckAllDrivers_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckAllDrivers.CheckedChanged
        ' Disabling TextDriver also lets Validating clear its error, because that check requires
        ' the box to be enabled.
        TextDriver.Enabled = Not CheckAllDrivers.Checked
    End Sub

    Private Sub CheckDownloadSettings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pcset = True
    End Sub

#Region "I-Series ComboBox"
    Private Sub ComboiSeries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboiSeries.SelectedIndexChanged
        Try
            ' Example: with the combo showing HOST and colib set to LIB, conn becomes
            ' "Provider=IBMDA400;Data Source=HOST;Default Collection=LIB;Block Size=128".
            conn = "Provider=IBMDA400;Data Source=" & ComboiSeries.Text & ";Default Collection=" & colib & ";Block Size=128"
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
#End Region

#Region "Form Closing"
    Private Sub iSeriesSynch_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If My.Settings.VertraxInvoice Then
                ' With the Vertrax invoice setting, the form may always close and reports OK to
                ' its caller.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                _canClose = True
            End If

            If forceSynch Then
                If Not _canClose Then
                    ' Cancelling here also exits before the temporary files below are deleted, so
                    ' they remain while the form stays open.
                    e.Cancel = True
                    Exit Sub
                End If
            End If


            ' The two deletes sit in separate Try blocks, so an error in the first block is
            ' swallowed and the second delete still runs.
            If File.Exists(String.Format("{0}eadftps.txt", mappath)) Then
                File.Delete(String.Format("{0}eadftps.txt", mappath))
            End If

        Catch ex As Exception

        End Try

        Try
            If File.Exists(String.Format("{0}eadftp.bat", mappath)) Then
                File.Delete(String.Format("{0}eadftp.bat", mappath))
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

    Private Sub iSeriesSynch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.F Then
            ' Ctrl+F sets the same two flags as the picture-box click, releasing a forced synch.
            _canClose = True
            forceSynchComplete = True
        End If
    End Sub

    Private Sub iSeriesSynch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadForm()
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        _canClose = True
        forceSynchComplete = True
    End Sub

    Private Sub RadioDeliveryAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioDeliveryAll.CheckedChanged
        ' Both delivery radio handlers read RadioDeliveryAll, so the date picker is enabled
        ' exactly when "all" is not selected, whichever button fired.
        DateTimeDelivery.Enabled = Not RadioDeliveryAll.Checked
    End Sub

    Private Sub RadioDeliverySince_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioDeliverySince.CheckedChanged
        DateTimeDelivery.Enabled = Not RadioDeliveryAll.Checked
    End Sub

    Private Sub RadioUploadAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioUploadAll.CheckedChanged
        ' All three upload radio handlers key on RadioUploadAll, giving the same rule for the
        ' upload date.
        DateTimeUpload.Enabled = Not RadioUploadAll.Checked
    End Sub

    Private Sub RadioUploadDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioUploadDate.CheckedChanged
        DateTimeUpload.Enabled = Not RadioUploadAll.Checked
    End Sub

    Private Sub RadioUploadSince_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioUploadSince.CheckedChanged
        DateTimeUpload.Enabled = Not RadioUploadAll.Checked
    End Sub

    Private Sub TextDriver_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextDriver.Validating
        ' Example: "12" passes, while "" or "A1" sets the error; when all drivers are checked the
        ' box is disabled and the error is cleared.
        If TextDriver.Enabled And Not IsNumeric(TextDriver.Text) Then
            ErrorProvider.SetError(TextDriver, "Driver is required and must be a number.")
        Else
            ErrorProvider.SetError(TextDriver, "")
        End If

    End Sub

#Region "Form Load"
    Sub loadForm()
        Try
            ButtonImportVertrax.Visible = My.Settings.VertraxInvoice
            ' colib must be set before SelectedIndex is assigned, because that assignment fires
            ' ComboiSeries_SelectedIndexChanged, which builds conn from colib.
            colib = My.Settings.iSeriesLib
            ComboiSeries.Items.Add(My.Settings.iSeriesAddress)
            ' The secondary address is listed only when the setting is non-empty, so index 0 is
            ' always the primary server.
            If My.Settings.iSeriesSecondary <> Nothing Then ComboiSeries.Items.Add(My.Settings.iSeriesSecondary)
            ComboiSeries.SelectedIndex = 0
            TextDriver.Text = CStr(My.Settings.EnergyDriver)

            LabelStatusUp.Text = Nothing
            LabelStatusData.Text = Nothing
            LabelDeliveries.Text = Nothing

            'CROSS THREADING OFF
            TabControl1.CheckForIllegalCrossThreadCalls = False
            ' CheckForIllegalCrossThreadCalls is a shared Control property, so any one of these
            ' assignments turns the check off for every control.
            TabPage2.CheckForIllegalCrossThreadCalls = False
            LabelStatusUp.CheckForIllegalCrossThreadCalls = False
            LabelStatusData.CheckForIllegalCrossThreadCalls = False
            TextEOD.CheckForIllegalCrossThreadCalls = False
            LabelDeliveries.CheckForIllegalCrossThreadCalls = False
            ButtonDownloadDeliveries.CheckForIllegalCrossThreadCalls = False
            ButtonDone.CheckForIllegalCrossThreadCalls = False

            ' When energy is disabled, CheckGetSettings keeps its designer visibility.
            If Helpers.EnableEnergy Then
                If My.Settings.AldeRiaVersion7 Or My.Settings.AgVV8 Then
                    CheckGetSettings.Visible = True
                Else
                    CheckGetSettings.Visible = False
                End If
            End If
            CheckEnergy.Visible = Helpers.EnableEnergy

            CheckFuelCalls.Visible = Helpers.EnableEnergy
            ' Fuel calls follow energy for visibility but are enabled only by their own setting.
            CheckFuelCalls.Enabled = My.Settings.EnergySynchCalls

            If Helpers.EnableAgronomy Then TabControl1.SelectedIndex = 1

            If forceSynch Then
                TabControl1.SelectedIndex = 1
                ' Ticking CheckAll fires its handler, which ticks every visible category box.
                CheckAll.Checked = True

            End If

            If _autoSynchVertrax Then
                ' Automatic Vertrax synch ticks every check box on the second tab and starts
                ' synchFiles during load, before the form is shown.
                TabControl1.SelectedTab = TabPage2
                For Each cntrl As Control In TabControl1.SelectedTab.Controls
                    If TypeOf cntrl Is CheckBox Then
                        CType(cntrl, CheckBox).Checked = True
                    End If
                Next
                synchFiles()
            End If
        Catch ex As Exception
            ShowEx(ex, False, Nothing)
        End Try
    End Sub
#End Region

    Private Sub DownloadSettings()
        Dim cn As New OleDbConnection
        Try
            cn.ConnectionString = conn
            cn.Open()

            ' OleDb binds the ? marker by position, and the value comes from the saved
            ' EnergyDriver setting, not from TextDriver.
            Dim cmd As New OleDbCommand("SELECT varchar(PCFILE) FROM U7PCSET WHERE PCDRVR=?")
            cmd.Connection = cn
            cmd.Parameters.Add("PCDRVR", OleDbType.Integer).Value = My.Settings.EnergyDriver
            cmd.Prepare()
            Dim reader As OleDbDataReader = cmd.ExecuteReader()
            ' When no row matches the driver, nothing is written or imported and the label is left
            ' unchanged.
            If reader.HasRows Then
                LabelDeliveries.Invoke(Sub() LabelDeliveries.Text = "Downloading Settings File...")
                While reader.Read
                    ' Each row overwrites settings.xml in the current working directory, so with
                    ' several rows the last one is what ImportMySettings reads.
                    File.WriteAllBytes("settings.xml", DirectCast(reader(0), Byte()))
                End While
                msg = True
                ImportMySettings(False)
                LabelDeliveries.Invoke(Sub() LabelDeliveries.Text = "Download Complete")
            End If

        Catch ex As Exception
            ' Errors appear in a message box from the worker thread instead of going through
            ' ShowEx, so DownloadTickets still runs afterwards.
            MessageBox.Show(ex.ToString)
        Finally
            ' Finally closes the connection on both success and failure.
            cn.Close()
        End Try
    End Sub


End Class
