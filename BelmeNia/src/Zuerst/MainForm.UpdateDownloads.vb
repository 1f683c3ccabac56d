Imports BelmeNia
Imports System.IO

Namespace Global.Zuerst
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Declarations "

#End Region

#Region "Update form stuff"

    ''' <summary>
    ''' Starts an asynchronous download of Update.exe into the user's temp folder using the stored
    ''' update server credentials. The file is only moved into the application folder later, by
    ''' DownloadComplete, so this method returns before any bytes arrive.
    ''' </summary>
    Private Sub DownloadUpdateProgram()
        'Download the latest update.exe from the update server
        Dim oWebRequest As System.Net.WebClient = New System.Net.WebClient()
        ' Each call creates its own WebClient, and the completion handler disposes that instance
        ' through its sender argument.
        AddHandler oWebRequest.DownloadFileCompleted, AddressOf DownloadComplete

        Dim strFile As String = String.Format("{0}GUI/_release/Update.exe", UpdateHost)

        ' Create a new Uri object.
        Dim uriAddress As Uri = New Uri(strFile)

        Try
            oWebRequest.Credentials = New System.Net.NetworkCredential(UpdateUser, UpdatePass)
            ' Only errors raised while starting the transfer reach the Catch below; network or
            ' login failures arrive later through e.Error in DownloadComplete.
            oWebRequest.DownloadFileAsync(uriAddress, String.Format("{0}\Update.exe", My.Computer.FileSystem.SpecialDirectories.Temp))
        Catch ex As Exception
            Err.Trap(ex, False)
        End Try

    End Sub

    ''' <summary>
    ''' Follows the same pattern as DownloadUpdateProgram for the XML file definition, with
    ''' DownloadXMLComplete moving the result into place.
    ''' </summary>
    Private Sub DownloadXMLFileDef()
        'Download the latest apc-file-structure.xml from FTP server
        Dim oWebRequest As System.Net.WebClient = New System.Net.WebClient()
        AddHandler oWebRequest.DownloadFileCompleted, AddressOf DownloadXMLComplete

        Dim strFile As String = String.Format("ftp://{0}/apcupdate/GUI/apc-file-structure.xml", UpdateHost)

        ' Create a new Uri object.
        Dim uriAddress As Uri = New Uri(strFile)

        Try
            oWebRequest.Credentials = New System.Net.NetworkCredential(UpdateUser, UpdatePass)
            oWebRequest.DownloadFileAsync(uriAddress, String.Format("{0}\apc-file-structure.xml", My.Computer.FileSystem.SpecialDirectories.Temp))
        Catch ex As Exception
            Err.Trap(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the Update.exe download finishes, and replaces the copy beside the application
    ''' with the freshly downloaded temp file.
    ''' </summary>
    Private Sub DownloadComplete(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        ' The WebClient is disposed first, so it is released even when one of the early exits
        ' below is taken.
        DirectCast(sender, System.Net.WebClient).Dispose()
        Try
            Dim source As String = String.Format("{0}\Update.exe", My.Computer.FileSystem.SpecialDirectories.Temp)
            Dim dest As String = String.Format("{0}\Update.exe", My.Application.Info.DirectoryPath)
            ' A failed or cancelled transfer leaves the existing Update.exe untouched.
            If e.Error IsNot Nothing OrElse e.Cancelled Then Exit Sub
            Dim fi As New FileInfo(source)
            ' An empty download is discarded so that a good existing copy is not replaced by a
            ' zero-byte file; if the temp file is missing, FileInfo.Length throws and the Catch
            ' traps it.
            If fi.Length = 0 Then Exit Sub
            ' File.Move does not overwrite, so any old copy has to be deleted before the move.
            If File.Exists(dest) Then
                File.Delete(dest)
            End If
            If File.Exists(source) Then
                File.Move(source, dest)
            End If
        Catch ex As Exception
            Err.Trap(ex, False)
        End Try
    End Sub

    ''' <summary>
    ''' Completion handler for the XML download; it differs from DownloadComplete in checking only
    ''' that the temp file exists, with no length test.
    ''' </summary>
    Private Sub DownloadXMLComplete(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        DirectCast(sender, System.Net.WebClient).Dispose()
        Try
            Dim source As String = String.Format("{0}\apc-file-structure.xml", My.Computer.FileSystem.SpecialDirectories.Temp)
            Dim dest As String = String.Format("{0}\apc-file-structure.xml", My.Application.Info.DirectoryPath)
            ' Existence is tested here, so the check before the move only matters if the file
            ' disappears in between.
            If e.Error IsNot Nothing OrElse e.Cancelled OrElse Not File.Exists(source) Then Exit Sub

            If File.Exists(dest) Then
                File.Delete(dest)
            End If
            If File.Exists(source) Then
                File.Move(source, dest)
            End If
        Catch ex As Exception
            Err.Trap(ex, False)
        End Try
    End Sub

#End Region

    Private Sub DeleteInvoiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteInvoiceToolStripMenuItem.Click
        Dim DI As New CI.DeleteInvoice
        DI.ShowDialog()
    End Sub

    Private Sub AutoMoistureWeightToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutoMoistureWeightToolStripMenuItem.Click
        Dim AutoT As New Grain.AutoMTW
        ' The form receives the shared error writer and settings, along with fixed starting crop
        ' moisture and test weight values, before it is shown modelessly.
        AutoT.ErrorWriter = Err
        AutoT.MySettings = Settings
        AutoT.CropMoisture = 19.5
        AutoT.CropTestWeight = 44.0
        AutoT.Show()
    End Sub

    Private Sub BKTestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BKTestToolStripMenuItem.Click
        Try
            Dim tstErr As New Helpers.ErrorWriter
            ' Calls TraceException with no exception; anything thrown is ignored by the empty
            ' Catch, so this menu item never reports an error.
            tstErr.TraceException(Nothing, True)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub PrintInvoiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintInvoiceToolStripMenuItem.Click
        Dim IT As New InvoiceTest
        IT.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the support file sync form when the current minute matches the configured sync time.
    ''' </summary>
    Private Sub TimerPeriodicSync_Tick(sender As Object, e As EventArgs) Handles TimerPeriodicSync.Tick
        Dim bTimeForSync As Boolean = False

        ' HH should be 24 hour, I think
        Dim sCurrentTime As String = Date.Now.ToString("HH:mm")
        ' The comparison is exact text, so PeriodicSyncTime must use the same 24-hour "HH:mm"
        ' form, e.g. "14:05"; every tick that falls within that minute opens another sync form.
        If (sCurrentTime = Settings.PeriodicSyncTime) Then
            bTimeForSync = True
        End If

        If (bTimeForSync = True) Then
            Dim SupportFileSync As New DataCache.SupportFileSynch
            ' AutoRun is set before Show so the form can start syncing without user action, and
            ' MdiParent keeps it inside the main window.
            SupportFileSync.AutoRun = True
            SupportFileSync.ErrorWriter = Err
            SupportFileSync.MySettings = Settings
            SupportFileSync.MdiParent = Me
            SupportFileSync.Show()
        End If

    End Sub

    ''' <summary>
    ''' Both department maintenance handlers build the same form with identical settings, log and
    ''' error writer.
    ''' </summary>
    Private Sub PPDeptMaintToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim DeptMaint As New Passport.DepartmentFineLineCode
        DeptMaint.MySettings = Settings
        DeptMaint.ProcessLog = ProcLog
        DeptMaint.ErrorWriter = Err
        DeptMaint.ShowDialog()
    End Sub

    Private Sub DepartmentMaintenanceToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim DeptMaint As New Passport.DepartmentFineLineCode
        DeptMaint.MySettings = Settings
        DeptMaint.ProcessLog = ProcLog
        DeptMaint.ErrorWriter = Err
        DeptMaint.ShowDialog()
    End Sub

    Private Sub ResetSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetSettingsToolStripMenuItem.Click
        ' Overwrites the current settings with defaults at once, with no confirmation step.
        Settings.CreateDefaultSettings()
    End Sub

    Private Sub PalmSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PalmSettingsToolStripMenuItem.Click
        Dim Palmsettings As New Passport.PalmSetup
        Palmsettings.MySettings = Settings
        Palmsettings.ProcessLog = ProcLog
        Palmsettings.ErrorWriter = Err
        Palmsettings.ShowDialog()
    End Sub

    Private Sub ContainersNeedingInspectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContainersNeedingInspectionToolStripMenuItem.Click
        Dim CIRpt As New Agronomy.ContainerInspectionReport
        CIRpt.MySettings = Settings
        CIRpt.ProcessLog = ProcLog
        CIRpt.ErrorWriter = Err
        CIRpt.ShowDialog()

    End Sub

    Private Sub UpdateTenderRetailToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateTenderRetailToolStripMenuItem.Click
        ' The relative name is resolved against the process working directory, and Shell returns
        ' without waiting for the program to finish.
        Shell("TenderRetailUpdate.exe", AppWinStyle.Hide)
    End Sub

    Private Sub AldeRiaSOSToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AldeRiaSOSToolStripMenuItem.Click
        Dim frmSOS As New SOS
        ' The browser is pointed at a fixed download address before the form is shown.
        frmSOS.WebBrowser1.Url = New Uri("https://d17kmd0va0f0mp.cloudfront.net/sos/SplashtopSOS.exe")
        frmSOS.Show()
    End Sub

    Private Sub TestSuggestAppendToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestSuggestAppendToolStripMenuItem.Click
        Dim frmMain As New TestSuggestAppend

        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Opens the Edge transaction edit report, but only for version "8.1" with an Edge URL
    ''' configured; otherwise nothing happens.
    ''' </summary>
    Private Sub TransctionEditReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransctionEditReportToolStripMenuItem.Click
        Dim url As String
        If Me.Settings.AldeRiaVersion = "8.1" Then
            If Me.Settings.EdgeURL <> "" Then
                ' The setting is only checked for being non-empty; the connection itself uses the
                ' URL, credentials and library held in Helpers.PublicParms.
                Dim edge As New Cache(Helpers.PublicParms.iSeriesUsername, Helpers.PublicParms.iSeriesPassword, True, False)
                If edge.EdgeConnect(Helpers.PublicParms.edgeURL, Helpers.PublicParms.iSeriesUsername, Helpers.PublicParms.iSeriesPassword, Helpers.PublicParms.iSeriesLibrary) Then
                    ' The report page is not opened directly: url1 is the Edge landing page, and
                    ' the relative report path in url2 is UTF-8 encoded, Base64 encoded and passed
                    ' as its path parameter, with the same token in both.
                    Dim url1 = String.Format("{0}/U0/index_pc.php?pid={1}&trace=0", Helpers.PublicParms.edgeURL, Helpers.PublicParms.edgeToken)
                    Dim url2 = String.Format("U4/transactionEditReport.php?pid={0}&trace=0", Helpers.PublicParms.edgeToken)
                    Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(url2)
                    url = String.Format("{0}&path={1}", url1, Convert.ToBase64String(bytes))

                    Dim Edge1 As CI.edgeBalances = New CI.edgeBalances
                    Edge1.siteName = "Edge Transaction Edit Report"
                    Edge1.siteAddress = url

                    Try

                        Edge1.Show()

                    Catch ex As Exception
                        Err.Trap(ex, False)

                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same login and URL scheme as the transaction edit report, but the encoded inner
    ''' path runs the U4WKR1CL command through runcmd.php.
    ''' </summary>
    Private Sub AROpenWorkordesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AROpenWorkordesToolStripMenuItem.Click
        Dim url As String
        If Me.Settings.AldeRiaVersion = "8.1" Then
            If Me.Settings.EdgeURL <> "" Then
                Dim edge As New Cache(Helpers.PublicParms.iSeriesUsername, Helpers.PublicParms.iSeriesPassword, True, False)
                If edge.EdgeConnect(Helpers.PublicParms.edgeURL, Helpers.PublicParms.iSeriesUsername, Helpers.PublicParms.iSeriesPassword, Helpers.PublicParms.iSeriesLibrary) Then
                    Dim url1 = String.Format("{0}/U0/index_pc.php?pid={1}&trace=0", Helpers.PublicParms.edgeURL, Helpers.PublicParms.edgeToken)
                    Dim url2 = String.Format("U0/runcmd.php?pid={0}&trace=0&cmd=U4WKR1CL", Helpers.PublicParms.edgeToken)
                    Dim bytes As Byte() = System.Text.Encoding.UTF8.GetBytes(url2)
                    url = String.Format("{0}&path={1}", url1, Convert.ToBase64String(bytes))

                    Dim Edge1 As CI.edgeBalances = New CI.edgeBalances
                    Edge1.siteName = "Print Detail Report of Work Orders"
                    Edge1.siteAddress = url

                    Try

                        Edge1.Show()

                    Catch ex As Exception
                        Err.Trap(ex, False)

                    End Try
                End If
            End If

        End If

    End Sub

    Private Sub MaintainFrequentHaulerListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaintainFrequentHaulerListToolStripMenuItem.Click
        Dim fh As New Grain.FrequentHaulers
        fh.MySettings = Settings
        fh.ProcessLog = ProcLog
        fh.ErrorWriter = Err
        fh.ShowDialog()
    End Sub

    ''' <summary>
    ''' Loads settings and update server details from the database, then starts the Update.exe
    ''' download; the XML definition download is not started from here.
    ''' </summary>
    Private Sub DownloadUpdateProgramToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadUpdateProgramToolStripMenuItem.Click

        'Get Update (ftp) app information from database
        Try
            Dim sConn As String = "Provider=IBMDA400;Data Source=db400.example;Default Collection=COADATA;User ID =<user-id>;Password=<password>;Block Size=128"
            Dim DBConn As New System.Data.OleDb.OleDbConnection(sConn)
            Dim DBCmmd As New System.Data.OleDb.OleDbCommand
            Dim DBRdr As System.Data.OleDb.OleDbDataReader

            'Email settings
            Try
                DBConn.Open()
                DBCmmd.Connection = DBConn

                'Get request IP from database
                DBCmmd.CommandText = String.Format("SELECT ee_user, decrypt_char(ee_password,'{0}') as ee_password FROM coadata.ead_email", Helpers.PublicParms.decryptHash)
                DBRdr = DBCmmd.ExecuteReader
                While DBRdr.Read
                    ' Rows are matched by user name: unknown names are ignored, and if a name
                    ' appears more than once the last row read wins.
                    Select Case DBRdr("ee_user")
                        Case "automationIP"
                            Settings.RequestIPAutomation = Trim(DBRdr("ee_password"))
                        Case "settingsPW"
                            Settings.SupportPassword = Trim(DBRdr("ee_password"))
                    End Select
                End While
                DBRdr.Close()
            Catch ex As Exception
                Err.Trap(ex, False)
                ' The reader is closed on failure so that the second query can still run on the
                ' same command and connection.
                If DBRdr IsNot Nothing AndAlso Not DBRdr.IsClosed Then DBRdr.Close()
            End Try

            Try

                'Get update server info
                DBCmmd.Connection = DBConn
                DBCmmd.CommandText = String.Format("SELECT us_server, us_username, decrypt_char(us_password,'{0}') as us_password FROM update_server2", Helpers.PublicParms.decryptHash)
                DBRdr = DBCmmd.ExecuteReader
                ' Only the first row is used; if the table is empty, reading the fields throws,
                ' the message is shown and no download starts.
                DBRdr.Read()
                UpdateHost = DBRdr("us_server")
                UpdateUser = DBRdr("us_username")
                UpdatePass = DBRdr("us_password")
                DBRdr.Close()

            Catch ex As Exception
                MessageBox.Show(ex.Message)
                DBConn.Dispose()
                Exit Sub
            End Try

            ' The connection is released before the download starts, since DownloadUpdateProgram
            ' needs only the three Update fields set above.
            DBConn.Dispose()
            DownloadUpdateProgram()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Standard designer disposal; the Finally ensures the base form is disposed even if disposing
    ''' the components throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
End Namespace
